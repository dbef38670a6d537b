Imports System.Diagnostics

''' <summary>
''' The command-line modes as their callers run them: GarbeRio.exe as a child process
''' with the arguments and input files made here, its answers read from the files it leaves. The
''' card is typed, buttons clicked and message boxes answered with xdotool.
''' </summary>
Public Class CommandLineTests
    Implements IDisposable
    ''' <summary>
    ''' Demo terminal number that every successful run passes with -terminalnum;
    ''' ParameterErrors_Answer901 uses a different number to get the refusal.
    ''' </summary>
    Const Demo As String = "0882549013"
    ''' <summary>
    ''' Magnetic-stripe track text that xdotool types into the card field in the AutoPOS and DosPOS
    ''' runs; the leading ; and trailing ? sentinels are typed with it.
    ''' </summary>
    Const Track As String = ";4111111111111111=30121010000000000000?"

    ''' <summary>A J4 line with its card runs by itself; answer, slips beside it. Credit type 3 is immediate debit.</summary>
    <Fact>
    Public Sub Autopilot_OneLine_AnswersWithSlipsBeside()
        ' Each test gets a fresh HOME from Caller.NewHome, so the child's work folder and settings
        ' always start from the same state, and Dispose removes them afterwards.
        Dim home As String = Caller.NewHome()
        Dim dir As String = Path.Combine(home, "Priority Files")
        Directory.CreateDirectory(dir)
        Dim inFN As String = Path.Combine(dir, "IntIN.TXT")
        Dim outFN As String = Path.Combine(dir, "IntOT.TXT")
        ' One input line ending in CRLF; the answer is expected to end with REF7, the reference
        ' that closes the input line.
        File.WriteAllText(inFN, "B4111111111111111T1230C1250D013150Ja4I100XREF7" & vbCrLf)
        ' The arguments are the terminal, the mode, then the input and output paths, in that
        ' order; the output is read only after the success box is answered and the process has
        ' exited.
        Using c As Caller = Caller.Start(home, "-terminalnum=" & Demo, "-autopilot", inFN, outFN)
            ' c.Files() puts the work folder's file names in the failure text, so a missing answer
            ' shows what the run did leave.
            Assert.True(c.AnswerMsg(), "no success message: " & c.Files())
            Assert.True(c.Exited(), "still running")
            Dim ans As String = File.ReadAllText(outFN).TrimEnd()
            Assert.StartsWith("000", ans)
            ' Substring(60, 3) takes zero-based characters 60 to 62, which are the 61st to 63rd
            ' characters of the answer.
            Assert.Equal("013", ans.Substring(60, 3))   ' transaction type 01, credit terms 3
            Assert.EndsWith("REF7", ans)
            ' The slips are looked for in the input file's folder, not in the work folder.
            For Each fn As String In {"mNote.txt", "cNote.txt", "mNote.JPG", "cNote.JPG"}
                Assert.True(File.Exists(Path.Combine(dir, fn)), fn & " missing: " & c.Files())
            Next
        End Using
    End Sub

    ''' <summary>J2 (card check) answers with the card's token after the record, and keeps no slips.</summary>
    <Fact>
    Public Sub Autopilot_J2_AnswersWithToken()
        Dim home As String = Caller.NewHome()
        Dim inFN As String = Path.Combine(home, "in.txt")
        Dim outFN As String = Path.Combine(home, "out.txt")
        ' The same call shape as the J4 test, with a2 in the J field and a different card.
        File.WriteAllText(inFN, "B4580000000000000T1230C0D011150Ja2I100XTOK1" & vbCrLf)
        Using c As Caller = Caller.Start(home, "-terminalnum=" & Demo, "-autopilot", inFN, outFN)
            Assert.True(c.AnswerMsg(), "no success message: " & c.Files())
            Assert.True(c.Exited(), "still running")
            Dim ans As String = File.ReadAllText(outFN).TrimEnd()
            Assert.StartsWith("000", ans)
            ' The answer must end with a caret and 16 lowercase hex digits, so the token is the
            ' last thing on the line.
            Assert.Matches("\^[0-9a-f]{16}$", ans)
            ' The input sits in HOME, so slips would appear there; none may.
            Assert.False(File.Exists(Path.Combine(home, "mNote.txt")))
        End Using
    End Sub

    ''' <summary>The cancel button answers 010, X up to character 119, then the reference.</summary>
    <Fact>
    Public Sub Autopilot_Cancel_Answers010()
        Dim home As String = Caller.NewHome()
        Dim inFN As String = Path.Combine(home, "in.txt")
        Dim outFN As String = Path.Combine(home, "out.txt")
        ' Unlike the other autopilot lines, this one carries no B field.
        File.WriteAllText(inFN, "T1230C1250D011150I100XCL1" & vbCrLf)
        Using c As Caller = Caller.Start(home, "-terminalnum=" & Demo, "-autopilot", inFN, outFN)
            ' Window fails the test if no window titled [Priority] appears within 60 seconds; the
            ' extra 3 seconds give the form time before the click lands at fixed coordinates.
            Dim w As String = c.Window("\[Priority\]")
            Threading.Thread.Sleep(3000)
            ' The coordinates are relative to the window's top-left corner, so a change in the
            ' form's layout makes this click miss.
            c.Click(w, 93, 525)   ' btnEMV_Cancel
            Assert.True(c.AnswerMsg(), "no close question")
            Assert.True(c.Exited(), "still running")
            ' 3 + 116 = 119 characters come before the reference, so CL1 starts at character 120;
            ' the whole line is compared after trailing whitespace is trimmed.
            Assert.Equal("010" & New String("X"c, 116) & "CL1", File.ReadAllText(outFN).TrimEnd())
        End Using
    End Sub

    ''' <summary>Closing the autopilot window without an answer leaves the abort answer.</summary>
    <Fact>
    Public Sub Autopilot_Close_AnswersAbort()
        ' This case runs in-process on the form returned by Program.Main rather than through
        ' Caller, so there is no child process and no HOME of its own.
        Dim f As Global.GarbeRio.Form1 = Program.Main()
        Dim dir As String = Caller.TempDir()
        Dim outFN As String = Path.Combine(dir, "out.txt")
        Try
            ' The system type label is set to P and the output file name is set before CloseSystem
            ' is called through reflection; the Finally block restores both whether or not the
            ' asserts pass.
            UI.Run(Sub() f.lblSystemType.Text = "P")
            Program.SetField(f, "Priority_OutputFN", outFN)
            ' CloseSystem must return False and leave the abort line: 010 followed by 116 X
            ' characters, with no reference after it.
            Assert.False(CBool(Program.CallPrivate(f, "CloseSystem")))
            Assert.Equal("010" & New String("X"c, 116), File.ReadAllText(outFN).TrimEnd())
        Finally
            UI.Run(Sub() f.lblSystemType.Text = "N")
            Program.SetField(f, "Priority_OutputFN", "")
        End Try
    End Sub

    ''' <summary>Several lines go as one batch; each line gets its answer, a bad card its decline, a blank line none.</summary>
    <Fact>
    Public Sub Autopilot_MultiLine_AnswersEachLine()
        Dim home As String = Caller.NewHome()
        Dim inFN As String = Path.Combine(home, "in.txt")
        Dim outFN As String = Path.Combine(home, "out.txt")
        ' The first card's check digit is wrong, the middle line is blank, and the third line is a
        ' second transaction.
        File.WriteAllText(inFN, "B4111111111111112T1230C1250D011150I100XBAD" & vbCrLf & vbCrLf &
                                "B4580000000000000T1230C2000D511150I100XM2" & vbCrLf)
        Using c As Caller = Caller.Start(home, "-terminalnum=" & Demo, "-autopilot", inFN, outFN)
            ' Two transactions run back to back, so the wait is raised to 90 seconds; no message
            ' box is answered in this run.
            Assert.True(c.Exited(90), "still running")
            ' Blank and whitespace-only answer lines are dropped before counting, so exactly two
            ' answers means one per non-blank input line.
            Dim lines() As String = File.ReadAllLines(outFN).Where(Function(l) l.Trim <> "").ToArray()
            Assert.Equal(2, lines.Length)
            Assert.StartsWith("039", lines(0))          ' check digit
            Assert.EndsWith("BAD", lines(0).TrimEnd())
            Assert.StartsWith("000", lines(1))
            Assert.EndsWith("M2", lines(1).TrimEnd())
        End Using
    End Sub

    ''' <summary>A minus sign makes a refund, even with refunds off in the settings; the card typed, the answer in TransResult.txt and Int_OT.txt.</summary>
    <Fact>
    Public Sub AutoPOS_Refund_AnswersInWorkFolder()
        Dim home As String = Caller.NewHome()
        Dim ini As String = Path.Combine(home, "My GarbeRio", "GarbeRio-EMV.ini")
        ' NewHome writes Zikuy=True; this rewrite turns it to False, so the refund below runs with
        ' that setting off.
        File.WriteAllText(ini, File.ReadAllText(ini).Replace("Zikuy=True", "Zikuy=False"))
        ' AutoPOS takes all of its data as named arguments; the negative -transsum is what asks
        ' for the refund.
        Using c As Caller = Caller.Start(home, "-terminalnum=" & Demo, "-autopos", "-transsum=-7.25", "-currency=376", "-privref=RF1")
            Dim w As String = c.Window("AutoPOS")
            ' A second window titled QA shows first; it is closed by a click at 321,168 inside it
            ' before the card field is used.
            c.Click(c.Window("^QA$"), 321, 168)   ' its close button
            c.Click(w, 548, 429)                  ' txtEMV_PAN
            ' xdotool types the whole track with 20 ms between keys.
            Caller.Xdo("type --delay 20 """ & Track & """")
            c.Click(w, 254, 523)                  ' btnEMV_OK
            ' Two boxes follow the OK click, in order: the refund question, then the success
            ' message; each AnswerMsg call handles one.
            Assert.True(c.AnswerMsg(), "no refund question")
            Assert.True(c.AnswerMsg(), "no success message: " & c.Files())
            Assert.True(c.Exited(), "still running")
            ' In AutoPOS mode the answers go to the work folder under HOME (Caller.Work), not to a
            ' path given on the command line.
            Dim ans As String = File.ReadAllText(Path.Combine(c.Work, "TransResult.txt"))
            Assert.Contains("<ashStatus>0</ashStatus>", ans)
            Assert.Contains("<TranType>53</TranType>", ans)
            ' The minus sign is dropped and the sum is given in hundredths: -7.25 becomes 725.
            Assert.Contains("<Amount>725</Amount>", ans)
            Assert.Contains("<Addendum1Settl>RF1</Addendum1Settl>", ans)
            Assert.StartsWith("000", File.ReadAllText(Path.Combine(c.Work, "Int_OT.txt")))
        End Using
    End Sub

    ''' <summary>A terminal not in the list (no licence: only the demo), a lone argument and a credit type the autopilot refuses answer -901.</summary>
    <Fact>
    Public Sub ParameterErrors_Answer901()
        Dim home As String = Caller.NewHome()
        ' 0999999999 is not the demo terminal, so with no licence the run is refused before any
        ' transaction.
        Using c As Caller = Caller.Start(home, "-terminalnum=0999999999", "-autopos", "-transsum=7.25", "-currency=376", "-privref=R")
            Assert.True(c.AnswerMsg(), "no error message")
            Assert.StartsWith("-901", File.ReadAllText(Path.Combine(c.Work, "TransResult.txt")))
            Assert.StartsWith("-901", File.ReadAllText(Path.Combine(c.Work, "Int_OT.txt")))
        End Using
        ' The three runs share one HOME; deleting TransResult.txt before each later run makes its
        ' -901 check read the file that run wrote, not one left over.
        File.Delete(Path.Combine(home, "My GarbeRio", "TransResult.txt"))
        ' Only the terminal number is given, with no mode argument.
        Using c As Caller = Caller.Start(home, "-terminalnum=" & Demo)
            Assert.True(c.AnswerMsg(), "no error message")
            Assert.StartsWith("-901", File.ReadAllText(Path.Combine(c.Work, "TransResult.txt")))
        End Using
        Dim inFN As String = Path.Combine(home, "in.txt")
        Dim outFN As String = Path.Combine(home, "out.txt")
        ' The same shape as the J4 line in Autopilot_OneLine_AnswersWithSlipsBeside, but with
        ' D014150 instead of D013150, the credit type the autopilot refuses.
        File.WriteAllText(inFN, "B4111111111111111T1230C1250D014150Ja4I100XR" & vbCrLf)
        File.Delete(Path.Combine(home, "My GarbeRio", "TransResult.txt"))
        Using c As Caller = Caller.Start(home, "-terminalnum=" & Demo, "-autopilot", inFN, outFN)
            Assert.True(c.AnswerMsg(), "no error message")
            Assert.StartsWith("-901", File.ReadAllText(Path.Combine(c.Work, "TransResult.txt")))
            ' On this refusal nothing is written to the autopilot's output path; the error goes to
            ' TransResult.txt only.
            Assert.False(File.Exists(outFN))
        End Using
    End Sub

    ''' <summary>With DosPOS.TXT the card reader's track goes to the gateway; Escape answers the user exit.</summary>
    <Fact>
    Public Sub DosPOS_TrackAnswers_EscapeExits()
        ' The flag file sits in the program's own directory, so every run started while it exists
        ' takes the DosPOS path; the Finally block deletes it even when an assert fails.
        Dim flag As String = Path.Combine(Caller.AppDir, "DosPOS.TXT")
        File.WriteAllText(flag, "")
        Try
            Dim home As String = Caller.NewHome()
            Dim args() As String = {"-terminalnum=" & Demo, "-autopos", "-transsum=12.50", "-currency=376", "-privref=D1"}
            Using c As Caller = Caller.Start(home, args)
                ' Clicking inside the DosPOS window gives it the keyboard before the track is
                ' typed.
                c.Click(c.Window("^DosPOS$"), 230, 60)
                Caller.Xdo("type --delay 20 """ & Track & """")
                ' Return sends the typed track; no message box is answered, and the run ends by
                ' itself.
                Caller.Xdo("key Return")
                Assert.True(c.Exited(), "still running")
                Dim ans As String = File.ReadAllText(Path.Combine(c.Work, "TransResult.txt")).TrimEnd()
                Assert.StartsWith("000", ans)
                ' 12.50 becomes 1250 hundredths, zero-padded to eight digits at zero-based
                ' characters 35 to 42.
                Assert.Equal("00001250", ans.Substring(35, 8))   ' the sum in agorot
                Assert.EndsWith("D1", ans)
                ' Here the slip is looked for in the work folder, with an upper-case extension.
                Assert.True(File.Exists(Path.Combine(c.Work, "mNote.TXT")), c.Files())
            End Using
            ' The second run reuses the same HOME and arguments; its TransResult.txt replaces the
            ' first run's, which the exact comparison below relies on.
            Using c As Caller = Caller.Start(home, args)
                c.Click(c.Window("^DosPOS$"), 230, 60)
                Caller.Xdo("key Escape")
                Assert.True(c.Exited(), "still running")
                ' The user-exit answer is exactly 25 X characters once trailing whitespace is
                ' trimmed.
                Assert.Equal(New String("X"c, 25), File.ReadAllText(Path.Combine(c.Work, "TransResult.txt")).TrimEnd())
            End Using
        Finally
            File.Delete(flag)
        End Try
    End Sub

    ''' <summary>
    ''' xUnit disposes the test class after each test; every directory made through Caller.TempDir,
    ''' including each NewHome, is deleted with its contents, and the shared list is emptied.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each d As String In Caller.Dirs
            If Directory.Exists(d) Then Directory.Delete(d, True)
        Next
        Caller.Dirs.Clear()
    End Sub
End Class

''' <summary>One run of GarbeRio.exe as a caller starts it (mono, its own HOME, the test's DISPLAY); killed on Dispose.</summary>
Friend Class Caller
    Implements IDisposable
    ''' <summary>
    ''' The directory of the assembly holding Form1; it is the child's working directory and the
    ''' place of the DosPOS flag file.
    ''' </summary>
    Public Shared ReadOnly AppDir As String = Path.GetDirectoryName(GetType(Global.GarbeRio.Form1).Assembly.Location)
    ''' <summary>
    ''' Shared by all Caller uses: TempDir appends to it, and CommandLineTests.Dispose empties it.
    ''' </summary>
    Public Shared ReadOnly Dirs As New List(Of String)
    ''' <summary>
    ''' The My GarbeRio folder under this run's HOME, where answer files and slips are read from.
    ''' </summary>
    Public ReadOnly Work As String
    Private ReadOnly p As Process

    Public Shared Function TempDir() As String
        ' A GUID in N format (32 hex digits, no dashes) makes each directory name unique under the
        ' system temp path.
        Dim d As String = Path.Combine(Path.GetTempPath(), "grcl_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Dirs.Add(d)
        Return d
    End Function

    ''' <summary>A HOME whose Work_Folder holds the settings a set-up user has (no printing from Priority).</summary>
    Public Shared Function NewHome() As String
        Dim home As String = TempDir()
        Dim work As String = Path.Combine(home, "My GarbeRio")
        Directory.CreateDirectory(work)
        ' The settings file uses LF line endings only; printers are named but the Priority
        ' settings below turn off slip printing.
        Dim ini As String = "[GarbeRio]" & vbLf & "MerchantName=Test" & vbLf & "ReportPrinter=P" & vbLf & "SlipPrinter=P" & vbLf & "UsePrinters=True" & vbLf
        For Each k As String In {"CVV2", "ID", "Tashlumim", "PrivRef", "Zikuy", "Currency", "ISOCurrency", "BothSlipsOnSamePage", "VirtualCanSee",
                                 "ServerDbRefresh", "QueryClearFields", "EMV_AllTranTypes", "EMV_PinPadAttached", "EMV_FlexPinPad", "EMV_FlexSimple"}
            ' Of the 15 keys, only Zikuy and PrivRef are written as True; all the others are
            ' False.
            ini &= k & "=" & If(k = "Zikuy" OrElse k = "PrivRef", "True", "False") & vbLf
        Next
        ' NoWhatsNew=True is appended after the loop's keys.
        File.WriteAllText(Path.Combine(work, "GarbeRio-EMV.ini"), ini & "NoWhatsNew=True" & vbLf)
        ' Priority.ini sets AutoPrintSlips to FALSE and PrintSlipsMode to 2.
        File.WriteAllText(Path.Combine(work, "Priority.ini"), "[Priority]" & vbLf & "AutoPrintSlips=FALSE" & vbLf & "PrintSlipsMode=2" & vbLf)
        Return home
    End Function

    Private Sub New(home As String, args() As String)
        Work = Path.Combine(home, "My GarbeRio")
        ' Each argument is wrapped in double quotes and joined by spaces, so an argument with
        ' spaces arrives whole; Mono runs GarbeRio.exe from AppDir.
        Dim si As New ProcessStartInfo("mono", "GarbeRio.exe " & String.Join(" ", args.Select(Function(a) """" & a & """"))) With {
            .WorkingDirectory = AppDir, .UseShellExecute = False}
        ' HOME decides where the program puts its My GarbeRio folder, which is why Work is derived
        ' from home.
        si.EnvironmentVariables("HOME") = home
        ' MONO_IOMAP=all makes Mono match file names without regard to case, so mixed-case names
        ' such as IntOT.TXT still resolve.
        si.EnvironmentVariables("MONO_IOMAP") = "all"
        p = Process.Start(si)
    End Sub

    Public Shared Function Start(home As String, ParamArray args() As String) As Caller
        Return New Caller(home, args)
    End Function

    Public Function Exited(Optional seconds As Integer = 30) As Boolean
        ' WaitForExit takes milliseconds; the result is True only if the process ended within the
        ' given seconds, 30 by default.
        Return p.WaitForExit(seconds * 1000)
    End Function

    Public Function Files() As String
        ' File names only, comma-separated, for use in failure messages.
        Return String.Join(", ", Directory.GetFiles(Work).Select(Function(x) Path.GetFileName(x)))
    End Function

    Public Shared Function Xdo(args As String) As String
        Dim si As New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Using x As Process = Process.Start(si)
            ' Standard output is read to the end before WaitForExit, so a long output cannot fill
            ' the pipe and stall xdotool.
            Dim o As String = x.StandardOutput.ReadToEnd()
            x.WaitForExit()
            Return o
        End Using
    End Function

    ''' <summary>This run's visible top-level windows whose title matches, as "id WxH" lines.</summary>
    Private Function Tops(title As String) As String()
        ' --pid limits the search to this run's windows and --maxdepth 1 to top-level ones; the
        ' title is passed as a regular expression, so callers anchor it with ^ and $.
        Dim ids() As String = Xdo("search --onlyvisible --maxdepth 1 --pid " & p.Id & " --name """ & title & """").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        ' Each id is followed by its getwindowgeometry text, which holds the size as WxH;
        ' AnswerMsg matches on that size.
        Return ids.Select(Function(w) w & " " & Xdo("getwindowgeometry " & w)).ToArray()
    End Function

    ''' <summary>Waits for this run's window whose title matches; its id.</summary>
    Public Function Window(title As String, Optional seconds As Integer = 60) As String
        Dim found As String = ""
        Dim t As Stopwatch = Stopwatch.StartNew()
        ' The loop ends on a match, at the deadline, or when the process ends; if no window was
        ' found, the assert below fails the test.
        Do While found = "" AndAlso t.Elapsed.TotalSeconds < seconds AndAlso Not p.HasExited
            ' The window id is the text before the first space.
            found = Tops(title).Select(Function(w) w.Split(" "c)(0)).FirstOrDefault()
            ' FirstOrDefault gives Nothing when there is no match; it is turned back into "" so
            ' the loop condition holds, followed by a half-second wait before the next search.
            If found Is Nothing Then found = "" : Threading.Thread.Sleep(500)
        Loop
        Assert.True(found <> "", "no window " & title)
        ' Two seconds more, so the window can finish drawing before the caller clicks at fixed
        ' coordinates.
        Threading.Thread.Sleep(2000)
        Return found
    End Function

    Public Sub Click(win As String, x As Integer, y As Integer)
        ' One xdotool call raises the window, moves the pointer relative to its top-left corner
        ' and clicks button 1; the 700 ms pause gives the program time to handle the click.
        Xdo("windowraise " & win & " mousemove --window " & win & " " & x & " " & y & " click 1")
        Threading.Thread.Sleep(700)
    End Sub

    ''' <summary>Waits for a zMsg box (untitled, 494x225) and presses Return on its first button.</summary>
    Public Function AnswerMsg(Optional seconds As Integer = 60) As Boolean
        Dim t As Stopwatch = Stopwatch.StartNew()
        Do While t.Elapsed.TotalSeconds < seconds AndAlso Not p.HasExited
            ' ^$ matches only windows with an empty title, and the 494x225 size picks the message
            ' box out from among them.
            Dim box As String = Tops("^$").FirstOrDefault(Function(w) w.Contains("494x225"))
            If box IsNot Nothing Then
                Threading.Thread.Sleep(500)
                Dim w As String = box.Split(" "c)(0)
                ' The pointer is moved into the box before Return is sent, so the keystroke goes
                ' to the box.
                Xdo("windowraise " & w & " mousemove --window " & w & " 250 60 key Return")
                Threading.Thread.Sleep(1000)
                Return True
            End If
            Threading.Thread.Sleep(500)
        Loop
        ' False means no box appeared before the deadline, or the process had already ended.
        Return False
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            ' The process is killed only if it is still running; an exception from a process that
            ' ended in between is swallowed, so Dispose does not throw.
            If Not p.HasExited Then p.Kill()
            p.WaitForExit(5000)
        Catch
        End Try
        p.Dispose()
    End Sub
End Class
