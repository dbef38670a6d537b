' Calls a SOAP web service through the SoapHttpClientProtocol base class, giving each remote
' operation a blocking function, two asynchronous overloads and a private completion callback. A
' blocking call packs its arguments into an object array in parameter order and hands it to
' Invoke. It then reads the reply array, where element 0 is the operation's return value and any
' later elements are the ByRef values in declaration order. An asynchronous call creates one
' completion delegate per operation on first use, caches it on the instance and starts InvokeAsync
' with it, returning at once. When the reply, fault or cancellation arrives, the callback wraps
' the outcome in a typed event-args object and raises the matching Completed event, which must
' have a handler by then or the outcome is discarded.
Option Strict Off
Option Explicit On


Namespace wsOBMENO
    
    Partial Public Class OBMENO_WebService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback for the TransmitGetDUMP operation. The base class passes its outcome
        ''' boxed as Object: an InvokeCompletedEventArgs carrying the reply array, any exception,
        ''' the cancelled flag and the caller's userState.
        ''' </summary>
        Private Sub OnOBMENO_TransmitGetDUMPOperationCompleted(ByVal arg As Object)
            ' OBMENO_TransmitGetDUMPCompletedEvent is the hidden delegate field Visual Basic
            ' creates for the event. Nothing means no handler is attached at completion time, so
            ' no event args are built and the outcome, including any error, is dropped without
            ' notice.
            If (Not (Me.OBMENO_TransmitGetDUMPCompletedEvent) Is Nothing) Then
                ' The base class reports results as InvokeCompletedEventArgs; if any other object
                ' type reached this callback, this CType would throw InvalidCastException.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied unchanged into the
                ' operation-specific args type, so handlers should check Error and Cancelled
                ' before reading reply values.
                RaiseEvent OBMENO_TransmitGetDUMPCompleted(Me, New OBMENO_TransmitGetDUMPCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Document/literal, wrapped binding. The first argument is the SOAPAction header sent with
        ''' the request, and the two namespaces qualify the request and response wrapper elements.
        ''' All three must match the service description, or the request will not match the
        ''' operation the service expects and the reply will not deserialize.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.gateway.example/OBMENO_Transmit", RequestNamespace:="https://secure.gateway.example/", ResponseNamespace:="https://secure.gateway.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_Transmit(ByVal TerminalNum As String, ByVal Password As String, ByVal TransID As String) As Integer
            ' Invoke finds this method by the name given and maps the array entries positionally
            ' onto its parameters. It then blocks until the reply arrives. In wrapped style each
            ' parameter name becomes its XML element name, so renaming TerminalNum, Password or
            ' TransID changes the request that is sent. A SOAP fault surfaces here as
            ' SoapException and a transport failure as WebException, with no retry.
            Dim results() As Object = Me.Invoke("OBMENO_Transmit", New Object() {TerminalNum, Password, TransID})
            ' No parameter is ByRef, so the reply array holds only the return value. Under Visual
            ' Basic conversion rules, a Nothing element would become 0 here.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, so a Completed handler cannot tell calls started through
        ''' this overload apart from one another.
        ''' </summary>
        Public Overloads Sub OBMENO_TransmitAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransID As String)
            Me.OBMENO_TransmitAsync(TerminalNum, Password, TransID, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState travels with the call to OBMENO_TransmitCompleted, and it is also the key the
        ''' base class's CancelAsync uses to cancel this particular call.
        ''' </summary>
        Public Overloads Sub OBMENO_TransmitAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransID As String, ByVal userState As Object)
            ' The delegate is built on the first asynchronous Transmit only and kept on the
            ' instance, so every later call reuses the same object.
            If (Me.OBMENO_TransmitOperationCompleted Is Nothing) Then
                Me.OBMENO_TransmitOperationCompleted = AddressOf Me.OnOBMENO_TransmitOperationCompleted
            End If
            ' The method name must match the attributed synchronous method, because the proxy
            ' finds that method's SOAP settings by this name. The call returns at once; the result
            ' and any error arrive only through OBMENO_TransmitCompleted.
            Me.InvokeAsync("OBMENO_Transmit", New Object() {TerminalNum, Password, TransID}, Me.OBMENO_TransmitOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once per asynchronous Transmit, whether it succeeded, failed or was cancelled. The
        ''' base class posts it through the synchronization context captured when InvokeAsync was
        ''' called, so in a UI application it runs on the thread that started the call.
        ''' </summary>
        Private Sub OnOBMENO_TransmitOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_TransmitCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Element 0 of the reply array inside these args is the integer Transmit reply,
                ' the same value the blocking OBMENO_Transmit returns.
                RaiseEvent OBMENO_TransmitCompleted(Me, New OBMENO_TransmitCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same binding settings as the other operations; only the SOAPAction and the operation
        ''' name differ, and they select Ping on the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.gateway.example/OBMENO_Ping", RequestNamespace:="https://secure.gateway.example/", ResponseNamespace:="https://secure.gateway.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_Ping(ByVal TerminalNum As String, ByVal Password As String) As Integer
            ' Sends only the terminal number and password. The reply carries no ByRef values, so
            ' results has a single element.
            Dim results() As Object = Me.Invoke("OBMENO_Ping", New Object() {TerminalNum, Password})
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards to the overload below with Nothing as userState.
        ''' </summary>
        Public Overloads Sub OBMENO_PingAsync(ByVal TerminalNum As String, ByVal Password As String)
            Me.OBMENO_PingAsync(TerminalNum, Password, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is passed through to OBMENO_PingCompleted unchanged, so a handler can tell apart
        ''' several pings started from the same instance.
        ''' </summary>
        Public Overloads Sub OBMENO_PingAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal userState As Object)
            ' One-time creation of the Ping completion delegate, which all later Ping calls on
            ' this instance share.
            If (Me.OBMENO_PingOperationCompleted Is Nothing) Then
                Me.OBMENO_PingOperationCompleted = AddressOf Me.OnOBMENO_PingOperationCompleted
            End If
            ' The array order must follow OBMENO_Ping's parameter list, because the base class
            ' maps array positions onto that method's parameters.
            Me.InvokeAsync("OBMENO_Ping", New Object() {TerminalNum, Password}, Me.OBMENO_PingOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for asynchronous Ping. It does nothing unless OBMENO_PingCompleted
        ''' has a handler at the moment the call finishes.
        ''' </summary>
        Private Sub OnOBMENO_PingOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_PingCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler receives the Ping integer reply in element 0 of the results array,
                ' plus the userState that was passed when the call started.
                RaiseEvent OBMENO_PingCompleted(Me, New OBMENO_PingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.gateway.example/OBMENO_GetTransactionID", RequestNamespace:="https://secure.gateway.example/", ResponseNamespace:="https://secure.gateway.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_GetTransactionID(ByVal TerminalNum As String, ByVal Password As String, ByRef TransactionID As String) As Integer
            ' TransactionID is ByRef, so its current value is also sent in the request and is then
            ' replaced by the service's reply.
            Dim results() As Object = Me.Invoke("OBMENO_GetTransactionID", New Object() {TerminalNum, Password, TransactionID})
            ' Index 1 holds the first ByRef parameter in declaration order. For example, a reply
            ' array {r, "T1"} leaves TransactionID as "T1" and returns r.
            TransactionID = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' TransactionID is ByVal in both asynchronous overloads. The value is sent, but the
        ''' caller's variable is never updated; the returned ID arrives only in the Completed
        ''' event's reply array.
        ''' </summary>
        Public Overloads Sub OBMENO_GetTransactionIDAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String)
            Me.OBMENO_GetTransactionIDAsync(TerminalNum, Password, TransactionID, Nothing)
        End Sub
        
        Public Overloads Sub OBMENO_GetTransactionIDAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal userState As Object)
            If (Me.OBMENO_GetTransactionIDOperationCompleted Is Nothing) Then
                Me.OBMENO_GetTransactionIDOperationCompleted = AddressOf Me.OnOBMENO_GetTransactionIDOperationCompleted
            End If
            ' The cached delegate is created just above on first use, so it is never Nothing when
            ' passed here.
            Me.InvokeAsync("OBMENO_GetTransactionID", New Object() {TerminalNum, Password, TransactionID}, Me.OBMENO_GetTransactionIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnOBMENO_GetTransactionIDOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_GetTransactionIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Inside these args, element 1 of the reply array carries the returned transaction
                ' ID and element 0 the integer return value, the same layout the blocking call
                ' reads.
                RaiseEvent OBMENO_GetTransactionIDCompleted(Me, New OBMENO_GetTransactionIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.gateway.example/OBMENO_GetErrorDescription", RequestNamespace:="https://secure.gateway.example/", ResponseNamespace:="https://secure.gateway.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_GetErrorDescription(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal ErrorCode As String, ByRef ErrorDesc As String) As Integer
            ' ErrorDesc is the only ByRef parameter and is sent along with the lookup inputs.
            ' ErrorCode is sent as a string, not a number.
            Dim results() As Object = Me.Invoke("OBMENO_GetErrorDescription", New Object() {TerminalNum, Password, TransactionID, ErrorCode, ErrorDesc})
            ' Index 1, because index 0 of the reply array is always the integer return value.
            ErrorDesc = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' ErrorDesc is ByVal in this overload and the next, so the description comes back only
        ''' through OBMENO_GetErrorDescriptionCompleted.
        ''' </summary>
        Public Overloads Sub OBMENO_GetErrorDescriptionAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal ErrorCode As String, ByVal ErrorDesc As String)
            Me.OBMENO_GetErrorDescriptionAsync(TerminalNum, Password, TransactionID, ErrorCode, ErrorDesc, Nothing)
        End Sub
        
        Public Overloads Sub OBMENO_GetErrorDescriptionAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal ErrorCode As String, ByVal ErrorDesc As String, ByVal userState As Object)
            If (Me.OBMENO_GetErrorDescriptionOperationCompleted Is Nothing) Then
                Me.OBMENO_GetErrorDescriptionOperationCompleted = AddressOf Me.OnOBMENO_GetErrorDescriptionOperationCompleted
            End If
            ' Five values go out in the same order as the blocking method's parameters, followed
            ' by the cached delegate and the caller's userState.
            Me.InvokeAsync("OBMENO_GetErrorDescription", New Object() {TerminalNum, Password, TransactionID, ErrorCode, ErrorDesc}, Me.OBMENO_GetErrorDescriptionOperationCompleted, userState)
        End Sub
        
        Private Sub OnOBMENO_GetErrorDescriptionOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_GetErrorDescriptionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers find the integer reply in element 0 and the error description in
                ' element 1 of the reply array.
                RaiseEvent OBMENO_GetErrorDescriptionCompleted(Me, New OBMENO_GetErrorDescriptionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.gateway.example/OBMENO_SendNotes", RequestNamespace:="https://secure.gateway.example/", ResponseNamespace:="https://secure.gateway.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_SendNotes(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal MerchantNote As String, ByVal ClientNote As String, ByVal ClientEmail As String) As Integer
            ' Six strings go out in declaration order. Only the integer comes back, so none of the
            ' arguments is changed by the call.
            Dim results() As Object = Me.Invoke("OBMENO_SendNotes", New Object() {TerminalNum, Password, TransactionID, MerchantNote, ClientNote, ClientEmail})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub OBMENO_SendNotesAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal MerchantNote As String, ByVal ClientNote As String, ByVal ClientEmail As String)
            Me.OBMENO_SendNotesAsync(TerminalNum, Password, TransactionID, MerchantNote, ClientNote, ClientEmail, Nothing)
        End Sub
        
        Public Overloads Sub OBMENO_SendNotesAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal MerchantNote As String, ByVal ClientNote As String, ByVal ClientEmail As String, ByVal userState As Object)
            ' Creates the SendNotes delegate only once per instance; later calls skip this branch.
            If (Me.OBMENO_SendNotesOperationCompleted Is Nothing) Then
                Me.OBMENO_SendNotesOperationCompleted = AddressOf Me.OnOBMENO_SendNotesOperationCompleted
            End If
            ' The six values must keep the blocking method's order, because the base class maps
            ' them by position onto that method's parameters.
            Me.InvokeAsync("OBMENO_SendNotes", New Object() {TerminalNum, Password, TransactionID, MerchantNote, ClientNote, ClientEmail}, Me.OBMENO_SendNotesOperationCompleted, userState)
        End Sub
        
        Private Sub OnOBMENO_SendNotesOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_SendNotesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised even when Error is set or the call was cancelled, so a handler that reads
                ' the reply must check those first.
                RaiseEvent OBMENO_SendNotesCompleted(Me, New OBMENO_SendNotesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.gateway.example/OBMENO_PutTransactionAcknowledge", RequestNamespace:="https://secure.gateway.example/", ResponseNamespace:="https://secure.gateway.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_PutTransactionAcknowledge(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String) As Integer
            ' Same shape as Transmit: three string inputs, an integer reply and nothing written
            ' back.
            Dim results() As Object = Me.Invoke("OBMENO_PutTransactionAcknowledge", New Object() {TerminalNum, Password, TransactionID})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub OBMENO_PutTransactionAcknowledgeAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String)
            Me.OBMENO_PutTransactionAcknowledgeAsync(TerminalNum, Password, TransactionID, Nothing)
        End Sub
        
        Public Overloads Sub OBMENO_PutTransactionAcknowledgeAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal userState As Object)
            ' Same lazy, once-per-instance delegate creation as every other operation here.
            If (Me.OBMENO_PutTransactionAcknowledgeOperationCompleted Is Nothing) Then
                Me.OBMENO_PutTransactionAcknowledgeOperationCompleted = AddressOf Me.OnOBMENO_PutTransactionAcknowledgeOperationCompleted
            End If
            Me.InvokeAsync("OBMENO_PutTransactionAcknowledge", New Object() {TerminalNum, Password, TransactionID}, Me.OBMENO_PutTransactionAcknowledgeOperationCompleted, userState)
        End Sub
        
        Private Sub OnOBMENO_PutTransactionAcknowledgeOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_PutTransactionAcknowledgeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Element 0 of the reply array carries the integer acknowledgement reply.
                RaiseEvent OBMENO_PutTransactionAcknowledgeCompleted(Me, New OBMENO_PutTransactionAcknowledgeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.gateway.example/OBMENO_GetTerminalInfo", RequestNamespace:="https://secure.gateway.example/", ResponseNamespace:="https://secure.gateway.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_GetTerminalInfo(ByVal TerminalNum As String, ByVal Password As String, ByRef Terminal_Name As String, ByRef Terminal_Email As String) As Integer
            ' Terminal_Name and Terminal_Email are both ByRef, so their incoming values are also
            ' sent. The reply array is {return value, name, email}, in that order.
            Dim results() As Object = Me.Invoke("OBMENO_GetTerminalInfo", New Object() {TerminalNum, Password, Terminal_Name, Terminal_Email})
            ' Index 1 is the first ByRef parameter, Terminal_Name.
            Terminal_Name = CType(results(1),String)
            ' Index 2 follows because Terminal_Email is declared after Terminal_Name; swapping the
            ' parameter order would swap which reply element each variable receives.
            Terminal_Email = CType(results(2),String)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Both output strings are ByVal here. The returned name and email are available only from
        ''' OBMENO_GetTerminalInfoCompleted.
        ''' </summary>
        Public Overloads Sub OBMENO_GetTerminalInfoAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal Terminal_Name As String, ByVal Terminal_Email As String)
            Me.OBMENO_GetTerminalInfoAsync(TerminalNum, Password, Terminal_Name, Terminal_Email, Nothing)
        End Sub
        
        Public Overloads Sub OBMENO_GetTerminalInfoAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal Terminal_Name As String, ByVal Terminal_Email As String, ByVal userState As Object)
            If (Me.OBMENO_GetTerminalInfoOperationCompleted Is Nothing) Then
                Me.OBMENO_GetTerminalInfoOperationCompleted = AddressOf Me.OnOBMENO_GetTerminalInfoOperationCompleted
            End If
            ' Both output strings are sent as plain inputs; the returned values sit in elements 1
            ' and 2 of the reply array in the Completed event.
            Me.InvokeAsync("OBMENO_GetTerminalInfo", New Object() {TerminalNum, Password, Terminal_Name, Terminal_Email}, Me.OBMENO_GetTerminalInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnOBMENO_GetTerminalInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_GetTerminalInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OBMENO_GetTerminalInfoCompleted(Me, New OBMENO_GetTerminalInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.gateway.example/OBMENO_GetMonthTransactions", RequestNamespace:="https://secure.gateway.example/", ResponseNamespace:="https://secure.gateway.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_GetMonthTransactions(ByVal TerminalNum As String, ByVal Password As String) As Long
            ' This is the only operation here that returns a Long. The reply element is
            ' deserialized as the declared Long return type, so CType just unboxes it.
            Dim results() As Object = Me.Invoke("OBMENO_GetMonthTransactions", New Object() {TerminalNum, Password})
            Return CType(results(0),Long)
        End Function
        
        Public Overloads Sub OBMENO_GetMonthTransactionsAsync(ByVal TerminalNum As String, ByVal Password As String)
            Me.OBMENO_GetMonthTransactionsAsync(TerminalNum, Password, Nothing)
        End Sub
        
        Public Overloads Sub OBMENO_GetMonthTransactionsAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal userState As Object)
            ' Cached once per instance, like the other operations' delegates.
            If (Me.OBMENO_GetMonthTransactionsOperationCompleted Is Nothing) Then
                Me.OBMENO_GetMonthTransactionsOperationCompleted = AddressOf Me.OnOBMENO_GetMonthTransactionsOperationCompleted
            End If
            Me.InvokeAsync("OBMENO_GetMonthTransactions", New Object() {TerminalNum, Password}, Me.OBMENO_GetMonthTransactionsOperationCompleted, userState)
        End Sub
        
        Private Sub OnOBMENO_GetMonthTransactionsOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_GetMonthTransactionsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler finds a Long in element 0 of the reply array, not the Integer that
                ' every other operation here returns.
                RaiseEvent OBMENO_GetMonthTransactionsCompleted(Me, New OBMENO_GetMonthTransactionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.gateway.example/OBMENO_GetTransactionNotes", RequestNamespace:="https://secure.gateway.example/", ResponseNamespace:="https://secure.gateway.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_GetTransactionNotes(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByRef MerchantNote As String, ByRef ClientNote As String) As Integer
            ' MerchantNote and ClientNote are both ByRef, so their incoming values are sent and
            ' then replaced. A Nothing reply element sets the caller's variable to Nothing.
            Dim results() As Object = Me.Invoke("OBMENO_GetTransactionNotes", New Object() {TerminalNum, Password, TransactionID, MerchantNote, ClientNote})
            ' Element 1 belongs to MerchantNote because it is the first ByRef parameter.
            MerchantNote = CType(results(1),String)
            ' Element 2 belongs to ClientNote, the second ByRef parameter in declaration order.
            ClientNote = CType(results(2),String)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Both note parameters are ByVal here, so the caller's variables keep their values; the
        ''' notes returned arrive only through OBMENO_GetTransactionNotesCompleted.
        ''' </summary>
        Public Overloads Sub OBMENO_GetTransactionNotesAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal MerchantNote As String, ByVal ClientNote As String)
            Me.OBMENO_GetTransactionNotesAsync(TerminalNum, Password, TransactionID, MerchantNote, ClientNote, Nothing)
        End Sub
        
        Public Overloads Sub OBMENO_GetTransactionNotesAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal MerchantNote As String, ByVal ClientNote As String, ByVal userState As Object)
            If (Me.OBMENO_GetTransactionNotesOperationCompleted Is Nothing) Then
                Me.OBMENO_GetTransactionNotesOperationCompleted = AddressOf Me.OnOBMENO_GetTransactionNotesOperationCompleted
            End If
            ' Five values in the blocking method's order; the returned notes come back in the
            ' reply array, not in these arguments.
            Me.InvokeAsync("OBMENO_GetTransactionNotes", New Object() {TerminalNum, Password, TransactionID, MerchantNote, ClientNote}, Me.OBMENO_GetTransactionNotesOperationCompleted, userState)
        End Sub
        
        Private Sub OnOBMENO_GetTransactionNotesOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_GetTransactionNotesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OBMENO_GetTransactionNotesCompleted(Me, New OBMENO_GetTransactionNotesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.gateway.example/OBMENO_TokenHandler", RequestNamespace:="https://secure.gateway.example/", ResponseNamespace:="https://secure.gateway.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_TokenHandler(ByVal TerminalNum As String, ByVal Password As String, ByVal OPcode As Integer, ByRef TokenSTR As String, ByVal PAN As String, ByVal AltPan As String) As Integer
            ' OPcode is this method's only Integer input. TokenSTR is ByRef, so it is both sent
            ' and then overwritten with results(1), while PAN and AltPan are sent and never
            ' written back.
            Dim results() As Object = Me.Invoke("OBMENO_TokenHandler", New Object() {TerminalNum, Password, OPcode, TokenSTR, PAN, AltPan})
            ' Index 1 is TokenSTR, the method's only ByRef parameter.
            TokenSTR = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' TokenSTR is ByVal in both asynchronous overloads, so the caller's variable is never
        ''' updated; the returned token is read from OBMENO_TokenHandlerCompleted.
        ''' </summary>
        Public Overloads Sub OBMENO_TokenHandlerAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal OPcode As Integer, ByVal TokenSTR As String, ByVal PAN As String, ByVal AltPan As String)
            Me.OBMENO_TokenHandlerAsync(TerminalNum, Password, OPcode, TokenSTR, PAN, AltPan, Nothing)
        End Sub
        
        Public Overloads Sub OBMENO_TokenHandlerAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal OPcode As Integer, ByVal TokenSTR As String, ByVal PAN As String, ByVal AltPan As String, ByVal userState As Object)
            If (Me.OBMENO_TokenHandlerOperationCompleted Is Nothing) Then
                Me.OBMENO_TokenHandlerOperationCompleted = AddressOf Me.OnOBMENO_TokenHandlerOperationCompleted
            End If
            ' OPcode goes into the array as a boxed Integer, in the same position as in the
            ' blocking method's parameter list.
            Me.InvokeAsync("OBMENO_TokenHandler", New Object() {TerminalNum, Password, OPcode, TokenSTR, PAN, AltPan}, Me.OBMENO_TokenHandlerOperationCompleted, userState)
        End Sub
        
        Private Sub OnOBMENO_TokenHandlerOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_TokenHandlerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Element 1 of the reply array holds the returned TokenSTR and element 0 the
                ' integer reply.
                RaiseEvent OBMENO_TokenHandlerCompleted(Me, New OBMENO_TokenHandlerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.gateway.example/OBMENO_Redirect_GetTransID", RequestNamespace:="https://secure.gateway.example/", ResponseNamespace:="https://secure.gateway.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_Redirect_GetTransID(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByRef TransSUM As Double, ByVal TransTASH As Integer, ByVal TransREF As String, ByVal TransCurrency As Integer, ByVal CreditType As Integer, ByVal CustomerEmail As String, ByVal ReturnURL As String, ByVal Header_1 As String, ByVal Header_2 As String, ByVal Footer_1 As String, ByVal Language As String, ByRef TransID As String) As Integer
            ' Fourteen values go out in declaration order. TransSUM and TransID are ByRef, so the
            ' reply array is {return value, TransSUM, TransID}.
            Dim results() As Object = Me.Invoke("OBMENO_Redirect_GetTransID", New Object() {TerminalNum, TerminalPassword, TransSUM, TransTASH, TransREF, TransCurrency, CreditType, CustomerEmail, ReturnURL, Header_1, Header_2, Footer_1, Language, TransID})
            ' Whatever Double the service returns replaces the caller's TransSUM, even if it
            ' differs from the amount that was sent.
            TransSUM = CType(results(1),Double)
            ' TransID takes index 2 because it is the second ByRef parameter, after TransSUM.
            TransID = CType(results(2),String)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Unlike the synchronous call, neither TransSUM nor TransID is written back. Both returned
        ''' values come only through OBMENO_Redirect_GetTransIDCompleted.
        ''' </summary>
        Public Overloads Sub OBMENO_Redirect_GetTransIDAsync(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal TransSUM As Double, ByVal TransTASH As Integer, ByVal TransREF As String, ByVal TransCurrency As Integer, ByVal CreditType As Integer, ByVal CustomerEmail As String, ByVal ReturnURL As String, ByVal Header_1 As String, ByVal Header_2 As String, ByVal Footer_1 As String, ByVal Language As String, ByVal TransID As String)
            Me.OBMENO_Redirect_GetTransIDAsync(TerminalNum, TerminalPassword, TransSUM, TransTASH, TransREF, TransCurrency, CreditType, CustomerEmail, ReturnURL, Header_1, Header_2, Footer_1, Language, TransID, Nothing)
        End Sub
        
        Public Overloads Sub OBMENO_Redirect_GetTransIDAsync(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal TransSUM As Double, ByVal TransTASH As Integer, ByVal TransREF As String, ByVal TransCurrency As Integer, ByVal CreditType As Integer, ByVal CustomerEmail As String, ByVal ReturnURL As String, ByVal Header_1 As String, ByVal Header_2 As String, ByVal Footer_1 As String, ByVal Language As String, ByVal TransID As String, ByVal userState As Object)
            ' The delegate is created only on the first asynchronous call and then reused for
            ' every later call on this instance.
            If (Me.OBMENO_Redirect_GetTransIDOperationCompleted Is Nothing) Then
                Me.OBMENO_Redirect_GetTransIDOperationCompleted = AddressOf Me.OnOBMENO_Redirect_GetTransIDOperationCompleted
            End If
            ' All fourteen values must keep the blocking method's order, so TransSUM stays third
            ' and TransID last before the delegate and userState.
            Me.InvokeAsync("OBMENO_Redirect_GetTransID", New Object() {TerminalNum, TerminalPassword, TransSUM, TransTASH, TransREF, TransCurrency, CreditType, CustomerEmail, ReturnURL, Header_1, Header_2, Footer_1, Language, TransID}, Me.OBMENO_Redirect_GetTransIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnOBMENO_Redirect_GetTransIDOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_Redirect_GetTransIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers read the integer reply from element 0, the returned amount from element
                ' 1 and the transaction ID from element 2.
                RaiseEvent OBMENO_Redirect_GetTransIDCompleted(Me, New OBMENO_Redirect_GetTransIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.gateway.example/OBMENO_Redirect_GetTransResult", RequestNamespace:="https://secure.gateway.example/", ResponseNamespace:="https://secure.gateway.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_Redirect_GetTransResult(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal TransID As String, ByRef TransResult As String) As Integer
            ' Here the element is named TerminalPassword rather than Password, which matters in
            ' wrapped style because parameter names become element names. TransResult is ByRef and
            ' comes back in results(1).
            Dim results() As Object = Me.Invoke("OBMENO_Redirect_GetTransResult", New Object() {TerminalNum, TerminalPassword, TransID, TransResult})
            ' Index 1 is TransResult, the only ByRef parameter; its incoming value was also sent
            ' in the request.
            TransResult = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' TransResult is ByVal in both asynchronous overloads, so the result string arrives only
        ''' through OBMENO_Redirect_GetTransResultCompleted.
        ''' </summary>
        Public Overloads Sub OBMENO_Redirect_GetTransResultAsync(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal TransID As String, ByVal TransResult As String)
            Me.OBMENO_Redirect_GetTransResultAsync(TerminalNum, TerminalPassword, TransID, TransResult, Nothing)
        End Sub
        
        Public Overloads Sub OBMENO_Redirect_GetTransResultAsync(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal TransID As String, ByVal TransResult As String, ByVal userState As Object)
            If (Me.OBMENO_Redirect_GetTransResultOperationCompleted Is Nothing) Then
                Me.OBMENO_Redirect_GetTransResultOperationCompleted = AddressOf Me.OnOBMENO_Redirect_GetTransResultOperationCompleted
            End If
            ' The argument order matches the blocking method, which the base class finds through
            ' the attribute on that method.
            Me.InvokeAsync("OBMENO_Redirect_GetTransResult", New Object() {TerminalNum, TerminalPassword, TransID, TransResult}, Me.OBMENO_Redirect_GetTransResultOperationCompleted, userState)
        End Sub
        
        Private Sub OnOBMENO_Redirect_GetTransResultOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_Redirect_GetTransResultCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers find the integer reply in element 0 and the TransResult string in
                ' element 1; if no handler is attached when the call ends, both are dropped.
                RaiseEvent OBMENO_Redirect_GetTransResultCompleted(Me, New OBMENO_Redirect_GetTransResultCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
