' Stand-in for the payment gateway's database: one SQLite file (Mono.Data.Sqlite) holding the tables
' that the program's SQL names (transactions, terminals, lics) and the state the web methods keep.
'
' Helper API (all calls are serialised by Server, one request at a time):
'   Db.Query(sql, args...) As DataTable   - "?" placeholders, bound in order to args
'   Db.Exec(sql, args...) As Integer      - rows affected
'   Db.Scalar(sql, args...) As Object     - first column of first row, or Nothing
'   Db.Insert(table, "Col1", v1, "Col2", v2, ...) As Long - new rowid
'   Db.RawQuery(sql) As DataSet           - the SQL text as given, result as table "Table" (_ZG_ODQ)
'   Db.Terminal(tNum, pwd) As DataRow     - the terminals row, or Nothing when number/password are wrong
'   Db.ErrText(code) As String            - text of a code from the errors table ("" when unknown)
'   Db.NowText() As String                - "yyyy-MM-dd HH:mm:ss", the format of every date column
Imports Mono.Data.Sqlite

Public Module Db

    Private Conn As SqliteConnection

    ' Codes the stand-in returns and their texts (the errors table; GetErrorDescription reads it).
    Public Const OK As Integer = 0
    Public Const E_REFERRAL As Integer = 3
    Public Const E_DECLINED As Integer = 4
    Public Const E_EXPIRED As Integer = 36
    Public Const E_BADCARD As Integer = 39
    Public Const E_BADID As Integer = 57
    Public Const E_BADSUM As Integer = 107
    Public Const E_BADPAYMENTS As Integer = 111
    Public Const E_BADCREDIT As Integer = 112
    Public Const E_BADJ As Integer = 113
    Public Const E_BADCURRENCY As Integer = 114
    Public Const E_APPROVED_FORCED As Integer = 777
    Public Const E_LOGIN As Integer = 501
    Public Const E_NOTFOUND As Integer = 502
    Public Const E_CANCELLED As Integer = 503
    Public Const E_SETTLED As Integer = 504
    Public Const E_BADPARAM As Integer = 505
    Public Const E_NOFILE As Integer = 506
    Public Const E_DUPLICATE As Integer = 508
    Public Const E_NOTPAIRED As Integer = 509
    Public Const E_TOKEN_EXISTS As Integer = 923
    Public Const E_TOKEN_NOTFOUND As Integer = 924
    Public Const E_TOKEN_QUOTA As Integer = 925

    Private ReadOnly ErrorTexts As Object(,) = {
        {OK, "העסקה אושרה"},
        {E_REFERRAL, "התקשר לחברת האשראי לקבלת אישור"},
        {E_DECLINED, "סירוב - חברת האשראי סירבה לכבד את הכרטיס"},
        {E_EXPIRED, "כרטיס פג תוקף"},
        {E_BADCARD, "מספר כרטיס שגוי - ספרת ביקורת אינה תקינה"},
        {E_BADID, "מספר תעודת זהות שגוי"},
        {E_BADSUM, "סכום עסקה שגוי"},
        {E_BADPAYMENTS, "מספר תשלומים או סכומי תשלומים שגויים"},
        {E_BADCREDIT, "סוג אשראי שגוי"},
        {E_BADJ, "פרמטר J שגוי"},
        {E_BADCURRENCY, "מטבע שגוי"},
        {E_APPROVED_FORCED, "העסקה אושרה"},
        {E_LOGIN, "מספר מסוף או סיסמה שגויים"},
        {E_NOTFOUND, "העסקה לא נמצאה"},
        {E_CANCELLED, "העסקה כבר בוטלה"},
        {E_SETTLED, "העסקה כבר שודרה ולא ניתן לבטלה"},
        {E_BADPARAM, "נתוני בקשה חסרים או שגויים"},
        {E_NOFILE, "הקובץ לא נמצא"},
        {E_DUPLICATE, "מזהה העסקה כבר קיים"},
        {E_NOTPAIRED, "המסופון אינו מצומד"},
        {E_TOKEN_EXISTS, "קיים אסימון לכרטיס זה"},
        {E_TOKEN_NOTFOUND, "האסימון לא נמצא"},
        {E_TOKEN_QUOTA, "מכסת האסימונים נוצלה"}}

    ' Demo terminal of src/Form1.2.vb (EMV_TestTerminalNum / Password / Name).
    Public Const DemoTerminalNum As String = "0882549013"
    Public Const DemoTerminalPassword As String = "<TEST_TERMINAL_PASSWORD>"
    Public Const DemoTerminalName As String = "מערכת להדגמה בלבד"

    Private ReadOnly Schema As String() = {
        "create table if not exists terminals (TerminalNum text primary key, Password text, TerminalNAME text, Email text, " &
            "SelfTransmit text default '1', Token text default '1', OBMENO_Terminal text, Trans text default '', TokenQuota integer default 1000)",
        "create table if not exists lics (ID text, TerminalNum text, LicData text)",
        "create table if not exists transactions (LineNum integer primary key autoincrement, TerminalNum text, vTerminalNum text, " &
            "TransID text, TransDate datetime, CardNum text, CardExpiry text, Brand text, CardName text, TransSUM real, CurrencyType text, " &
            "NumOfPayments integer, FirstPayment real, FixedPayment real, CreditType text, TransType text, TransCode text, ApprovalCode text, " &
            "SlipNum text, TouristCard text, TransRef text, SettlementRef text, Acquirer text, Issuer text, ExtraInfo text, Status text, " &
            "XML text, J_Prm integer, IDresponse text, CVVresponse text, TransPoints real, ClubCode text, CallReason text, ApprovalSource text)",
        "create table if not exists notes (TransID text primary key, TerminalNum text, MerchantNote text, ClientNote text, Acked integer default 0, Invoice integer default 0)",
        "create table if not exists sent_notes (ID integer primary key autoincrement, SentAt datetime, TerminalNum text, TransactionID text, " &
            "MerchantNote text, ClientNote text, ClientEmail text)",
        "create table if not exists tokens (Token text primary key, TerminalNum text, PAN text, Created datetime, LastUsed datetime)",
        "create table if not exists transmits (ID integer primary key autoincrement, TerminalNum text, TransmitDate datetime, TransmitRef text, Report text)",
        "create table if not exists files (TransID text primary key, TerminalNum text, Kind text, Request text, RequestZip blob, " &
            "Answer text, AnswerZip blob, Acked integer default 0, Created datetime)",
        "create table if not exists errors (Code integer primary key, Description text)",
        "create table if not exists flex (TerminalID text primary key, TerminalNum text, PosName text, OTP text, Paired integer default 0, " &
            "PairedAt datetime, CardPAN text, CardExpiry text)",
        "create table if not exists selfpay (TransID text primary key, TerminalNum text, MerchantName text, Date datetime, TransSum real, " &
            "CustomerEmail text, CustomerName text, MerchantMsg text, TransRef text, TransCurrency text, TransTashlumim integer, " &
            "CreditType text, DueDays integer, PaymentDate datetime, ReturnURL text)",
        "create table if not exists ait_docs (DocNum integer primary key autoincrement, TerminalNum text, TransID text, CompanyCode text, " &
            "DocType integer, ClientAccount text, ClientName text, ClientEmail text, VatNum text, Items text, Currency text, DocTotal real, " &
            "PAN text, DocRemark text, Created datetime)"}

    Public Sub Open(ByVal path As String)
        Conn = New SqliteConnection("Data Source=" & path & ";Version=3")
        Conn.Open()
        For Each s As String In Schema
            Exec(s)
        Next
        For i As Integer = 0 To ErrorTexts.GetUpperBound(0)
            Exec("insert or replace into errors (Code, Description) values (?, ?)", ErrorTexts(i, 0), ErrorTexts(i, 1))
        Next
        If CInt(Scalar("select count(*) from terminals where TerminalNum=?", DemoTerminalNum)) = 0 Then
            Insert("terminals", "TerminalNum", DemoTerminalNum, "Password", DemoTerminalPassword, "TerminalNAME", DemoTerminalName,
                   "Email", "", "SelfTransmit", "1", "Token", "1", "OBMENO_Terminal", DemoTerminalNum, "Trans", "", "TokenQuota", 1000)
        End If
    End Sub

    Private Function Cmd(ByVal sql As String, ByVal args As Object()) As SqliteCommand
        Dim c As SqliteCommand = Conn.CreateCommand()
        c.CommandText = sql
        If args IsNot Nothing Then
            For Each a As Object In args
                Dim p As New SqliteParameter()
                p.Value = If(a, DBNull.Value)
                c.Parameters.Add(p)
            Next
        End If
        Return c
    End Function

    Public Function Query(ByVal sql As String, ByVal ParamArray args As Object()) As DataTable
        Dim dt As New DataTable("Table")
        Using c As SqliteCommand = Cmd(sql, args)
            Using da As New SqliteDataAdapter(c)
                da.Fill(dt)
            End Using
        End Using
        Return dt
    End Function

    Public Function Exec(ByVal sql As String, ByVal ParamArray args As Object()) As Integer
        Using c As SqliteCommand = Cmd(sql, args)
            Return c.ExecuteNonQuery()
        End Using
    End Function

    Public Function Scalar(ByVal sql As String, ByVal ParamArray args As Object()) As Object
        Using c As SqliteCommand = Cmd(sql, args)
            Dim o As Object = c.ExecuteScalar()
            If o Is DBNull.Value Then Return Nothing
            Return o
        End Using
    End Function

    Public Function Insert(ByVal table As String, ByVal ParamArray colsAndValues As Object()) As Long
        Dim cols As New List(Of String)
        Dim vals As New List(Of Object)
        For i As Integer = 0 To colsAndValues.Length - 2 Step 2
            cols.Add(CStr(colsAndValues(i)))
            vals.Add(colsAndValues(i + 1))
        Next
        Exec("insert into " & table & " (" & String.Join(", ", cols) & ") values (" &
             String.Join(", ", cols.Select(Function(x) "?")) & ")", vals.ToArray())
        Return CLng(Scalar("select last_insert_rowid()"))
    End Function

    Public Function RawQuery(ByVal sql As String) As DataSet
        Dim ds As New DataSet()
        Using c As SqliteCommand = Conn.CreateCommand()
            c.CommandText = sql
            Using da As New SqliteDataAdapter(c)
                da.Fill(ds, "Table")
            End Using
        End Using
        If ds.Tables("Table") Is Nothing Then ds.Tables.Add("Table")
        Return ds
    End Function

    Public Function Terminal(ByVal tNum As String, ByVal pwd As String) As DataRow
        Dim dt As DataTable = Query("select * from terminals where TerminalNum=? and Password=?", If(tNum, "").Trim, If(pwd, ""))
        If dt.Rows.Count = 0 Then Return Nothing
        Return dt.Rows(0)
    End Function

    Public Function ErrText(ByVal code As Integer) As String
        Dim o As Object = Scalar("select Description from errors where Code=?", code)
        If o Is Nothing Then Return ""
        Return CStr(o)
    End Function

    Public Function NowText() As String
        Return DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
    End Function

End Module
