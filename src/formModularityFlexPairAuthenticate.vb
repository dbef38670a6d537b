' Runs a terminal pairing workflow in stages. On load, the form fills its fields from shared
' globals and asks for a terminal number. Each edit of that number is matched against the lists on
' Form1. A match is checked against the device through gWS, the settings are saved, and Panel1 is
' revealed. Pair then sends the pairing request, and Authenticate submits the OTP and, on success,
' records the paired terminal in a file under Work_Folder. Option Compare Text makes the = and <>
' string tests case-insensitive, but it does not affect String.Contains.
Option Compare Text

Imports System.IO

Public Class formModularityFlexPairAuthenticate
    ''' <summary>
    ''' Set in Load, so it holds an empty path before Load runs. Pair deletes this file and only a
    ''' successful Authenticate rewrites it, so a failed attempt leaves no stale record.
    ''' </summary>
    Private PairedTerminalFN As String = ""

    Private Sub btn_Pair_Click(sender As Object, e As EventArgs) Handles btn_Pair.Click
        Dim ChallengeData As String = ""
        Dim OutCome As Integer = 0

        Dim WS_URL As String = ""

        'Checking Terminal Number Length
        If txt_TerminalNum.Text.Length <> 10 Then
            ' Requires exactly 10 characters, so both 9 and 11 are rejected.
            Beep()
            zMsg("מספר מסוף חייב להיות בן 10 ספרות" & vbCrLf & "האם בחרת את המסוף הנכון?" & vbCrLf & "רק מסוף EMV ולא וירטואלי יכול להיות מוצמד", "OK", "", Drawing.Color.Red, Drawing.Color.Yellow, True)
            Exit Sub
        End If

        ' Only an empty name is rejected; a name of spaces passes.
        If txt_PosName.Text = "" Then
            Beep()
            zMsg("שם המסופון אינו יכול להיות ריק", "OK", "", Drawing.Color.Red, Drawing.Color.Yellow, True)
            txt_PosName.Focus()
            Exit Sub
        End If

        Try
            'Deleting Paired Info on Start
            If File.Exists(PairedTerminalFN) = True Then
                ' Removed first so that the marker exists only after the OTP step succeeds.
                File.Delete(PairedTerminalFN)
            End If

            ' Saves the edited ID and POS name, then reloads them into the globals before they are
            ' sent.
            SaveFlexPP_INI()


            'Setting Web Service Timeout to 3 minutes (180 seconds)
            WS_URL = gWS.Url
            ' The timeout is in milliseconds, so 180000 ms is 180 s. It is set again in
            ' Authenticate because each step may wait on the device.
            gWS.Timeout = 180000

            OutCome = gWS.OBMENO_mFlex_Pair(txt_TerminalNum4Flex.Text, lbl_TerminalPassword4Flex.Text, txt_TerminalID.Text, txt_PosName.Text, ChallengeData)

            ' A non-zero OutCome means failure, and ChallengeData is shown as the reason.
            If OutCome <> 0 Then ' Transaction Failed
                txt_OTP.Text = ""
                MsgBox(ChallengeData)
            Else
                ' On success the user moves on to typing the OTP for btn_Authenticate.
                txt_OTP.Focus()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btn_Authenticate_Click(sender As Object, e As EventArgs) Handles btn_Authenticate.Click
        Dim Response As String = ""
        Dim OutCome As Integer = 0

        ' An empty OTP never reaches the service.
        If txt_OTP.Text = "" Then
            Beep()
            txt_OTP.Focus()

            Exit Sub
        End If

        Try
            'Setting Web Service Timeout to 3 minutes (180 seconds)
            gWS.Timeout = 180000

            OutCome = gWS.OBMENO_mFlex_Authenticate(txt_TerminalNum4Flex.Text, lbl_TerminalPassword4Flex.Text, txt_TerminalID.Text, txt_OTP.Text, Response)

            ' Writes the terminal number with append set to False, so the file is overwritten. It
            ' uses the system default encoding.
            If OutCome = 0 Then
                'Just for Backup...
                Using sw As StreamWriter = New StreamWriter(PairedTerminalFN, False, System.Text.Encoding.Default)
                    sw.WriteLine(txt_TerminalNum.Text)
                    sw.Close()
                End Using

                zMsg("צימוד המסופון הסתיים בהצלחה" & vbCrLf & "כעת ניתן להשתמש בו", "OK", "", Nothing, Nothing, True)
            Else
                zMsg("צימוד המסופון נכשל" & vbCrLf & Response, "OK", "", Drawing.Color.Red, Drawing.Color.Yellow, True)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' Runs after the Try, so the OTP is cleared after success, failure or an exception.
        txt_OTP.Text = ""
        txt_OTP.Focus()
    End Sub

    Private Sub formModularityFlexPairAuthenticate_Load(sender As Object, e As EventArgs) Handles Me.Load
        PairedTerminalFN = Work_Folder & "\" & "PairedFlex.DAT"

        txt_TerminalNum.Text = TerminalNum
        txt_TerminalID.Text = FlexPP_TerminalID
        txt_PosName.Text = FlexPP_PosName

        ' Pairing controls stay hidden until a terminal number passes the TextChanged check.
        Panel1.Visible = False

        txt_TerminalNum4Flex.Text = ""
        lbl_TermnalNumErrorMsg.Text = ""

        txt_TerminalNum4Flex.Visible = True
        lbl_TerminalNum4Flex.Visible = True
        lbl_TermnalNumErrorMsg.Visible = True

        txt_TerminalNum4Flex.Focus()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        SaveFlexPP_INI()
    End Sub

    ''' <summary>
    ''' Saves the values, then reloads them through Load_FlexPP_INI. That reload also sets
    ''' txt_TerminalNum from txt_TerminalNum4Flex, not from the file.
    ''' </summary>
    Private Sub SaveFlexPP_INI()
        Dim INI_FileName As String = FlexPP_IniFN
        Dim Msg As String = ""

        Dim FlexPP_INI As New IniFile

        Try
            FlexPP_INI.AddSection("FlexPP").AddKey("TerminalID").Value = txt_TerminalID.Text
            FlexPP_INI.AddSection("FlexPP").AddKey("PosName").Value = txt_PosName.Text

            FlexPP_INI.Save(INI_FileName)

            Load_FlexPP_INI()

        Catch ex As Exception
            zMsg("שמירת ההגדרות נכשלה" & vbCrLf & ex.Message, "OK", "", Drawing.Color.Red, Drawing.Color.Yellow, True)
        End Try

        Msg = ""
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Load_FlexPP_INI()
    End Sub

    ''' <summary>
    ''' If the file is missing, the method warns and leaves the globals and text boxes unchanged.
    ''' </summary>
    Private Sub Load_FlexPP_INI()
        Dim KeyValue As String = ""

        Dim FlexPP_INI As New IniFile

        Try
            If File.Exists(FlexPP_IniFN) = False Then
                Beep()
                MsgBox("Loading INI Failed" & vbCrLf & "INI file NOT found" & vbCrLf & FlexPP_IniFN, MsgBoxStyle.Critical)

                Exit Sub
            End If

            FlexPP_INI.Load(FlexPP_IniFN, False)

            ' Only TerminalID and PosName come from the file. The terminal number comes from the
            ' entry box.
            FlexPP_TerminalNum = txt_TerminalNum4Flex.Text
            FlexPP_TerminalID = FlexPP_INI.GetKeyValue("FlexPP", "TerminalID")
            FlexPP_PosName = FlexPP_INI.GetKeyValue("FlexPP", "PosName")

            txt_TerminalID.Text = FlexPP_TerminalID
            txt_TerminalNum.Text = FlexPP_TerminalNum
            txt_PosName.Text = FlexPP_PosName
        Catch ex As Exception
            MsgBox("Loading FlexPP INI Failed" & vbCrLf & ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.OkCancel)
        End Try
    End Sub

    Private Sub btn_Clear_Click(sender As Object, e As EventArgs) Handles btn_Clear.Click
        ClearForm()
    End Sub

    ''' <summary>
    ''' Returns the form to the entry stage. It does not reset the password label or
    ''' txt_TerminalNum.
    ''' </summary>
    Public Sub ClearForm()
        txt_TerminalNum4Flex.Text = ""
        Panel1.Visible = False

        txt_TerminalNum4Flex.Visible = True
        lbl_TerminalNum4Flex.Visible = True
        lbl_TermnalNumErrorMsg.Visible = True

        txt_TerminalNum4Flex.Focus()
    End Sub

    ''' <summary>
    ''' Fires on every change, including the code's own resets to "". Those resets re-enter here and
    ''' hit the length check. For example, the clear before "Wrong Terminal Number" first sets "Too
    ''' Short", which the next line then overwrites.
    ''' </summary>
    Private Sub txt_TerminalNum4Flex_TextChanged(sender As Object, e As EventArgs) Handles txt_TerminalNum4Flex.TextChanged
        Dim tmp As String = ""
        Dim tmp_TerminalNum As String = ""
        Dim i As Integer = 0
        Dim Last_i As Integer = 0
        Dim TerminalNumFound As Boolean = False
        Dim Response As Integer = -1
        Dim TerminalNum As String = ""
        Dim AdditionalFieldsValue1 As String = ""
        Dim AdditionalFieldsValue2 As String = ""
        Dim AdditionalFieldsValue3 As String = ""
        Dim AdditionalFieldsValue4 As String = ""
        Dim AdditionalFieldsValue5 As String = ""

        tmp = txt_TerminalNum4Flex.Text

        ' Fewer than 10 characters stops here; longer input continues to the lookup.
        If tmp.Length < 10 Then
            lbl_TermnalNumErrorMsg.Text = "Terminal Number Too Short, Must Be 10 Digits!"

            Exit Sub
        End If

        ' With an empty list Last_i is -1, so the loop never runs and the number counts as not
        ' found.
        Last_i = (Form1.cmbTerminalsList.Items.Count - 1)
        For i = 0 To Last_i
            tmp_TerminalNum = Form1.cmbTerminalsList.Items(i)

            ' The first item containing the typed text as a substring wins. The password is read
            ' at the same index, so the two combo lists must stay parallel.
            If tmp_TerminalNum.Contains(tmp) = True Then
                lbl_TerminalPassword4Flex.Text = Form1.cmbTerminalsPasswords.Items(i)
                TerminalNumFound = True
                Exit For
            End If
        Next

        If TerminalNumFound = True Then
            lbl_TermnalNumErrorMsg.Text = "Hold on, retrieving data from Terminal..."
            ' Repaints so the wait message shows before the blocking call. The form is disabled
            ' during the call, and the Finally block re-enables it even on an exception.
            Refresh()
            Enabled = False

            Try
                Response = gWS.OBMENO_mFlex_GetMerchantInfo(txt_TerminalNum4Flex.Text, lbl_TerminalPassword4Flex.Text, txt_TerminalID.Text, TerminalNum, AdditionalFieldsValue1, AdditionalFieldsValue2, AdditionalFieldsValue3, AdditionalFieldsValue4, AdditionalFieldsValue5)
            Catch ex As Exception
                ' An exception is mapped to a failure, with its text in AdditionalFieldsValue5, so
                ' the else branch displays it.
                Response = -1
                AdditionalFieldsValue5 = ex.Message
            Finally
                Enabled = True
            End Try

            If Response = 0 Then
                ' Rejects the number if the device reports a different terminal. The comparison is
                ' case-insensitive.
                If TerminalNum <> txt_TerminalNum4Flex.Text Then
                    tmp = "המסופון מוגדר למסוף אחר"
                    zMsg(tmp, "OK", "", Drawing.Color.Red, Drawing.Color.Yellow, True)

                    txt_TerminalNum4Flex.Text = ""

                    Exit Sub
                End If
            Else
                tmp = "תקלה באיחזור נתוני מסוף מהמסופון" & vbCrLf & AdditionalFieldsValue5
                zMsg(tmp, "OK", "", Drawing.Color.Red, Drawing.Color.Yellow, True)

                tmp = "האם ברצונך לבצע צימוד בכל מקרה?" & vbCrLf & "צימוד זה ידרוס כל צימוד אחר אם קיים"
                ' Only the first button, which yields vbOK, continues with the override pairing.
                If zMsg(tmp, "כן", "לא", Nothing, Nothing, True) <> vbOK Then
                    txt_TerminalNum4Flex.Text = ""

                    Exit Sub
                End If
            End If

            ' After copying the number, the save-and-reload sets the globals from the entry box
            ' and the file. Then the entry controls give way to Panel1.
            txt_TerminalNum.Text = txt_TerminalNum4Flex.Text
            SaveFlexPP_INI()

            Panel1.Visible = True

            txt_TerminalNum4Flex.Visible = False
            lbl_TerminalNum4Flex.Visible = False
            lbl_TermnalNumErrorMsg.Visible = False
        Else
            txt_TerminalNum4Flex.Text = ""
            lbl_TermnalNumErrorMsg.Text = "Wrong Terminal Number, Please Try Again."
        End If

    End Sub

End Class
