Imports GarbeRio

''' <summary>Issue 5: the gateway stand-in through the program's own client (gWS), on the rules the jobs rest on.</summary>
Public Class GatewayTests
    Const TOKEN_PAN As String = "5105105105105100"

    ''' <summary>A card-not-present charge as Execute_EMV_Transaction sends it (J4, telephone entry, shekels, regular credit).</summary>
    Private Shared Function Cnp(pan As String, expiryYYMM As String, ByRef id As String, ByRef approval As String, ByRef err As String) As Integer
        Dim trunc As String = "", st As String = "", stDesc As String = "", xml As String = "", m As String = "", c As String = ""
        err = ""
        Return Module1.gWS.OBMENO_AshEMV_CNP_Transaction(ZG_Module.TerminalNum, ZG_Module.TerminalPassword, id, 4, pan, expiryYYMM, 10.0, "", "", approval, 1, 0, "50", 376, 1, "01", 0, 0, 0, "", "", "", "", "", "", "", trunc, st, stDesc, xml, m, c, err)
    End Function

    Private Shared Function Odq(sql As String, ByRef n As Long, ByRef err As String) As DataSet
        Dim ds As New DataSet
        Assert.Equal(0, Module1.gWS._ZG_ODQ("", "", "{" & sql & "}", ds, n, err))
        Return ds
    End Function

    ''' <summary>Approved from a valid card and stored (read back through _ZG_ODQ); declined for a bad check digit and a past expiry.</summary>
    <Fact>
    Public Sub Cnp_ApprovedAndStored_DeclinedFromInput()
        Program.Main()
        Dim future As String = Today.AddYears(2).ToString("yyMM")
        Dim id As String = "", approval As String = "", err As String = "", n As Long = 0
        Assert.Equal(0, Cnp("4580000000000000", future, id, approval, err))
        Assert.Matches("^\d{7}$", approval)
        Dim row As DataRow = Odq("select * from transactions where TransID='" & id & "'", n, err).Tables("Table").Rows(0)
        Assert.Equal(1, n)
        Assert.Equal(approval, row("ApprovalCode").ToString)
        Assert.Equal("מאושרת", row("Status").ToString)
        Assert.Equal("0", row("SettlementRef").ToString)

        id = "" : approval = ""
        Assert.Equal(39, Cnp("4580000000000001", future, id, approval, err))
        Assert.Contains("ספרת ביקורת", err)
        id = ""
        Assert.Equal(36, Cnp("4580000000000000", Today.AddMonths(-1).ToString("yyMM"), id, approval, err))
        Dim text As String = ""
        Assert.Equal(0, Module1.gWS.OBMENO_AshEMV_GetErrorDescription(ZG_Module.TerminalNum, ZG_Module.TerminalPassword, 36, text))
        Assert.Equal(err, text)
    End Sub

    ''' <summary>Token life cycle (OBMENO_TokenHandler): create, 923 on a second create, token of PAN, PAN of token, delete.</summary>
    <Fact>
    Public Sub Token_CreateDuplicateQueryDelete()
        Program.Main()
        Dim t As String = ZG_Module.TerminalNum, p As String = ZG_Module.TerminalPassword
        Dim tok As String = ""
        Module1.gWS.OBMENO_TokenHandler(t, p, 6, tok, TOKEN_PAN, "")
        Assert.Equal(0, Module1.gWS.OBMENO_TokenHandler(t, p, 1, tok, TOKEN_PAN, ""))
        Dim again As String = ""
        Assert.Equal(923, Module1.gWS.OBMENO_TokenHandler(t, p, 1, again, TOKEN_PAN, ""))
        Dim found As String = ""
        Assert.Equal(0, Module1.gWS.OBMENO_TokenHandler(t, p, 7, found, TOKEN_PAN, ""))
        Assert.Equal(tok, found)
        Assert.Equal(0, Module1.gWS.OBMENO_TokenHandler(t, p, 8, found, "", ""))
        Assert.Equal(TOKEN_PAN, found)
        Assert.Equal(0, Module1.gWS.OBMENO_TokenHandler(t, p, 0, tok, "", ""))
        found = ""
        Assert.NotEqual(0, Module1.gWS.OBMENO_TokenHandler(t, p, 7, found, TOKEN_PAN, ""))
    End Sub

    ''' <summary>_ZG_ODQ runs only the SQL between the braces and reports a bad query.</summary>
    <Fact>
    Public Sub Odq_RunsTheSqlBetweenBraces()
        Program.Main()
        Dim n As Long = 0, err As String = ""
        Dim ds As DataSet = Odq("select SelfTransmit from terminals where TerminalNum='" & ZG_Module.TerminalNum & "'", n, err)
        Assert.Equal(1, n)
        Assert.Equal("1", ds.Tables("Table").Rows(0)("SelfTransmit").ToString)
        Assert.Equal(-1, Module1.gWS._ZG_ODQ("", "", "select 1", ds, n, err))
        Assert.NotEqual("", err)
        Assert.Equal(-1, Module1.gWS._ZG_ODQ("", "", "{select * from no_such_table}", ds, n, err))
    End Sub
End Class
