' Stand-in for the gateway's server-table query method (_ZG_ODQ): the program sends SQL text in braces
' and reads the rows back as DataSet table "Table" (Form1.5 LoadServerDbTable, Form1.11, Form1.14, FormSelfPay, ...).
Partial Public Class Service

    ' Runs the select between the first "{" and the last "}". Returns 0 with the rows and their count,
    ' or -1 with the error text in sRet.
    Public Function _ZG_ODQ(ByVal TN As String, ByVal TP As String, ByVal Q As String, ByRef DS2F As DataSet, ByRef RF As Long, ByRef sRet As String) As Integer
        Dim sql As String = If(Q, "")
        Dim a As Integer = sql.IndexOf("{"c)
        Dim b As Integer = sql.LastIndexOf("}"c)
        RF = 0
        sRet = ""
        If a < 0 OrElse b <= a Then
            sRet = "Query must be given between { and }"
            DS2F = New DataSet()
            Return -1
        End If
        sql = sql.Substring(a + 1, b - a - 1).Trim.TrimEnd(";"c)
        ' The program only reads: one select is run, anything else (a write, a second statement) is refused.
        If Not sql.StartsWith("select", StringComparison.OrdinalIgnoreCase) OrElse sql.Contains(";") Then
            sRet = "Only a single select is allowed"
            DS2F = New DataSet()
            Return -1
        End If
        Try
            DS2F = Db.RawQuery(sql)
            RF = DS2F.Tables("Table").Rows.Count
            Return 0
        Catch ex As Exception
            DS2F = New DataSet()
            sRet = ex.Message
            Return -1
        End Try
    End Function

End Class
