' Stand-in for stunnel.exe, the TLS tunnel that src/Stunnel_Module.vb starts from AppPath\stunnel
' ("stunnel.exe") and stops ("stunnel.exe -exit"). A plain stand-in: the card reader SDK's stand-in
' opens no connection, so nothing is tunnelled. Started, it needs its certificate client.pem beside
' it, keeps its process id in stunnel.pid there, and runs until that file is removed; a second start
' while one runs ends at once. "-exit" removes the file, which ends the running one.
Module Stunnel

    Function Main(ByVal args As String()) As Integer
        ' Started by a Windows path (backslashes), as the program names it.
        Dim folder As String = Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly.Location.Replace("\"c, Path.DirectorySeparatorChar))
        Dim pidFile As String = Path.Combine(folder, "stunnel.pid")

        If args.Length > 0 AndAlso args(0).ToLowerInvariant = "-exit" Then
            If File.Exists(pidFile) Then File.Delete(pidFile)
            Return 0
        End If

        If Not File.Exists(Path.Combine(folder, "client.pem")) Then
            Console.Error.WriteLine("stunnel: client.pem not found")
            Return 1
        End If
        If Running(pidFile) Then
            Console.Error.WriteLine("stunnel: already running")
            Return 1
        End If

        Dim myPid As String = Process.GetCurrentProcess.Id.ToString
        File.WriteAllText(pidFile, myPid)
        Do While File.Exists(pidFile) AndAlso ReadPid(pidFile) = myPid
            Threading.Thread.Sleep(300)
        Loop
        Return 0
    End Function

    Private Function ReadPid(ByVal pidFile As String) As String
        Try
            Return File.ReadAllText(pidFile).Trim
        Catch ex As IOException
            Return ""
        End Try
    End Function

    ''' <summary>True when stunnel.pid names a process that is still alive.</summary>
    Private Function Running(ByVal pidFile As String) As Boolean
        Dim pid As Integer
        If Not File.Exists(pidFile) OrElse Not Integer.TryParse(ReadPid(pidFile), pid) Then Return False
        Try
            Return Not Process.GetProcessById(pid).HasExited
        Catch ex As ArgumentException
            Return False
        End Try
    End Function

End Module
