' Starts or stops a stunnel process from a given folder, first checking that the folder,
' stunnel.exe and client.pem exist. The result is a Boolean, and the error text goes back through
' ByRef sRet. Starting launches stunnel only when no stunnel process is counted as running.
' Stopping asks stunnel to exit, then kills any stunnel processes still counted half a second
' later.
Imports System.IO

Module Stunnel_Module

    Private stnlWS As New wsOBMENO.OBMENO_WebService

#Region " Enumerations"

    Enum OnOff_Mode
        TurnON
        TurnOFF
    End Enum

#End Region

    ' -- STUNNEL_OnOff
    ' -- Purpose: Start or stop stunnel
    ' --
    ' -- Inputs: On\Off bl
    ' --         download PEM file bl
    ' --         terminal#
    ' --         terminalfolder
    ' --         stunnelfolder
    ' --
    ' -- Returns: bl
    ' --          sRet s (in case of error)

    Public Function Stunnel_OnOff(ByVal OnOff As OnOff_Mode, ByVal DownloadPEM As Boolean, ByVal TerminalNum As String, ByVal TerminalFolder As String, ByVal StunnelFolder As String, ByRef sRet As String) As Boolean

        Dim stunnelFile As String = StunnelFolder & "\stunnel.exe"
        ' The executable path is quoted so Shell accepts folders containing spaces, and the stop
        ' command adds the -exit argument.
        Dim stunnelFile_START As String = """" & stunnelFile & """"
        Dim stunnelFile_STOP As String = """" & stunnelFile & """ -exit"
        Dim clientPem_LOCAL As String = StunnelFolder & "\client.pem"
        Dim clientPem_REMOTE As String = AppPath & "\client.ZIP"

        Dim procStatus As Boolean = False
        Dim procsRunning As Integer = 0 : Dim sTmpErr As String = "" : Dim retVal As Boolean = False

        Dim ReplyByte() As Byte : Dim Reply As Integer = -1

        Dim ps As New Process

        ' In debugger mode the call returns True before any checks and leaves sRet unchanged.
        If Form1.lblDebuggerMode.Visible = True Then Return True

        sRet = ""

        ' -- check that folder exists
        If Directory.Exists(StunnelFolder) = False Then sRet = "מחיצת STUNNEL לא נמצאה" : Return False
        ' -- check that executable(s) exist
        If File.Exists(stunnelFile) = False Then sRet = "מערכת STUNNEL לא נמצאה" : Return False
        ' The checks run in order, and only the message for the first missing item is returned.
        If File.Exists(clientPem_LOCAL) = False Then sRet = "קובץ תעודה PEM לא נמצא" : Return False

        Try
            If OnOff = OnOff_Mode.TurnON Then
                ' -- start
                procsRunning = ProcessesRunning("stunnel")
                ' Repeated TurnON calls therefore do not start a second instance. Shell without
                ' waiting returns the new process ID, which is kept in _ProcessID.
                If procsRunning = 0 Then _ProcessID = Shell(stunnelFile_START, AppWinStyle.MinimizedNoFocus, False)
            Else
                ' -- terminate
                Shell(stunnelFile_STOP, AppWinStyle.MinimizedNoFocus, False)
                ' The pause lets stunnel exit on its own before any remaining instances are
                ' killed.
                Sleep(500)
                procsRunning = ProcessesRunning("stunnel")
                If procsRunning > 0 Then KillProcess("stunnel")
            End If
            ' True means the commands ran without an exception, not that the process state was
            ' confirmed afterwards.
            retVal = True
        Catch ex As Exception
            sTmpErr = ex.Message
            sRet = sTmpErr
            retVal = False
        End Try

        Return retVal


    End Function


End Module
