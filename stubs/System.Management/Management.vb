' Stand-in for System.Management (WMI), which throws NotImplementedException under Mono.
' Only the members that src/ calls (ZG_Module.vb, AshEMV_Module.vb); the instances come from
' this machine's own facts, see WmiProvider.vb.
Imports System.Collections
Imports System.Collections.Generic
Imports System.Text.RegularExpressions

Public Class ManagementException
    Inherits SystemException

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub
End Class

Public Class ObjectQuery
    Public Property QueryString As String = ""

    Public Sub New()
    End Sub
End Class

' SelectQuery("Win32_Processor") means "SELECT * FROM Win32_Processor"; a full query is kept as is.
Public Class SelectQuery
    Inherits ObjectQuery

    Public Sub New(ByVal queryOrClassName As String)
        If Regex.IsMatch(queryOrClassName, "^\s*select\s", RegexOptions.IgnoreCase) Then
            QueryString = queryOrClassName
        Else
            QueryString = "SELECT * FROM " & queryOrClassName
        End If
    End Sub
End Class

Public Class ManagementBaseObject
    Implements IDisposable

    Friend Props As Dictionary(Of String, Object)

    Friend Sub New(ByVal values As Dictionary(Of String, Object))
        Props = values
    End Sub

    Default Public ReadOnly Property Item(ByVal propertyName As String) As Object
        Get
            Load()
            Dim v As Object = Nothing
            If Not Props.TryGetValue(propertyName, v) Then Throw New ManagementException("Not found")
            Return v
        End Get
    End Property

    Friend Overridable Sub Load()
    End Sub

    ''' <summary>
    ''' Dispose does nothing in this stub, whereas the real ManagementBaseObject releases the WMI
    ''' object it wraps.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class

Public Class ManagementObject
    Inherits ManagementBaseObject

    Private ReadOnly _path As String = ""

    Friend Sub New(ByVal values As Dictionary(Of String, Object))
        MyBase.New(values)
    End Sub

    ' An object path: Class.Key="value"[,Key2="value"] or Class=@ (a singleton).
    Public Sub New(ByVal path As String)
        MyBase.New(Nothing)
        _path = path
    End Sub

    Public Sub [Get]()
        Dim m As Match = Regex.Match(_path, "^\s*(?:\\\\[^\\]+\\[^:]+:)?(\w+)\s*(?:\.(.+)|=\s*@)?\s*$")
        If Not m.Success Then Throw New ManagementException("Invalid object path")
        Dim found As List(Of Dictionary(Of String, Object)) = WmiProvider.Query(m.Groups(1).Value, "*", m.Groups(2).Value)
        If found.Count = 0 Then Throw New ManagementException("Not found")
        Props = found(0)
    End Sub

    Friend Overrides Sub Load()
        If Props Is Nothing Then [Get]()
    End Sub
End Class

Public Class ManagementClass
    Inherits ManagementObject

    Private ReadOnly _className As String

    Public Sub New(ByVal path As String)
        MyBase.New(New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase))
        _className = path.Substring(path.LastIndexOf(":"c) + 1)
    End Sub

    Public Function GetInstances() As ManagementObjectCollection
        Return New ManagementObjectCollection(WmiProvider.Query(_className, "*", ""))
    End Function
End Class

Public Class ManagementObjectCollection
    Implements IEnumerable, IDisposable

    Private ReadOnly _items As New List(Of ManagementObject)

    Friend Sub New(ByVal rows As List(Of Dictionary(Of String, Object)))
        For Each r As Dictionary(Of String, Object) In rows
            _items.Add(New ManagementObject(r))
        Next
    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return _items.GetEnumerator()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class

Public Class ManagementObjectSearcher
    Implements IDisposable

    Private ReadOnly _query As String

    Public Sub New(ByVal queryString As String)
        _query = queryString
    End Sub

    ' The scope (e.g. "root\CIMV2") is this machine's only namespace here.
    Public Sub New(ByVal scope As String, ByVal queryString As String)
        _query = queryString
    End Sub

    Public Sub New(ByVal query As ObjectQuery)
        _query = query.QueryString
    End Sub

    ' WQL as the callers write it: SELECT props FROM class [WHERE prop = 'value' [AND ...]]
    Public Function [Get]() As ManagementObjectCollection
        Dim m As Match = Regex.Match(_query, "^\s*select\s+(.+?)\s+from\s+(\w+)\s*(?:where\s+(.+?))?\s*$", RegexOptions.IgnoreCase)
        If Not m.Success Then Throw New ManagementException("Invalid query")
        Return New ManagementObjectCollection(WmiProvider.Query(m.Groups(2).Value, m.Groups(1).Value, m.Groups(3).Value))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class
