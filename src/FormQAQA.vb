''' <summary>
''' Shown at start when AppPath\QA.QA points the program at a QA service: lblURL holds its URL.
''' </summary>
Public Class FormQAQA

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
