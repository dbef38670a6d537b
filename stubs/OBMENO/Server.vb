' Stand-in for the payment gateway's web service host: an HttpListener that answers SOAP 1.1
' document/literal (wrapped) requests at /OBMENO_WebService.asmx, as src/wsOBMENO's attributes say.
' Each request is answered in its own namespace: <MethodResponse><MethodResult/><ByRef params.../></MethodResponse>.
' Web methods are the public methods of Service (one file per area), found by name through reflection.
' Start: mono OBMENO.exe [port (default 18703)] [database file (default OBMENO.db beside the exe)]
Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Text
Imports System.Threading
Imports System.Xml
Imports System.Xml.Serialization

Public Module Server

    Private Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private ReadOnly Gate As New Object
    Private ReadOnly Serializers As New Dictionary(Of String, XmlSerializer)
    Private Methods As Dictionary(Of String, MethodInfo)
    Private Listener As HttpListener

    Public Function Main(ByVal args As String()) As Integer
        Dim port As Integer = 18703
        Dim dbPath As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "OBMENO.db")
        If args.Length > 0 AndAlso args(0).Trim <> "" Then port = CInt(args(0))
        If args.Length > 1 AndAlso args(1).Trim <> "" Then dbPath = Path.GetFullPath(args(1))

        Db.Open(dbPath)
        Methods = New Dictionary(Of String, MethodInfo)
        For Each m As MethodInfo In GetType(Service).GetMethods(BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
            If m.IsSpecialName Then Continue For
            Methods(m.Name) = m
        Next

        Listener = New HttpListener()
        Listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        Listener.Prefixes.Add("http://localhost:" & port & "/")
        Listener.Start()
        ' Ctrl-C / SIGINT and SIGTERM stop the server (also when started in the background).
        Dim signals As Mono.Unix.UnixSignal() = {New Mono.Unix.UnixSignal(Mono.Unix.Native.Signum.SIGINT), New Mono.Unix.UnixSignal(Mono.Unix.Native.Signum.SIGTERM)}
        Dim watcher As New Thread(Sub()
                                      Mono.Unix.UnixSignal.WaitAny(signals)
                                      StopNow()
                                  End Sub)
        watcher.IsBackground = True
        watcher.Start()
        Console.WriteLine("OBMENO stand-in listening on http://127.0.0.1:" & port & "/OBMENO_WebService.asmx (db " & dbPath & ")")
        Console.Out.Flush()

        While Listener.IsListening
            Dim ctx As HttpListenerContext
            Try
                ctx = Listener.GetContext()
            Catch ex As Exception
                Exit While
            End Try
            ThreadPool.QueueUserWorkItem(Sub(o) Handle(DirectCast(o, HttpListenerContext)), ctx)
        End While
        Return 0
    End Function

    Private Sub StopNow()
        Try
            Listener.Stop()
        Catch ex As Exception
        End Try
        Environment.Exit(0)
    End Sub

    Private Sub Handle(ByVal ctx As HttpListenerContext)
        Dim status As Integer = 200
        Dim reply As String
        Try
            If ctx.Request.Url.AbsolutePath.Equals("/SelfPay", StringComparison.OrdinalIgnoreCase) Then
                ' The customer's side of a SelfPay voucher: /SelfPay?TransID=..&PAN=..&Expiry=YYMM
                Dim qs As Specialized.NameValueCollection = ctx.Request.QueryString
                SyncLock Gate
                    reply = Service.PayVoucher(qs("TransID"), qs("PAN"), qs("Expiry"))
                End SyncLock
            ElseIf Not ctx.Request.Url.AbsolutePath.EndsWith("/OBMENO_WebService.asmx", StringComparison.OrdinalIgnoreCase) Then
                status = 404
                reply = "not found"
            ElseIf ctx.Request.HttpMethod <> "POST" Then
                reply = "OBMENO_WebService stand-in: POST SOAP 1.1 requests here."
            Else
                Dim body As String
                Using sr As New StreamReader(ctx.Request.InputStream, Encoding.UTF8)
                    body = sr.ReadToEnd()
                End Using
                Try
                    SyncLock Gate
                        reply = Dispatch(body)
                    End SyncLock
                Catch ex As Exception
                    Dim inner As Exception = If(TypeOf ex Is TargetInvocationException AndAlso ex.InnerException IsNot Nothing, ex.InnerException, ex)
                    Console.Error.WriteLine("fault: " & inner.ToString())
                    status = 500
                    reply = Fault(inner.Message)
                End Try
            End If
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(reply)
            ctx.Response.StatusCode = status
            ctx.Response.ContentType = If(reply.StartsWith("<?xml"), "text/xml; charset=utf-8", "text/plain; charset=utf-8")
            ctx.Response.ContentLength64 = bytes.Length
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.OutputStream.Close()
        Catch ex As Exception
            Console.Error.WriteLine("request failed: " & ex.Message)
            Try
                ctx.Response.Abort()
            Catch ex2 As Exception
            End Try
        End Try
    End Sub

    ' Reads the wrapper element, binds its children to the method's parameters by name, calls the
    ' method and writes the result and every ByRef parameter back in the request's namespace.
    Private Function Dispatch(ByVal body As String) As String
        Dim doc As New XmlDocument()
        doc.PreserveWhitespace = True
        doc.LoadXml(body)
        Dim bodyEl As XmlElement = Nothing
        For Each n As XmlNode In doc.DocumentElement.ChildNodes
            If TypeOf n Is XmlElement AndAlso n.LocalName = "Body" AndAlso n.NamespaceURI = SoapNs Then bodyEl = DirectCast(n, XmlElement)
        Next
        If bodyEl Is Nothing Then Throw New ApplicationException("no SOAP 1.1 Body")
        Dim wrapper As XmlElement = bodyEl.ChildNodes.OfType(Of XmlElement)().FirstOrDefault()
        If wrapper Is Nothing Then Throw New ApplicationException("empty SOAP Body")
        Dim name As String = wrapper.LocalName
        Dim ns As String = wrapper.NamespaceURI
        Dim mi As MethodInfo = Nothing
        If Not Methods.TryGetValue(name, mi) Then Throw New ApplicationException("unknown web method " & name)

        Dim pars As ParameterInfo() = mi.GetParameters()
        Dim values(pars.Length - 1) As Object
        For i As Integer = 0 To pars.Length - 1
            Dim t As Type = ParamType(pars(i))
            Dim pName As String = pars(i).Name
            Dim el As XmlElement = wrapper.ChildNodes.OfType(Of XmlElement)().FirstOrDefault(Function(x) x.LocalName = pName)
            If el IsNot Nothing AndAlso Not IsNil(el) Then
                values(i) = GetSerializer(t, pName, el.NamespaceURI).Deserialize(New XmlNodeReader(el))
            ElseIf t.IsValueType Then
                values(i) = Activator.CreateInstance(t)
            End If
        Next
        Console.WriteLine(DateTime.Now.ToString("HH:mm:ss") & " " & name)
        Dim result As Object = mi.Invoke(New Service(), values)

        Dim sb As New StringBuilder()
        sb.Append("<?xml version=""1.0"" encoding=""utf-8""?>")
        sb.Append("<soap:Envelope xmlns:soap=""" & SoapNs & """ xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema""><soap:Body>")
        sb.Append("<" & name & "Response xmlns=""" & SecurityElementEscape(ns) & """>")
        If mi.ReturnType IsNot GetType(Void) Then sb.Append(ValueXml(mi.ReturnType, name & "Result", ns, result))
        For i As Integer = 0 To pars.Length - 1
            If pars(i).ParameterType.IsByRef Then sb.Append(ValueXml(ParamType(pars(i)), pars(i).Name, ns, values(i)))
        Next
        sb.Append("</" & name & "Response></soap:Body></soap:Envelope>")
        Return sb.ToString()
    End Function

    Private Function ParamType(ByVal p As ParameterInfo) As Type
        If p.ParameterType.IsByRef Then Return p.ParameterType.GetElementType()
        Return p.ParameterType
    End Function

    Private Function IsNil(ByVal el As XmlElement) As Boolean
        Return el.GetAttribute("nil", "http://www.w3.org/2001/XMLSchema-instance") = "true"
    End Function

    ' One value through XmlSerializer, as element `name` in namespace `ns`; Nothing is left out.
    Private Function ValueXml(ByVal t As Type, ByVal name As String, ByVal ns As String, ByVal value As Object) As String
        If value Is Nothing Then Return ""
        Dim xns As New XmlSerializerNamespaces()
        xns.Add("", ns)
        Dim settings As New XmlWriterSettings()
        settings.OmitXmlDeclaration = True
        settings.Encoding = New UTF8Encoding(False)
        Using sw As New StringWriter()
            Using xw As XmlWriter = XmlWriter.Create(sw, settings)
                GetSerializer(t, name, ns).Serialize(xw, value, xns)
            End Using
            Return sw.ToString()
        End Using
    End Function

    Private Function GetSerializer(ByVal t As Type, ByVal name As String, ByVal ns As String) As XmlSerializer
        Dim key As String = t.FullName & "|" & name & "|" & ns
        Dim s As XmlSerializer = Nothing
        If Not Serializers.TryGetValue(key, s) Then
            Dim root As New XmlRootAttribute(name)
            root.Namespace = ns
            s = New XmlSerializer(t, root)
            Serializers(key) = s
        End If
        Return s
    End Function

    Private Function Fault(ByVal msg As String) As String
        Return "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""" & SoapNs & """><soap:Body><soap:Fault>" &
               "<faultcode>soap:Server</faultcode><faultstring>" & SecurityElementEscape(msg) & "</faultstring></soap:Fault></soap:Body></soap:Envelope>"
    End Function

    Private Function SecurityElementEscape(ByVal s As String) As String
        Return System.Security.SecurityElement.Escape(If(s, ""))
    End Function

End Module
