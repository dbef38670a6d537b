' Stand-in for the WMI classes that src/ reads, answered from this machine (Linux):
'   Win32_ComputerSystemProduct.UUID     /sys/class/dmi/id/product_uuid, else /etc/machine-id
'   Win32_OperatingSystem.SerialNumber   /etc/machine-id (this installation's id)
'   Win32_Processor.ProcessorId          /proc/cpuinfo (x86: CPUID 1 EDX + EAX; Arm: MIDR)
'   Win32_BaseBoard.SerialNumber         /sys/class/dmi/id/board_serial ("" when unreadable)
'   Win32_LogicalDisk "C:"               the root file system; VolumeSerialNumber = its fsid
'   Win32_PnPEntity                      serial ports, Caption "name (COMn)" as Windows shows it:
'                                        ttyS<n> = COM<n+1>, ttyUSB<n> = COM<n+33>, ttyACM<n> = COM<n+65>
Imports System.Collections.Generic
Imports System.IO
Imports System.Text.RegularExpressions

Friend Module WmiProvider

    Friend Function Query(ByVal className As String, ByVal props As String, ByVal where As String) As List(Of Dictionary(Of String, Object))
        Dim all As List(Of Dictionary(Of String, Object))
        Select Case className.ToLowerInvariant()
            Case "win32_computersystemproduct" : all = One("UUID", ProductUUID())
            Case "win32_operatingsystem" : all = One("SerialNumber", MachineId())
            Case "win32_processor" : all = One("ProcessorId", ProcessorId())
            Case "win32_baseboard" : all = One("SerialNumber", ReadText("/sys/class/dmi/id/board_serial"))
            Case "win32_logicaldisk"
                ' Only one disk, C:, is ever listed, whatever is mounted, where Windows gives a
                ' Win32_LogicalDisk row for each drive.
                all = One("DeviceID", "C:")
                all(0)("VolumeSerialNumber") = RootVolumeSerial()
            ' Only serial ports become rows here, with Caption, Name, Manufacturer and DeviceID;
            ' the real Win32_PnPEntity lists every Plug and Play device, so a query with no WHERE
            ' gets far fewer rows here.
            Case "win32_pnpentity" : all = SerialPorts()
            Case Else
                Throw New ManagementException("Invalid class")
        End Select
        Dim result As New List(Of Dictionary(Of String, Object))
        ' Only prop = value tests are read, and every one must hold, so OR acts like AND; a WHERE
        ' with none of them, such as a LIKE test, throws here, though real WQL accepts OR, LIKE
        ' and comparisons.
        Dim conds As MatchCollection = Regex.Matches(where, "(\w+)\s*=\s*(?:'([^']*)'|""([^""]*)""|([^\s,]+))")
        If where.Trim() <> "" AndAlso conds.Count = 0 Then Throw New ManagementException("Invalid query")
        For Each row As Dictionary(Of String, Object) In all
            Dim ok As Boolean = True
            For Each c As Match In conds
                Dim want As String = c.Groups(2).Value & c.Groups(3).Value & c.Groups(4).Value
                If Not row.ContainsKey(c.Groups(1).Value) Then Throw New ManagementException("Invalid query")
                If Not String.Equals(CStr(row(c.Groups(1).Value)), want, StringComparison.OrdinalIgnoreCase) Then ok = False
            Next
            If ok Then result.Add(SelectProps(row, props))
        Next
        Return result
    End Function

    Private Function SelectProps(ByVal row As Dictionary(Of String, Object), ByVal props As String) As Dictionary(Of String, Object)
        If props.Trim() = "*" Then Return row
        Dim sel As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        For Each p As String In props.Split(","c)
            ' Rows carry only the properties set in Query, so selecting any other property that
            ' the real class has, such as Win32_Processor Name, throws Invalid query here.
            If Not row.ContainsKey(p.Trim()) Then Throw New ManagementException("Invalid query")
            sel(p.Trim()) = row(p.Trim())
        Next
        Return sel
    End Function

    Private Function One(ByVal name As String, ByVal value As Object) As List(Of Dictionary(Of String, Object))
        Dim row As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        row(name) = value
        Return New List(Of Dictionary(Of String, Object)) From {row}
    End Function

    Private Function ReadText(ByVal path As String) As String
        Try
            If File.Exists(path) Then Return File.ReadAllText(path).Trim()
        Catch ex As Exception
        End Try
        Return ""
    End Function

    Private Function MachineId() As String
        Dim id As String = ReadText("/etc/machine-id")
        If id = "" Then id = ReadText("/var/lib/dbus/machine-id")
        Return id
    End Function

    Private Function ProductUUID() As String
        Dim uuid As String = ReadText("/sys/class/dmi/id/product_uuid")
        If uuid = "" Then
            Dim id As String = MachineId()
            If id.Length <> 32 Then Return id.ToUpperInvariant()
            uuid = id.Substring(0, 8) & "-" & id.Substring(8, 4) & "-" & id.Substring(12, 4) & "-" & id.Substring(16, 4) & "-" & id.Substring(20)
        End If
        Return uuid.ToUpperInvariant()
    End Function

    ' CPUID leaf 1 EDX feature bits by their /proc/cpuinfo names ("" = reserved bit).
    Private ReadOnly EdxFlags As String() = {"fpu", "vme", "de", "pse", "tsc", "msr", "pae", "mce", "cx8", "apic", "", "sep",
        "mtrr", "pge", "mca", "cmov", "pat", "pse36", "pn", "clflush", "", "dts", "acpi", "mmx", "fxsr", "sse", "sse2", "ss",
        "ht", "tm", "ia64", "pbe"}

    Private Function ProcessorId() As String
        Dim info As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each line As String In ReadText("/proc/cpuinfo").Split(ControlChars.Lf)
            Dim i As Integer = line.IndexOf(":"c)
            If line.Trim() = "" AndAlso info.Count > 0 Then Exit For ' first processor only
            If i > 0 AndAlso Not info.ContainsKey(line.Substring(0, i).Trim()) Then info(line.Substring(0, i).Trim()) = line.Substring(i + 1).Trim()
        Next
        Try
            If info.ContainsKey("cpu family") Then
                Dim family As Integer = CInt(info("cpu family"))
                Dim model As Integer = CInt(info("model"))
                Dim stepping As Integer = If(info.ContainsKey("stepping"), CInt(info("stepping")), 0)
                Dim eax As Integer = stepping And &HF
                If family >= 15 Then eax = eax Or (15 << 8) Or ((family - 15) << 20) Else eax = eax Or (family << 8)
                If family = 6 OrElse family >= 15 Then eax = eax Or ((model And &HF) << 4) Or ((model >> 4) << 16) Else eax = eax Or ((model And &HF) << 4)
                Dim flags As New HashSet(Of String)(If(info.ContainsKey("flags"), info("flags"), "").Split(" "c))
                Dim edx As UInteger = 0
                For b As Integer = 0 To 31
                    If EdxFlags(b) <> "" AndAlso flags.Contains(EdxFlags(b)) Then edx = edx Or (1UI << b)
                Next
                Return edx.ToString("X8") & eax.ToString("X8")
            End If
            If info.ContainsKey("CPU implementer") Then
                Dim midr As Long = (CLng(Hex2Int(info("CPU implementer"))) << 24) Or (CLng(Hex2Int(info("CPU variant"))) << 20) Or
                    (&HFL << 16) Or (CLng(Hex2Int(info("CPU part"))) << 4) Or CLng(CInt(info("CPU revision")))
                Return midr.ToString("X16")
            End If
        Catch ex As Exception
        End Try
        Return ""
    End Function

    Private Function Hex2Int(ByVal s As String) As Integer
        Return Convert.ToInt32(s.Replace("0x", ""), 16)
    End Function

    ' The file system id of "/" (statfs f_fsid), its low 32 bits as Windows shows a volume serial.
    Private Function RootVolumeSerial() As String
        Dim fsid As String = RunTool("stat", "-f -c %i /")
        If fsid.Length > 8 Then fsid = fsid.Substring(fsid.Length - 8)
        Return fsid.ToUpperInvariant()
    End Function

    Private Function RunTool(ByVal exe As String, ByVal args As String) As String
        Try
            Dim psi As New Diagnostics.ProcessStartInfo(exe, args)
            psi.UseShellExecute = False
            psi.RedirectStandardOutput = True
            Using p As Diagnostics.Process = Diagnostics.Process.Start(psi)
                Dim output As String = p.StandardOutput.ReadToEnd().Trim()
                p.WaitForExit()
                Return output
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Private Function SerialPorts() As List(Of Dictionary(Of String, Object))
        Dim list As New List(Of Dictionary(Of String, Object))
        If Not Directory.Exists("/sys/class/tty") Then Return list
        Dim names As New List(Of String)
        For Each d As String In Directory.GetFileSystemEntries("/sys/class/tty")
            names.Add(Path.GetFileName(d))
        Next
        names.Sort(StringComparer.Ordinal)
        For Each name As String In names
            Dim m As Match = Regex.Match(name, "^tty(S|USB|ACM)(\d+)$")
            If Not m.Success Then Continue For
            Dim n As Integer = CInt(m.Groups(2).Value)
            Dim caption As String = "Communications Port"
            Dim maker As String = "(Standard port types)"
            Dim com As Integer = n + 1
            If m.Groups(1).Value = "S" Then
                ' Linux lists ttyS0..31 whether or not a UART is there; type 0 means none.
                Dim t As String = ReadText("/sys/class/tty/" & name & "/type")
                If t = "" OrElse t = "0" Then Continue For
            Else
                com = n + If(m.Groups(1).Value = "USB", 33, 65)
                caption = If(m.Groups(1).Value = "USB", "USB Serial Port", "USB Serial Device")
                Dim usb As String = UsbDeviceDir("/sys/class/tty/" & name & "/device")
                If usb <> "" Then
                    If ReadText(usb & "/product") <> "" Then caption = ReadText(usb & "/product")
                    If ReadText(usb & "/manufacturer") <> "" Then maker = ReadText(usb & "/manufacturer")
                End If
            End If
            Dim row As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            row("Caption") = caption & " (COM" & com & ")"
            row("Name") = row("Caption")
            row("Manufacturer") = maker
            ' DeviceID is the Linux device file, not the Plug and Play instance path that Windows
            ' gives.
            row("DeviceID") = "/dev/" & name
            list.Add(row)
        Next
        Return list
    End Function

    ' The USB device (the folder with idVendor) above a tty's interface folder in sysfs.
    Private Function UsbDeviceDir(ByVal devLink As String) As String
        Dim real As String = RunTool("readlink", "-f " & devLink)
        If real = "" Then Return ""
        Dim d As DirectoryInfo = New DirectoryInfo(real)
        While d IsNot Nothing
            If File.Exists(Path.Combine(d.FullName, "idVendor")) Then Return d.FullName
            d = d.Parent
        End While
        Return ""
    End Function
End Module
