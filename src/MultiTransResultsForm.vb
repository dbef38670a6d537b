''' <summary>
''' The OK and FAIL lines of a multi-transaction file's results, their counts and the files that
''' hold them. Form1 fills it and shows it with ShowDialog; btnClose ends the dialog.
''' </summary>
Public Class MultiTransResultsForm

End Class
