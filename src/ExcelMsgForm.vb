' Shows the user whether Excel is installed and lets them open an exported spreadsheet. On load it
' asks zExport2Excel.MSAppsisInstalled about Excel, then enables or disables the open button and
' shows the matching message. The open button starts Excel on the path shown in lblXLfn, so that
' label must be filled before the user clicks it.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Public Class ExcelMsgForm

    Declare Auto Function ShellExecute Lib "shell32.dll" (ByVal hwnd As IntPtr,
ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String,
ByVal lpDirectory As String, ByVal nShowCmd As UInteger) As IntPtr


    Private Sub btnSendMail_Click(sender As System.Object, e As System.EventArgs) Handles btnSendMail.Click

    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOpenXL_Click(sender As System.Object, e As System.EventArgs) Handles btnOpenXL.Click

        ' The path is wrapped in double quotes so Excel reads a path containing spaces as one
        ' argument.
        Process.Start("Excel.exe", Chr(34) + Me.lblXLfn.Text + Chr(34))

    End Sub

    Private Sub ExcelMsgForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim isExcelInst As Boolean = False

        isExcelInst = zExport2Excel.MSAppsisInstalled(MSApplications.EXCEL)
        If isExcelInst = True Then

            Me.btnOpenXL.Enabled = True
            ' Chr(13) + Chr(10) puts each sentence of the message on its own line in the label.
            Me.lblMsg.Text = "תכנת אקסל נמצאה מותקנת במחשב" + Chr(13) + Chr(10) _
                + "ניתן לפתוח את הגיליון באמצעות אקסל" + Chr(13) + Chr(10) _
                + "וכן לשלוח אותו באמצעות דואר אלקטרוני"

        Else

            Me.btnOpenXL.Enabled = False
            Me.lblMsg.Text = "במחשב לא מותקנת תוכנת אקסל" + Chr(13) + Chr(10) _
                + "לא ניתן לפתוח את גליון הנתונים" + Chr(13) + Chr(10) _
                + "ניתן לשלוח אותו באמצעות דואר אלקטרוני"

        End If

    End Sub

End Class
