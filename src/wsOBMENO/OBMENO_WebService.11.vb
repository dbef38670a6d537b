' Exposes operations of the OBMENO SOAP web service as methods on a client proxy derived from
' SoapHttpClientProtocol. Each operation comes in up to three forms. A blocking function sends its
' arguments through Invoke and copies the reply values back into its ByRef parameters. A short
' Async overload passes Nothing as user state. A full Async overload caches a completion delegate
' in a field and starts InvokeAsync. When an asynchronous reply arrives, the matching private
' On...OperationCompleted handler wraps the base class's InvokeCompletedEventArgs in a typed args
' object and raises that operation's Completed event, but only when a handler is attached.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsOBMENO
    
    Partial Public Class OBMENO_WebService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Runs when an asynchronous _ZG_B4ADB_ call ends, whether it succeeded, failed or was
        ''' cancelled. The base class hands the outcome over as a plain Object, so the handler casts
        ''' it back to InvokeCompletedEventArgs before building the typed args.
        ''' </summary>
        Private Sub On_ZG_B4ADB_OperationCompleted(ByVal arg As Object)
            ' _ZG_B4ADB_CompletedEvent is the hidden backing field VB declares for the
            ' _ZG_B4ADB_Completed event. It is Nothing while no handler is attached, and then the
            ' reply, including any error it carries, is dropped silently.
            If (Not (Me._ZG_B4ADB_CompletedEvent) Is Nothing) Then
                ' The cast is direct, so any other argument type would throw InvalidCastException
                ' here instead of reaching the event.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are forwarded unchanged. RaiseEvent runs
                ' the attached handlers in turn, on the synchronization context that InvokeAsync
                ' captured when the call started.
                RaiseEvent _ZG_B4ADB_Completed(Me, New _ZG_B4ADB_CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.payments.example/_ZG_TH_", RequestNamespace:="https://secure.payments.example/", ResponseNamespace:="https://secure.payments.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function _ZG_TH_(ByVal TN As String, ByVal TP As String, ByVal TNM As String, ByVal TMM As String, ByVal TPS As String, ByVal TML As String, ByVal TSV As String, ByVal ALP As String, ByVal TKN As Integer, ByVal TRN As String, ByVal STN As String, ByVal ACT As Integer, ByVal STR As Integer, ByVal ACN As String, ByVal DUP As Boolean, ByRef RST As String, ByVal DBO As Boolean, ByVal OVR As Boolean, ByVal OPC As Integer) As Integer
            ' Invoke serializes this array as the wrapped request body and blocks until the reply
            ' arrives. Entries are matched to the method's parameters by position, so the array
            ' must list all nineteen values, RST included, in signature order. A transport or SOAP
            ' fault is thrown from here, and in that case RST is left untouched.
            Dim results() As Object = Me.Invoke("_ZG_TH_", New Object() {TN, TP, TNM, TMM, TPS, TML, TSV, ALP, TKN, TRN, STN, ACT, STR, ACN, DUP, RST, DBO, OVR, OPC})
            ' The reply array holds the return value at index 0, followed by each ByRef parameter
            ' in signature order. RST is the only ByRef here, so its new value sits at index 1 and
            ' overwrites the caller's variable.
            RST = CType(results(1),String)
            ' The Integer from the reply is returned as is; nothing in this class interprets its
            ' values.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub _ZG_TH_Async(ByVal TN As String, ByVal TP As String, ByVal TNM As String, ByVal TMM As String, ByVal TPS As String, ByVal TML As String, ByVal TSV As String, ByVal ALP As String, ByVal TKN As Integer, ByVal TRN As String, ByVal STN As String, ByVal ACT As Integer, ByVal STR As Integer, ByVal ACN As String, ByVal DUP As Boolean, ByVal RST As String, ByVal DBO As Boolean, ByVal OVR As Boolean, ByVal OPC As Integer)
            ' Supplies Nothing as user state, so a handler of the Completed event gets no token to
            ' tell overlapping _ZG_TH_ calls apart.
            Me._ZG_TH_Async(TN, TP, TNM, TMM, TPS, TML, TSV, ALP, TKN, TRN, STN, ACT, STR, ACN, DUP, RST, DBO, OVR, OPC, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub _ZG_TH_Async(ByVal TN As String, ByVal TP As String, ByVal TNM As String, ByVal TMM As String, ByVal TPS As String, ByVal TML As String, ByVal TSV As String, ByVal ALP As String, ByVal TKN As Integer, ByVal TRN As String, ByVal STN As String, ByVal ACT As Integer, ByVal STR As Integer, ByVal ACN As String, ByVal DUP As Boolean, ByVal RST As String, ByVal DBO As Boolean, ByVal OVR As Boolean, ByVal OPC As Integer, ByVal userState As Object)
            ' The completion delegate is created on the first asynchronous _ZG_TH_ call on this
            ' instance and kept in the field, so later calls reuse the same delegate instead of
            ' allocating a new one each time.
            If (Me._ZG_TH_OperationCompleted Is Nothing) Then
                Me._ZG_TH_OperationCompleted = AddressOf Me.On_ZG_TH_OperationCompleted
            End If
            ' InvokeAsync returns at once. RST is sent here only as an input value, because the
            ' asynchronous form has no ByRef parameters; its updated value arrives in the
            ' Completed event's results instead. userState travels unchanged to the event args so
            ' a handler can pair each reply with its call.
            Me.InvokeAsync("_ZG_TH_", New Object() {TN, TP, TNM, TMM, TPS, TML, TSV, ALP, TKN, TRN, STN, ACT, STR, ACN, DUP, RST, DBO, OVR, OPC}, Me._ZG_TH_OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The base class calls this through _ZG_TH_OperationCompleted once an asynchronous _ZG_TH_
        ''' has finished, with an outcome of success, failure or cancellation.
        ''' </summary>
        Private Sub On_ZG_TH_OperationCompleted(ByVal arg As Object)
            ' With no handler on _ZG_TH_Completed, the returned Integer, the new RST and any error
            ' are all discarded.
            If (Not (Me._ZG_TH_CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw results array is handed over with the same layout the synchronous form
                ' reads: the Integer at index 0 and the new RST at index 1.
                RaiseEvent _ZG_TH_Completed(Me, New _ZG_TH_CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.payments.example/_ZG_SV_", RequestNamespace:="https://secure.payments.example/", ResponseNamespace:="https://secure.payments.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function _ZG_SV_(ByVal TN As String, ByVal TP As String, ByVal TNM As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef ZPF() As Byte) As Integer
            ' ZPF is marked as base64Binary, so the byte array is written into the request as
            ' base64 text and the reply's element is decoded back into bytes. For example, a
            ' 3-byte array is sent as 4 base64 characters.
            Dim results() As Object = Me.Invoke("_ZG_SV_", New Object() {TN, TP, TNM, ZPF})
            ' The caller's ZPF variable is pointed at the array deserialized from the reply rather
            ' than being filled in place. Any other reference to the original array still sees the
            ' bytes that were sent.
            ZPF = CType(results(1),Byte())
            ' The return value always sits at index 0, ahead of the single ByRef entry at index 1.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub _ZG_SV_Async(ByVal TN As String, ByVal TP As String, ByVal TNM As String, ByVal ZPF() As Byte)
            ' Delegates to the full overload with Nothing as the user state.
            Me._ZG_SV_Async(TN, TP, TNM, ZPF, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub _ZG_SV_Async(ByVal TN As String, ByVal TP As String, ByVal TNM As String, ByVal ZPF() As Byte, ByVal userState As Object)
            ' The delegate is created lazily on the first asynchronous _ZG_SV_ call and then
            ' reused for every later call on this instance.
            If (Me._ZG_SV_OperationCompleted Is Nothing) Then
                Me._ZG_SV_OperationCompleted = AddressOf Me.On_ZG_SV_OperationCompleted
            End If
            ' The byte array is sent by value here; the array that comes back appears only in the
            ' Completed event's results, at index 1.
            Me.InvokeAsync("_ZG_SV_", New Object() {TN, TP, TNM, ZPF}, Me._ZG_SV_OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called by the base class when an asynchronous _ZG_SV_ call completes, succeeds, fails or
        ''' is cancelled.
        ''' </summary>
        Private Sub On_ZG_SV_OperationCompleted(ByVal arg As Object)
            ' If no handler is attached to _ZG_SV_Completed, the returned bytes and any error are
            ' dropped without notice.
            If (Not (Me._ZG_SV_CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the reply, laid out as the Integer at index 0 and the byte array at
                ' index 1, along with the error, cancellation flag and user state.
                RaiseEvent _ZG_SV_Completed(Me, New _ZG_SV_CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.payments.example/_ZG_GCP_", RequestNamespace:="https://secure.payments.example/", ResponseNamespace:="https://secure.payments.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function _ZG_GCP_(ByVal FTN As String, ByVal FTP As String, ByVal TNM As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef ZCP() As Byte) As Integer
            ' Works like _ZG_SV_, except that the first two inputs are FTN and FTP. ZCP is
            ' exchanged as base64 text in both directions because of its base64Binary attribute.
            Dim results() As Object = Me.Invoke("_ZG_GCP_", New Object() {FTN, FTP, TNM, ZCP})
            ' The reply replaces the caller's ZCP reference with a newly decoded array; the array
            ' passed in is not modified.
            ZCP = CType(results(1),Byte())
            ' The Integer result is returned unchanged from index 0 of the reply.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub _ZG_GCP_Async(ByVal FTN As String, ByVal FTP As String, ByVal TNM As String, ByVal ZCP() As Byte)
            ' Passes Nothing as user state to the full _ZG_GCP_Async overload.
            Me._ZG_GCP_Async(FTN, FTP, TNM, ZCP, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub _ZG_GCP_Async(ByVal FTN As String, ByVal FTP As String, ByVal TNM As String, ByVal ZCP() As Byte, ByVal userState As Object)
            ' Creates and caches the completion delegate on the first asynchronous _ZG_GCP_ call
            ' only.
            If (Me._ZG_GCP_OperationCompleted Is Nothing) Then
                Me._ZG_GCP_OperationCompleted = AddressOf Me.On_ZG_GCP_OperationCompleted
            End If
            ' The call is queued and the method returns immediately. Its outcome arrives through
            ' On_ZG_GCP_OperationCompleted together with the supplied userState.
            Me.InvokeAsync("_ZG_GCP_", New Object() {FTN, FTP, TNM, ZCP}, Me._ZG_GCP_OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for _ZG_GCP_Async, which receives the base class's
        ''' InvokeCompletedEventArgs as an Object.
        ''' </summary>
        Private Sub On_ZG_GCP_OperationCompleted(ByVal arg As Object)
            ' Nothing is raised, and the reply is lost, when _ZG_GCP_Completed has no subscribers.
            If (Not (Me._ZG_GCP_CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args get the results array with the Integer at index 0 and the decoded
                ' ZCP bytes at index 1.
                RaiseEvent _ZG_GCP_Completed(Me, New _ZG_GCP_CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.payments.example/SelfPay", RequestNamespace:="https://secure.payments.example/", ResponseNamespace:="https://secure.payments.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SelfPay(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByRef TransactionID As String, ByVal TransSum As Double, ByVal CustomerEmail As String, ByVal CustomerName As String, ByVal MerchantMsg As String, ByVal TransactionRef As String, ByVal TransactionCurrency As Integer, ByVal TransactionTashlumim As Integer, ByVal CreditType As Integer, ByVal PaymentDaysLimit As Integer, ByRef ErrorDescription As String, ByVal ReturnURL As String, ByVal OpCode As Integer) As Integer
            ' TransactionID and ErrorDescription are ByRef, yet their current values are still
            ' sent in the request, at array positions 2 and 12. TransSum is sent as a Double, so
            ' the amount travels as a binary floating-point value rather than a decimal.
            Dim results() As Object = Me.Invoke("SelfPay", New Object() {TerminalNum, TerminalPassword, TransactionID, TransSum, CustomerEmail, CustomerName, MerchantMsg, TransactionRef, TransactionCurrency, TransactionTashlumim, CreditType, PaymentDaysLimit, ErrorDescription, ReturnURL, OpCode})
            ' Reply indices follow the order in which ByRef parameters appear, not their position
            ' in the signature. TransactionID is the first ByRef, so it is at index 1 even though
            ' it is the third parameter.
            TransactionID = CType(results(1),String)
            ' ErrorDescription is the second ByRef parameter, so its new value is at index 2.
            ErrorDescription = CType(results(2),String)
            ' Both ByRef variables have already been updated by the time the Integer is returned.
            ' If Invoke throws, neither is updated.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SelfPayAsync(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal TransactionID As String, ByVal TransSum As Double, ByVal CustomerEmail As String, ByVal CustomerName As String, ByVal MerchantMsg As String, ByVal TransactionRef As String, ByVal TransactionCurrency As Integer, ByVal TransactionTashlumim As Integer, ByVal CreditType As Integer, ByVal PaymentDaysLimit As Integer, ByVal ErrorDescription As String, ByVal ReturnURL As String, ByVal OpCode As Integer)
            ' Forwards all fifteen arguments and adds Nothing as the user state.
            Me.SelfPayAsync(TerminalNum, TerminalPassword, TransactionID, TransSum, CustomerEmail, CustomerName, MerchantMsg, TransactionRef, TransactionCurrency, TransactionTashlumim, CreditType, PaymentDaysLimit, ErrorDescription, ReturnURL, OpCode, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SelfPayAsync(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal TransactionID As String, ByVal TransSum As Double, ByVal CustomerEmail As String, ByVal CustomerName As String, ByVal MerchantMsg As String, ByVal TransactionRef As String, ByVal TransactionCurrency As Integer, ByVal TransactionTashlumim As Integer, ByVal CreditType As Integer, ByVal PaymentDaysLimit As Integer, ByVal ErrorDescription As String, ByVal ReturnURL As String, ByVal OpCode As Integer, ByVal userState As Object)
            ' SelfPayOperationCompleted is filled once per instance on the first asynchronous call
            ' and then reused.
            If (Me.SelfPayOperationCompleted Is Nothing) Then
                Me.SelfPayOperationCompleted = AddressOf Me.OnSelfPayOperationCompleted
            End If
            ' In this form TransactionID and ErrorDescription are plain inputs. The values the
            ' service returns for them come back in the SelfPayCompleted results at indices 1 and
            ' 2.
            Me.InvokeAsync("SelfPay", New Object() {TerminalNum, TerminalPassword, TransactionID, TransSum, CustomerEmail, CustomerName, MerchantMsg, TransactionRef, TransactionCurrency, TransactionTashlumim, CreditType, PaymentDaysLimit, ErrorDescription, ReturnURL, OpCode}, Me.SelfPayOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when an asynchronous SelfPay call ends, and converts the base class outcome into
        ''' SelfPayCompletedEventArgs.
        ''' </summary>
        Private Sub OnSelfPayOperationCompleted(ByVal arg As Object)
            ' SelfPayCompletedEvent is the VB backing field of SelfPayCompleted. Without a
            ' handler, the new TransactionID, the error text and any exception are discarded.
            If (Not (Me.SelfPayCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers run on the context captured by InvokeAsync and receive the raw results
                ' array, with the Integer at index 0.
                RaiseEvent SelfPayCompleted(Me, New SelfPayCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.payments.example/OBMENO_EMV_GetCardNameByPAN", RequestNamespace:="https://secure.payments.example/", ResponseNamespace:="https://secure.payments.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_EMV_GetCardNameByPAN(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal PAN As String, ByRef CardName As String) As Integer
            ' CardName is ByRef and is sent with its current value as the fourth element, then
            ' replaced from the reply.
            Dim results() As Object = Me.Invoke("OBMENO_EMV_GetCardNameByPAN", New Object() {TerminalNum, TerminalPassword, PAN, CardName})
            ' CardName is the only ByRef parameter, so its reply value is at index 1.
            CardName = CType(results(1),String)
            ' The Integer result comes from index 0 and is returned without interpretation.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OBMENO_EMV_GetCardNameByPANAsync(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal PAN As String, ByVal CardName As String)
            ' Short overload that passes Nothing as the user state.
            Me.OBMENO_EMV_GetCardNameByPANAsync(TerminalNum, TerminalPassword, PAN, CardName, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OBMENO_EMV_GetCardNameByPANAsync(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal PAN As String, ByVal CardName As String, ByVal userState As Object)
            ' Lazy creation of the completion delegate, shared by every
            ' OBMENO_EMV_GetCardNameByPAN asynchronous call on this instance.
            If (Me.OBMENO_EMV_GetCardNameByPANOperationCompleted Is Nothing) Then
                Me.OBMENO_EMV_GetCardNameByPANOperationCompleted = AddressOf Me.OnOBMENO_EMV_GetCardNameByPANOperationCompleted
            End If
            ' The returned CardName reaches callers only through the Completed event, because this
            ' overload takes it ByVal.
            Me.InvokeAsync("OBMENO_EMV_GetCardNameByPAN", New Object() {TerminalNum, TerminalPassword, PAN, CardName}, Me.OBMENO_EMV_GetCardNameByPANOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback registered by OBMENO_EMV_GetCardNameByPANAsync.
        ''' </summary>
        Private Sub OnOBMENO_EMV_GetCardNameByPANOperationCompleted(ByVal arg As Object)
            ' If no handler is attached, the result is not delivered anywhere.
            If (Not (Me.OBMENO_EMV_GetCardNameByPANCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results are passed with the Integer at index 0 and the returned CardName at
                ' index 1.
                RaiseEvent OBMENO_EMV_GetCardNameByPANCompleted(Me, New OBMENO_EMV_GetCardNameByPANCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.payments.example/OBMENO_BinLookup", RequestNamespace:="https://secure.payments.example/", ResponseNamespace:="https://secure.payments.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_BinLookup(ByVal TerminalNUM As String, ByVal Password As String, ByRef BinData As String) As Integer
            ' BinData serves as both input and output: its current value goes out as the third
            ' request element, and the reply's value replaces it.
            Dim results() As Object = Me.Invoke("OBMENO_BinLookup", New Object() {TerminalNUM, Password, BinData})
            ' BinData is the only ByRef parameter, so it maps to index 1 of the reply.
            BinData = CType(results(1),String)
            ' Returns the Integer at index 0 after BinData has been updated.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OBMENO_BinLookupAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal BinData As String)
            ' Delegates with Nothing as the user state.
            Me.OBMENO_BinLookupAsync(TerminalNUM, Password, BinData, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OBMENO_BinLookupAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal BinData As String, ByVal userState As Object)
            ' The delegate for OBMENO_BinLookup completions is built on first use and then kept.
            If (Me.OBMENO_BinLookupOperationCompleted Is Nothing) Then
                Me.OBMENO_BinLookupOperationCompleted = AddressOf Me.OnOBMENO_BinLookupOperationCompleted
            End If
            ' BinData is sent by value, and the value the service returns surfaces in the
            ' Completed event's results at index 1.
            Me.InvokeAsync("OBMENO_BinLookup", New Object() {TerminalNUM, Password, BinData}, Me.OBMENO_BinLookupOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called once per finished asynchronous OBMENO_BinLookup call.
        ''' </summary>
        Private Sub OnOBMENO_BinLookupOperationCompleted(ByVal arg As Object)
            ' Without a subscriber to OBMENO_BinLookupCompleted, the reply and any error are
            ' dropped.
            If (Not (Me.OBMENO_BinLookupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the results, error, cancellation flag and user state in
                ' OBMENO_BinLookupCompletedEventArgs.
                RaiseEvent OBMENO_BinLookupCompleted(Me, New OBMENO_BinLookupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.payments.example/OBMENO_EMV_RetakeTrans_XML_Notes", RequestNamespace:="https://secure.payments.example/", ResponseNamespace:="https://secure.payments.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_EMV_RetakeTrans_XML_Notes(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal TransID As String, ByRef ansXML As String, ByRef mNote As String, ByRef cNote As String) As Integer
            ' ansXML, mNote and cNote are ByRef, and all three are sent with their current values
            ' after TransID.
            Dim results() As Object = Me.Invoke("OBMENO_EMV_RetakeTrans_XML_Notes", New Object() {TerminalNum, TerminalPassword, TransID, ansXML, mNote, cNote})
            ' With three ByRef parameters the reply carries four entries. ansXML, the first ByRef,
            ' is at index 1.
            ansXML = CType(results(1),String)
            ' mNote is the second ByRef parameter, at index 2.
            mNote = CType(results(2),String)
            ' cNote is the third ByRef parameter, at index 3. If another ByRef parameter were
            ' inserted before it, these indices would shift.
            cNote = CType(results(3),String)
            ' Returned only after all three out values have been copied back.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OBMENO_EMV_RetakeTrans_XML_NotesAsync(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal TransID As String, ByVal ansXML As String, ByVal mNote As String, ByVal cNote As String)
            ' Passes Nothing as the user state to the full overload.
            Me.OBMENO_EMV_RetakeTrans_XML_NotesAsync(TerminalNum, TerminalPassword, TransID, ansXML, mNote, cNote, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OBMENO_EMV_RetakeTrans_XML_NotesAsync(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal TransID As String, ByVal ansXML As String, ByVal mNote As String, ByVal cNote As String, ByVal userState As Object)
            ' Creates the completion delegate once per instance, on the first asynchronous call.
            If (Me.OBMENO_EMV_RetakeTrans_XML_NotesOperationCompleted Is Nothing) Then
                Me.OBMENO_EMV_RetakeTrans_XML_NotesOperationCompleted = AddressOf Me.OnOBMENO_EMV_RetakeTrans_XML_NotesOperationCompleted
            End If
            ' All three string values are sent as plain inputs. Their returned versions appear at
            ' indices 1 to 3 of the Completed event's results.
            Me.InvokeAsync("OBMENO_EMV_RetakeTrans_XML_Notes", New Object() {TerminalNum, TerminalPassword, TransID, ansXML, mNote, cNote}, Me.OBMENO_EMV_RetakeTrans_XML_NotesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for OBMENO_EMV_RetakeTrans_XML_NotesAsync.
        ''' </summary>
        Private Sub OnOBMENO_EMV_RetakeTrans_XML_NotesOperationCompleted(ByVal arg As Object)
            ' Skips raising the event, and so loses the reply, when no handler is attached.
            If (Not (Me.OBMENO_EMV_RetakeTrans_XML_NotesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args receive a results array with the Integer at index 0 and ansXML,
                ' mNote and cNote at indices 1 to 3.
                RaiseEvent OBMENO_EMV_RetakeTrans_XML_NotesCompleted(Me, New OBMENO_EMV_RetakeTrans_XML_NotesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.payments.example/OBMENO_EMV_GetAsmachta", RequestNamespace:="https://secure.payments.example/", ResponseNamespace:="https://secure.payments.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_EMV_GetAsmachta(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByRef DataExchange As String) As Integer
            ' DataExchange is ByRef and is sent with its current value as the third request
            ' element.
            Dim results() As Object = Me.Invoke("OBMENO_EMV_GetAsmachta", New Object() {TerminalNum, TerminalPassword, DataExchange})
            ' DataExchange is the only ByRef parameter, so its returned value is read from index
            ' 1.
            DataExchange = CType(results(1),String)
            ' Returns the Integer at index 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OBMENO_EMV_GetAsmachtaAsync(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal DataExchange As String)
            ' Delegates with Nothing as the user state.
            Me.OBMENO_EMV_GetAsmachtaAsync(TerminalNum, TerminalPassword, DataExchange, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OBMENO_EMV_GetAsmachtaAsync(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal DataExchange As String, ByVal userState As Object)
            ' The OBMENO_EMV_GetAsmachta completion delegate is allocated on the first
            ' asynchronous call and then reused.
            If (Me.OBMENO_EMV_GetAsmachtaOperationCompleted Is Nothing) Then
                Me.OBMENO_EMV_GetAsmachtaOperationCompleted = AddressOf Me.OnOBMENO_EMV_GetAsmachtaOperationCompleted
            End If
            ' The returned DataExchange reaches the caller only through the Completed event's
            ' results, at index 1.
            Me.InvokeAsync("OBMENO_EMV_GetAsmachta", New Object() {TerminalNum, TerminalPassword, DataExchange}, Me.OBMENO_EMV_GetAsmachtaOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when an asynchronous OBMENO_EMV_GetAsmachta call finishes.
        ''' </summary>
        Private Sub OnOBMENO_EMV_GetAsmachtaOperationCompleted(ByVal arg As Object)
            ' If no handler is attached, nothing is raised and the reply is dropped.
            If (Not (Me.OBMENO_EMV_GetAsmachtaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the raw results together with the error, cancellation flag and user
                ' state.
                RaiseEvent OBMENO_EMV_GetAsmachtaCompleted(Me, New OBMENO_EMV_GetAsmachtaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.payments.example/OBMENO_AshEMV_UpdateTran4LocalTransaction", RequestNamespace:="https://secure.payments.example/", ResponseNamespace:="https://secure.payments.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_AshEMV_UpdateTran4LocalTransaction(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransID As String, ByVal MerchantNote As String, ByVal ClientNote As String, ByVal xmlIntOT As String) As Integer
            ' Every parameter is ByVal, so the six values are only sent; nothing is copied back to
            ' the caller.
            Dim results() As Object = Me.Invoke("OBMENO_AshEMV_UpdateTran4LocalTransaction", New Object() {TerminalNUM, Password, TransID, MerchantNote, ClientNote, xmlIntOT})
            ' With no ByRef parameters, the reply array holds just the Integer at index 0.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_UpdateTran4LocalTransactionAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransID As String, ByVal MerchantNote As String, ByVal ClientNote As String, ByVal xmlIntOT As String)
            ' Passes Nothing as the user state to the full overload.
            Me.OBMENO_AshEMV_UpdateTran4LocalTransactionAsync(TerminalNUM, Password, TransID, MerchantNote, ClientNote, xmlIntOT, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_UpdateTran4LocalTransactionAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransID As String, ByVal MerchantNote As String, ByVal ClientNote As String, ByVal xmlIntOT As String, ByVal userState As Object)
            ' Creates the completion delegate on first use and stores it for later calls.
            If (Me.OBMENO_AshEMV_UpdateTran4LocalTransactionOperationCompleted Is Nothing) Then
                Me.OBMENO_AshEMV_UpdateTran4LocalTransactionOperationCompleted = AddressOf Me.OnOBMENO_AshEMV_UpdateTran4LocalTransactionOperationCompleted
            End If
            ' Starts the call and returns at once. The Integer result arrives through the
            ' Completed event.
            Me.InvokeAsync("OBMENO_AshEMV_UpdateTran4LocalTransaction", New Object() {TerminalNUM, Password, TransID, MerchantNote, ClientNote, xmlIntOT}, Me.OBMENO_AshEMV_UpdateTran4LocalTransactionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for OBMENO_AshEMV_UpdateTran4LocalTransactionAsync.
        ''' </summary>
        Private Sub OnOBMENO_AshEMV_UpdateTran4LocalTransactionOperationCompleted(ByVal arg As Object)
            ' The result is discarded when no handler is attached to the Completed event.
            If (Not (Me.OBMENO_AshEMV_UpdateTran4LocalTransactionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The results array passed to the event args contains only the Integer at index 0.
                RaiseEvent OBMENO_AshEMV_UpdateTran4LocalTransactionCompleted(Me, New OBMENO_AshEMV_UpdateTran4LocalTransactionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.payments.example/OBMENO_AshEMV_Cancel_Transaction", RequestNamespace:="https://secure.payments.example/", ResponseNamespace:="https://secure.payments.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_AshEMV_Cancel_Transaction(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal UID As String, ByVal CreditTerms As Integer, ByVal TransType As Integer, ByVal TransSum As Double, ByVal Payments As Integer, ByVal Payment1 As Double, ByVal PaymentN As Double, ByVal Currency As String, ByRef ErrorDesc As String) As Integer
            ' TransSum, Payment1 and PaymentN are Doubles and Currency is a string. ErrorDesc, the
            ' last parameter and the only ByRef, is sent with its current value as the twelfth
            ' element.
            Dim results() As Object = Me.Invoke("OBMENO_AshEMV_Cancel_Transaction", New Object() {TerminalNUM, Password, TransactionID, UID, CreditTerms, TransType, TransSum, Payments, Payment1, PaymentN, Currency, ErrorDesc})
            ' ErrorDesc is the only ByRef parameter, so its new text comes from index 1.
            ErrorDesc = CType(results(1),String)
            ' The Integer at index 0 is returned after ErrorDesc has been updated.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_Cancel_TransactionAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal UID As String, ByVal CreditTerms As Integer, ByVal TransType As Integer, ByVal TransSum As Double, ByVal Payments As Integer, ByVal Payment1 As Double, ByVal PaymentN As Double, ByVal Currency As String, ByVal ErrorDesc As String)
            ' Forwards all twelve arguments and adds Nothing as the user state.
            Me.OBMENO_AshEMV_Cancel_TransactionAsync(TerminalNUM, Password, TransactionID, UID, CreditTerms, TransType, TransSum, Payments, Payment1, PaymentN, Currency, ErrorDesc, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_Cancel_TransactionAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal UID As String, ByVal CreditTerms As Integer, ByVal TransType As Integer, ByVal TransSum As Double, ByVal Payments As Integer, ByVal Payment1 As Double, ByVal PaymentN As Double, ByVal Currency As String, ByVal ErrorDesc As String, ByVal userState As Object)
            ' Lazily creates the completion delegate for OBMENO_AshEMV_Cancel_Transaction and
            ' keeps it for later calls.
            If (Me.OBMENO_AshEMV_Cancel_TransactionOperationCompleted Is Nothing) Then
                Me.OBMENO_AshEMV_Cancel_TransactionOperationCompleted = AddressOf Me.OnOBMENO_AshEMV_Cancel_TransactionOperationCompleted
            End If
            ' ErrorDesc is sent by value here, and the text the service returns appears at index 1
            ' of the Completed event's results.
            Me.InvokeAsync("OBMENO_AshEMV_Cancel_Transaction", New Object() {TerminalNUM, Password, TransactionID, UID, CreditTerms, TransType, TransSum, Payments, Payment1, PaymentN, Currency, ErrorDesc}, Me.OBMENO_AshEMV_Cancel_TransactionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called when an asynchronous OBMENO_AshEMV_Cancel_Transaction call completes, fails or is
        ''' cancelled.
        ''' </summary>
        Private Sub OnOBMENO_AshEMV_Cancel_TransactionOperationCompleted(ByVal arg As Object)
            ' Without a subscriber, the returned ErrorDesc and any exception are lost.
            If (Not (Me.OBMENO_AshEMV_Cancel_TransactionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the results to the typed args, with the Integer at index 0 and ErrorDesc
                ' at index 1.
                RaiseEvent OBMENO_AshEMV_Cancel_TransactionCompleted(Me, New OBMENO_AshEMV_Cancel_TransactionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.payments.example/OBMENO_AshEMV_ReleaseJ5", RequestNamespace:="https://secure.payments.example/", ResponseNamespace:="https://secure.payments.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_AshEMV_ReleaseJ5(ByVal TerminalNUM As String, ByVal Password As String, ByRef TransactionID As String, ByVal OriginalUID As String, ByVal PAN As String, ByVal Expiry As String, ByVal TransSum As Double, ByVal ID As String, ByVal ApprovalCode As String, ByVal EntryMode As String, ByVal CreditTerms As Integer, ByVal TransType As String, ByRef AshStatus As String, ByRef AshStatusDesc As String, ByRef IntOTxml As String, ByRef ErrorDesc As String) As Integer
            ' Five ByRef parameters are sent with their current values among the sixteen request
            ' elements: TransactionID, AshStatus, AshStatusDesc, IntOTxml and ErrorDesc.
            Dim results() As Object = Me.Invoke("OBMENO_AshEMV_ReleaseJ5", New Object() {TerminalNUM, Password, TransactionID, OriginalUID, PAN, Expiry, TransSum, ID, ApprovalCode, EntryMode, CreditTerms, TransType, AshStatus, AshStatusDesc, IntOTxml, ErrorDesc})
            ' TransactionID is the third parameter but the first ByRef one, so it is read from
            ' index 1.
            TransactionID = CType(results(1),String)
            ' AshStatus is the thirteenth parameter and the second ByRef one, so it is at index 2.
            AshStatus = CType(results(2),String)
            ' AshStatusDesc is the third ByRef parameter, at index 3.
            AshStatusDesc = CType(results(3),String)
            ' IntOTxml is the fourth ByRef parameter, at index 4.
            IntOTxml = CType(results(4),String)
            ' ErrorDesc is the fifth and last ByRef parameter, so the reply holds six entries,
            ' indices 0 to 5.
            ErrorDesc = CType(results(5),String)
            ' All five out values are copied back before the Integer from index 0 is returned. A
            ' fault thrown by Invoke leaves all five unchanged.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_ReleaseJ5Async(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal OriginalUID As String, ByVal PAN As String, ByVal Expiry As String, ByVal TransSum As Double, ByVal ID As String, ByVal ApprovalCode As String, ByVal EntryMode As String, ByVal CreditTerms As Integer, ByVal TransType As String, ByVal AshStatus As String, ByVal AshStatusDesc As String, ByVal IntOTxml As String, ByVal ErrorDesc As String)
            ' Forwards the sixteen arguments and adds Nothing as the user state.
            Me.OBMENO_AshEMV_ReleaseJ5Async(TerminalNUM, Password, TransactionID, OriginalUID, PAN, Expiry, TransSum, ID, ApprovalCode, EntryMode, CreditTerms, TransType, AshStatus, AshStatusDesc, IntOTxml, ErrorDesc, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_ReleaseJ5Async(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal OriginalUID As String, ByVal PAN As String, ByVal Expiry As String, ByVal TransSum As Double, ByVal ID As String, ByVal ApprovalCode As String, ByVal EntryMode As String, ByVal CreditTerms As Integer, ByVal TransType As String, ByVal AshStatus As String, ByVal AshStatusDesc As String, ByVal IntOTxml As String, ByVal ErrorDesc As String, ByVal userState As Object)
            ' Creates the completion delegate on the first asynchronous OBMENO_AshEMV_ReleaseJ5
            ' call and reuses it afterward.
            If (Me.OBMENO_AshEMV_ReleaseJ5OperationCompleted Is Nothing) Then
                Me.OBMENO_AshEMV_ReleaseJ5OperationCompleted = AddressOf Me.OnOBMENO_AshEMV_ReleaseJ5OperationCompleted
            End If
            ' The five former ByRef values are sent as plain inputs, and their returned versions
            ' appear at indices 1 to 5 of the results delivered to the completion delegate.
            Me.InvokeAsync("OBMENO_AshEMV_ReleaseJ5", New Object() {TerminalNUM, Password, TransactionID, OriginalUID, PAN, Expiry, TransSum, ID, ApprovalCode, EntryMode, CreditTerms, TransType, AshStatus, AshStatusDesc, IntOTxml, ErrorDesc}, Me.OBMENO_AshEMV_ReleaseJ5OperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
