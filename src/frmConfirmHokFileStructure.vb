Public Class frmConfirmHokFileStructure
   ''' <summary>
   ''' Loading the form fills the grid at once from the file whose path is already shown in
   ''' lblHokFileName.
   ''' </summary>
   Private Sub frmConfirmHokFileStructure_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      Dim I As Integer = 0
      Dim S As String = ""

      LoadLines()

      Dim aryFile1() As String
      Dim aryFile() As String

   End Sub
   Public Sub LoadLines()
      Dim S As String = ""

      Dim sum As Double = 0.0

      Dim dt As DataTable

      Dim R As Integer = 0
      Dim C As Integer = 0

      ' OK stays disabled and the counter stays at zero until every step below succeeds, so a
      ' failed read leaves nothing to confirm.
      btnOK.Enabled = False
      lblCounter.Text = "0"

      Try
         ' The path shown in the label goes to ReadCSV, and the table it returns becomes the
         ' grid's data source.
         dt = ReadCSV(lblHokFileName.Text, True)

         DataGridView1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular)
         DataGridView1.DataSource = dt

         ' Errors here are swallowed, so a file with fewer than eight columns keeps default
         ' headers for the missing positions instead of aborting the load.
         Try
            DataGridView1.Columns(0).HeaderText = "מספר כרטיס"
            DataGridView1.Columns(1).HeaderText = "תוקף"
            DataGridView1.Columns(2).HeaderText = "סכום"
            DataGridView1.Columns(3).HeaderText = "קוד אישור"
            DataGridView1.Columns(4).HeaderText = "אסמכתא פרטית"
            DataGridView1.Columns(5).HeaderText = "פרמטר J"
            DataGridView1.Columns(6).HeaderText = "קוד אימות"
            DataGridView1.Columns(7).HeaderText = "תעודת זהות"
         Catch ex As Exception

         End Try

         ' Programmatic sort mode stops header clicks from reordering rows, so the row numbers set
         ' below keep following file order.
         For R = 0 To DataGridView1.Columns.Count - 1
            DataGridView1.Columns(R).SortMode = DataGridViewColumnSortMode.Programmatic
         Next

         For R = 0 To DataGridView1.Rows.Count - 1
            For C = 0 To DataGridView1.Columns.Count - 1
               ' Each cell is trimmed and has its apostrophes removed, so " '4580 " becomes
               ' "4580".
               S = DataGridView1.Rows(R).Cells(C).Value.ToString.Trim
               S = S.Replace("'", "")
               DataGridView1.Rows(R).Cells(C).Value = S
            Next
            ' Row headers are numbered from one, so the first data row is labelled 1.
            S = (R + 1).ToString
            DataGridView1.Rows(R).HeaderCell.Value = S
         Next
         DataGridView1.RowHeadersVisible = True
         DataGridView1.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
         DataGridView1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

         DataGridView1.Refresh()
         lblCounter.Text = CStr(DataGridView1.Rows.Count)
         btnOK.Enabled = True
      Catch ex As Exception
         ' Any failure while reading or filling the grid shows the exception message under a
         ' Hebrew error line, with OK left disabled.
         S = ex.Message
         zMsg("שגיאה ארעה בקריאת הנתונים" + vbCrLf + S, "בסדר", "", Color.Yellow, Color.Red, True)
      End Try
   End Sub
End Class
