Imports System.Collections.ObjectModel
Imports System.Reflection

''' <summary>
''' Starts the program's main form once per test run on the UI thread, as My.Application does
''' (its default instance, Form1 showing its own splash), with the command line it is given.
''' </summary>
Public Module Program
    Private started As Global.GarbeRio.Form1

    Public Function Main() As Global.GarbeRio.Form1
        If started IsNot Nothing Then Return started
        Dim f As Global.GarbeRio.Form1 = UI.Run(Function()
                                                    Dim m As Global.GarbeRio.Form1 = Global.GarbeRio.My.MyProject.Forms.Form1
                                                    SetField(m, "CommandLineArgs", New ReadOnlyCollection(Of String)(New List(Of String)))
                                                    m.Show()
                                                    Return m
                                                End Function)
        Assert.True(UI.WaitFor(Function() Global.GarbeRio.ZG_Module.SystemLoaded AndAlso Not f.Timer_InitApp.Enabled, 120), "start did not finish: " & UI.LastMessages())
        started = f
        Return f
    End Function

    ''' <summary>Sets one of Form1's private fields (the program's own state, e.g. its command line).</summary>
    Public Sub SetField(target As Object, name As String, value As Object)
        target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(target, value)
    End Sub

    Public Function GetField(target As Object, name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target)
    End Function

    ''' <summary>Calls one of the program's private handlers or methods by name on the UI thread.</summary>
    Public Function CallPrivate(target As Object, name As String, ParamArray args() As Object) As Object
        Return UI.Run(Function() target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, args))
    End Function

    ''' <summary>Runs SQL on the gateway stand-in through the program's own client (_ZG_ODQ).</summary>
    Public Function Sql(q As String) As DataTable
        Dim ds As New DataSet
        Dim n As Long = 0
        Dim err As String = ""
        Assert.Equal(0, Global.GarbeRio.Module1.gWS._ZG_ODQ("", "", "{" & q & "}", ds, n, err))
        Return ds.Tables("Table")
    End Function

    ''' <summary>
    ''' Runs a statement on the gateway stand-in's own file (its _ZG_ODQ only reads), with its
    ''' values as @p0, @p1 and so on; returns the rows it changed.
    ''' </summary>
    Public Function StandInExec(q As String, ParamArray values() As Object) As Integer
        Using db As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Environment.GetEnvironmentVariable("OBMENO_DB"))
            db.Open()
            Using cmd As Mono.Data.Sqlite.SqliteCommand = db.CreateCommand()
                cmd.CommandText = q
                For i As Integer = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, values(i))
                Next
                Return cmd.ExecuteNonQuery()
            End Using
        End Using
    End Function

    ''' <summary>Starts a click that opens a modal form of type T and returns that form.</summary>
    Public Function OpenForm(Of T As Form)(owner As Form, click As Action) As T
        UI.Run(Sub() owner.BeginInvoke(click))
        Dim found As T = Nothing
        Assert.True(UI.WaitFor(Function()
                                   found = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                   Return found IsNot Nothing
                               End Function, 30), GetType(T).Name & " did not open: " & UI.LastMessages() & " / " & UI.Run(Function() String.Join(",", Application.OpenForms.Cast(Of Form)().Select(Function(x) x.GetType().Name & ":" & x.Visible))))
        Return found
    End Function
End Module
