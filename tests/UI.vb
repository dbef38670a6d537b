Imports System.Threading

''' <summary>
''' Runs the program's forms on one UI thread with a message loop, as the program itself does, and
''' answers the program's zMsg boxes (a plain Form with a Label1) the way a user would.
''' </summary>
Public Module UI
    Private ctx As Control
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>The button a zMsg box gets: DialogResult.OK (Btn1) or Cancel (Btn2).</summary>
    Public Answer As DialogResult = DialogResult.OK

    Private Sub Start()
        If ctx IsNot Nothing Then Return
        Dim ready As New ManualResetEvent(False)
        Dim t As New Thread(Sub()
                                ctx = New Control()
                                ctx.CreateControl()
                                Dim h As IntPtr = ctx.Handle
                                Dim closer As New Windows.Forms.Timer With {.Interval = 200}
                                AddHandler closer.Tick, AddressOf AnswerMessages
                                closer.Start()
                                ready.Set()
                                Application.Run()
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        ready.WaitOne()
    End Sub

    Private Sub AnswerMessages(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType() Is GetType(Form) AndAlso f.Modal AndAlso f.Controls.ContainsKey("Label1") Then
                SyncLock Messages
                    Messages.Add(f.Controls("Label1").Text)
                End SyncLock
                f.DialogResult = Answer
            End If
        Next
    End Sub

    ''' <summary>Runs f on the UI thread and returns its value.</summary>
    Public Function Run(Of T)(f As Func(Of T)) As T
        Start()
        Return CType(ctx.Invoke(f), T)
    End Function

    Public Sub Run(a As Action)
        Start()
        ctx.Invoke(a)
    End Sub

    ''' <summary>Waits, with the UI thread running, until cond holds on it or seconds pass.</summary>
    Public Function WaitFor(cond As Func(Of Boolean), Optional seconds As Integer = 30) As Boolean
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do
            If Run(cond) Then Return True
            Thread.Sleep(200)
        Loop While sw.Elapsed.TotalSeconds < seconds
        Return False
    End Function

    Public Function LastMessages() As String
        SyncLock Messages
            Return String.Join(" | ", Messages)
        End SyncLock
    End Function

    Public Sub ClearMessages()
        SyncLock Messages
            Messages.Clear()
        End SyncLock
    End Sub
End Module
