Imports System.IO

''' <summary>
''' A plain INI file held in memory: "[Section]" lines and "Key=Value" lines, ';' and '#' lines
''' are comments. Section and key names match whatever their case. Load reads a file, Save
''' writes one.
''' </summary>
Public Class IniFile
    Private m_Sections As New List(Of IniSection)

    ''' <summary>
    ''' Reads FileName. Without Merge what was held before is dropped; with it the file's keys are
    ''' added to it (a key already held takes the file's value).
    ''' </summary>
    Public Sub Load(ByVal FileName As String, Optional ByVal Merge As Boolean = False)
        Dim Section As IniSection = Nothing
        Dim sLine As String = ""
        Dim i As Integer = 0

        If Not Merge Then m_Sections.Clear()
        Using sr As New StreamReader(FileName, System.Text.Encoding.Default, True)
            Do While Not sr.EndOfStream
                sLine = sr.ReadLine.Trim
                If sLine = "" OrElse sLine.StartsWith(";") OrElse sLine.StartsWith("#") Then Continue Do
                If sLine.StartsWith("[") AndAlso sLine.EndsWith("]") Then
                    Section = AddSection(sLine.Substring(1, sLine.Length - 2))
                Else
                    ' Keys before the first section header go to a section without a name.
                    If Section Is Nothing Then Section = AddSection("")
                    i = sLine.IndexOf("=")
                    If i < 0 Then
                        Section.AddKey(sLine)
                    Else
                        Section.AddKey(sLine.Substring(0, i)).Value = sLine.Substring(i + 1).Trim
                    End If
                End If
            Loop
            sr.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Writes every section and key held, in the order they were added.
    ''' </summary>
    Public Sub Save(ByVal FileName As String)
        Using sw As New StreamWriter(FileName, False, System.Text.Encoding.Default)
            For Each Section As IniSection In m_Sections
                If Section.Name <> "" Then sw.WriteLine("[" & Section.Name & "]")
                For Each Key As IniKey In Section.Keys
                    sw.WriteLine(Key.Name & "=" & Key.Value)
                Next
                sw.WriteLine()
            Next
            sw.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Returns the section of that name, adding it when it is not held yet.
    ''' </summary>
    Public Function AddSection(ByVal SectionName As String) As IniSection
        Dim Section As IniSection = GetSection(SectionName)
        If Section Is Nothing Then
            Section = New IniSection(SectionName.Trim)
            m_Sections.Add(Section)
        End If
        Return Section
    End Function

    ''' <summary>
    ''' The key's value, or "" when the section or the key is not there.
    ''' </summary>
    Public Function GetKeyValue(ByVal SectionName As String, ByVal KeyName As String) As String
        Dim Section As IniSection = GetSection(SectionName)
        If Section Is Nothing Then Return ""
        Dim Key As IniKey = Section.GetKey(KeyName)
        If Key Is Nothing Then Return ""
        Return Key.Value
    End Function

    Private Function GetSection(ByVal SectionName As String) As IniSection
        For Each Section As IniSection In m_Sections
            If String.Equals(Section.Name, SectionName.Trim, StringComparison.OrdinalIgnoreCase) Then Return Section
        Next
        Return Nothing
    End Function

    Public Class IniSection
        Public ReadOnly Name As String
        Public ReadOnly Keys As New List(Of IniKey)

        Public Sub New(ByVal SectionName As String)
            Name = SectionName
        End Sub

        ''' <summary>
        ''' Returns the key of that name, adding it (with an empty value) when it is not held yet.
        ''' </summary>
        Public Function AddKey(ByVal KeyName As String) As IniKey
            Dim Key As IniKey = GetKey(KeyName)
            If Key Is Nothing Then
                Key = New IniKey(KeyName.Trim)
                Keys.Add(Key)
            End If
            Return Key
        End Function

        Public Function GetKey(ByVal KeyName As String) As IniKey
            For Each Key As IniKey In Keys
                If String.Equals(Key.Name, KeyName.Trim, StringComparison.OrdinalIgnoreCase) Then Return Key
            Next
            Return Nothing
        End Function
    End Class

    Public Class IniKey
        Public ReadOnly Name As String
        Private m_Value As String = ""

        Public Sub New(ByVal KeyName As String)
            Name = KeyName
        End Sub

        Public Property Value As String
            Get
                Return m_Value
            End Get
            Set(ByVal NewValue As String)
                If NewValue Is Nothing Then NewValue = ""
                m_Value = NewValue
            End Set
        End Property
    End Class
End Class
