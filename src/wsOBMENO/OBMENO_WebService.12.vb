' Calls a remote SOAP service, offering each operation as a blocking function and as an
' event-based asynchronous call on the OBMENO_WebService client class. A blocking function packs
' its arguments into an Object array in declaration order and passes it to Invoke. It then copies
' the reply back: element 0 becomes the Integer return value, and the following elements fill the
' ByRef parameters in their order. An asynchronous call first forwards to an overload that takes a
' userState, which creates a completion delegate once, keeps it in a class field and hands it to
' InvokeAsync. When the reply arrives, the private On...OperationCompleted handler wraps the
' results in a typed event-args object and raises the matching Completed event, so the caller must
' subscribe before starting the call.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsOBMENO
    
    Partial Public Class OBMENO_WebService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Runs when a ReleaseJ5 call finishes. It is the pattern every completion handler below
        ''' follows: turn the untyped callback argument into the operation's own Completed event.
        ''' </summary>
        Private Sub OnOBMENO_AshEMV_ReleaseJ5OperationCompleted(ByVal arg As Object)
            ' VB exposes an event's hidden delegate field as the event name plus Event. Testing it
            ' for Nothing skips building the event-args object when no handler is attached, and in
            ' that case the reply is simply dropped.
            If (Not (Me.OBMENO_AshEMV_ReleaseJ5CompletedEvent) Is Nothing) Then
                ' The protocol hands its SendOrPostCallback an InvokeCompletedEventArgs boxed as
                ' Object. The cast recovers Results, Error, Cancelled and UserState from it.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are forwarded, not thrown, so a failed or cancelled
                ' asynchronous call reaches the handler as data. A handler must check them before
                ' trusting any value in Results.
                RaiseEvent OBMENO_AshEMV_ReleaseJ5Completed(Me, New OBMENO_AshEMV_ReleaseJ5CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_AshEMV_CNP_Transaction", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_AshEMV_CNP_Transaction(ByVal TerminalNUM As String, ByVal Password As String, ByRef TransactionID As String, ByVal PrmJ As Integer, ByVal PAN As String, ByVal Expiry As String, ByVal TransSum As Double, ByVal CVV2 As String, ByVal ID As String, ByRef ApprovalCode As String, ByVal PosNum As Integer, ByVal CashBackSum As Double, ByVal EntryMode As String, ByVal Currency As Integer, ByVal CreditTerms As Integer, ByVal TransType As String, ByVal Payments As Integer, ByVal Payment1 As Double, ByVal PaymentN As Double, ByVal Addendum1 As String, ByVal Addendum2 As String, ByVal Addendum1Settl As String, ByVal Addendum2Settl As String, ByVal Addendum3Settl As String, ByVal Addendum4Settl As String, ByVal Addendum5Settl As String, ByRef TruncPAN As String, ByRef AshStatus As String, ByRef AshStatusDesc As String, ByRef IntOTxml As String, ByRef MerchantNote As String, ByRef ClientNote As String, ByRef ErrorDesc As String) As Integer
            ' Invoke uses the first argument to find this method's name and read its
            ' SoapDocumentMethodAttribute, then serializes the array as the wrapped request
            ' element. It blocks until the reply and throws on a SOAP fault or transport error.
            ' The array order must match the parameter order, and the ByRef values are in/out, so
            ' whatever the caller holds in them is sent as well.
            Dim results() As Object = Me.Invoke("OBMENO_AshEMV_CNP_Transaction", New Object() {TerminalNUM, Password, TransactionID, PrmJ, PAN, Expiry, TransSum, CVV2, ID, ApprovalCode, PosNum, CashBackSum, EntryMode, Currency, CreditTerms, TransType, Payments, Payment1, PaymentN, Addendum1, Addendum2, Addendum1Settl, Addendum2Settl, Addendum3Settl, Addendum4Settl, Addendum5Settl, TruncPAN, AshStatus, AshStatusDesc, IntOTxml, MerchantNote, ClientNote, ErrorDesc})
            ' The reply array holds only the return value and the nine ByRef parameters, in
            ' declaration order: 0 is the return, 1 TransactionID, 2 ApprovalCode, and so on up to
            ' 9 ErrorDesc. ByVal inputs such as PAN or TransSum get no slot, so adding a ByRef
            ' parameter shifts every later index.
            TransactionID = CType(results(1),String)
            ApprovalCode = CType(results(2),String)
            TruncPAN = CType(results(3),String)
            AshStatus = CType(results(4),String)
            AshStatusDesc = CType(results(5),String)
            IntOTxml = CType(results(6),String)
            MerchantNote = CType(results(7),String)
            ClientNote = CType(results(8),String)
            ErrorDesc = CType(results(9),String)
            ' The return value is converted last, after all outputs are written. CType turns a
            ' Nothing element into 0 here and into Nothing for the String outputs above.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_CNP_TransactionAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal PrmJ As Integer, ByVal PAN As String, ByVal Expiry As String, ByVal TransSum As Double, ByVal CVV2 As String, ByVal ID As String, ByVal ApprovalCode As String, ByVal PosNum As Integer, ByVal CashBackSum As Double, ByVal EntryMode As String, ByVal Currency As Integer, ByVal CreditTerms As Integer, ByVal TransType As String, ByVal Payments As Integer, ByVal Payment1 As Double, ByVal PaymentN As Double, ByVal Addendum1 As String, ByVal Addendum2 As String, ByVal Addendum1Settl As String, ByVal Addendum2Settl As String, ByVal Addendum3Settl As String, ByVal Addendum4Settl As String, ByVal Addendum5Settl As String, ByVal TruncPAN As String, ByVal AshStatus As String, ByVal AshStatusDesc As String, ByVal IntOTxml As String, ByVal MerchantNote As String, ByVal ClientNote As String, ByVal ErrorDesc As String)
            ' The ByRef outputs of the synchronous form are taken ByVal here because an
            ' asynchronous call cannot write back into the caller's variables. Their values are
            ' only sent, and results arrive through OBMENO_AshEMV_CNP_TransactionCompleted.
            Me.OBMENO_AshEMV_CNP_TransactionAsync(TerminalNUM, Password, TransactionID, PrmJ, PAN, Expiry, TransSum, CVV2, ID, ApprovalCode, PosNum, CashBackSum, EntryMode, Currency, CreditTerms, TransType, Payments, Payment1, PaymentN, Addendum1, Addendum2, Addendum1Settl, Addendum2Settl, Addendum3Settl, Addendum4Settl, Addendum5Settl, TruncPAN, AshStatus, AshStatusDesc, IntOTxml, MerchantNote, ClientNote, ErrorDesc, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_CNP_TransactionAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal PrmJ As Integer, ByVal PAN As String, ByVal Expiry As String, ByVal TransSum As Double, ByVal CVV2 As String, ByVal ID As String, ByVal ApprovalCode As String, ByVal PosNum As Integer, ByVal CashBackSum As Double, ByVal EntryMode As String, ByVal Currency As Integer, ByVal CreditTerms As Integer, ByVal TransType As String, ByVal Payments As Integer, ByVal Payment1 As Double, ByVal PaymentN As Double, ByVal Addendum1 As String, ByVal Addendum2 As String, ByVal Addendum1Settl As String, ByVal Addendum2Settl As String, ByVal Addendum3Settl As String, ByVal Addendum4Settl As String, ByVal Addendum5Settl As String, ByVal TruncPAN As String, ByVal AshStatus As String, ByVal AshStatusDesc As String, ByVal IntOTxml As String, ByVal MerchantNote As String, ByVal ClientNote As String, ByVal ErrorDesc As String, ByVal userState As Object)
            ' The completion delegate is created on first use and kept in a field. Later calls
            ' reuse one SendOrPostCallback instead of allocating a new one each time.
            If (Me.OBMENO_AshEMV_CNP_TransactionOperationCompleted Is Nothing) Then
                Me.OBMENO_AshEMV_CNP_TransactionOperationCompleted = AddressOf Me.OnOBMENO_AshEMV_CNP_TransactionOperationCompleted
            End If
            ' InvokeAsync returns at once, and the reply is delivered through the stored delegate
            ' on the synchronization context captured for the operation, so in a UI application
            ' the Completed event runs on the calling thread. userState travels with the call
            ' unchanged and is how a handler tells overlapping calls apart.
            Me.InvokeAsync("OBMENO_AshEMV_CNP_Transaction", New Object() {TerminalNUM, Password, TransactionID, PrmJ, PAN, Expiry, TransSum, CVV2, ID, ApprovalCode, PosNum, CashBackSum, EntryMode, Currency, CreditTerms, TransType, Payments, Payment1, PaymentN, Addendum1, Addendum2, Addendum1Settl, Addendum2Settl, Addendum3Settl, Addendum4Settl, Addendum5Settl, TruncPAN, AshStatus, AshStatusDesc, IntOTxml, MerchantNote, ClientNote, ErrorDesc}, Me.OBMENO_AshEMV_CNP_TransactionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the completion of a CNP transaction call into the
        ''' OBMENO_AshEMV_CNP_TransactionCompleted event. The Integer return and the nine output
        ''' strings come back only inside invokeArgs.Results, in the same order as the blocking
        ''' reply array.
        ''' </summary>
        Private Sub OnOBMENO_AshEMV_CNP_TransactionOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_AshEMV_CNP_TransactionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A new event-args object is built for every completion, so handlers of different
                ' calls never share one.
                RaiseEvent OBMENO_AshEMV_CNP_TransactionCompleted(Me, New OBMENO_AshEMV_CNP_TransactionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_AshEMV_GetErrorDescription", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_AshEMV_GetErrorDescription(ByVal TerminalNUM As String, ByVal Password As String, ByVal ErrorCode As Integer, ByRef ErrorDescription As String) As Integer
            ' ErrorDescription is ByRef, so its current value is serialized into the request
            ' together with ErrorCode. Only reply index 1 is read back into it.
            Dim results() As Object = Me.Invoke("OBMENO_AshEMV_GetErrorDescription", New Object() {TerminalNUM, Password, ErrorCode, ErrorDescription})
            ErrorDescription = CType(results(1),String)
            ' Index 0 is the operation's Integer result. What its values mean is decided by the
            ' service, not checked here.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_GetErrorDescriptionAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal ErrorCode As Integer, ByVal ErrorDescription As String)
            ' Passing Nothing as userState means a handler cannot tell this call from another
            ' GetErrorDescription call still in flight. Use the five-argument overload when calls
            ' may overlap.
            Me.OBMENO_AshEMV_GetErrorDescriptionAsync(TerminalNUM, Password, ErrorCode, ErrorDescription, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_GetErrorDescriptionAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal ErrorCode As Integer, ByVal ErrorDescription As String, ByVal userState As Object)
            ' Same lazy, one-time creation of the completion delegate as for the other operations.
            ' The field is shared by every asynchronous GetErrorDescription call on this instance.
            If (Me.OBMENO_AshEMV_GetErrorDescriptionOperationCompleted Is Nothing) Then
                Me.OBMENO_AshEMV_GetErrorDescriptionOperationCompleted = AddressOf Me.OnOBMENO_AshEMV_GetErrorDescriptionOperationCompleted
            End If
            ' The four values are sent in signature order. The reply's description string reaches
            ' the caller only through the Completed event, never through the ErrorDescription
            ' argument.
            Me.InvokeAsync("OBMENO_AshEMV_GetErrorDescription", New Object() {TerminalNUM, Password, ErrorCode, ErrorDescription}, Me.OBMENO_AshEMV_GetErrorDescriptionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises OBMENO_AshEMV_GetErrorDescriptionCompleted with the reply array, error, cancel
        ''' flag and userState, and only when at least one handler is attached.
        ''' </summary>
        Private Sub OnOBMENO_AshEMV_GetErrorDescriptionOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_AshEMV_GetErrorDescriptionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OBMENO_AshEMV_GetErrorDescriptionCompleted(Me, New OBMENO_AshEMV_GetErrorDescriptionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_AshEMV_GetTransactionsDB", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_AshEMV_GetTransactionsDB(ByVal TerminalNUM As String, ByVal Password As String, ByVal ReqAsmachta As String, ByVal ReqLines As Integer, ByVal ReqStartDate As String, ByVal ReqEndDate As String, ByRef RecordsFound As Integer, ByRef DS As System.Data.DataSet, ByRef ErrorDesc As String) As Integer
            ' ReqLines and the two date strings are sent exactly as given, with no range or format
            ' check on this side, so validating them is left to the service. RecordsFound, DS and
            ' ErrorDesc are in/out, so their present values are sent too, including a populated
            ' DataSet if the caller reuses one.
            Dim results() As Object = Me.Invoke("OBMENO_AshEMV_GetTransactionsDB", New Object() {TerminalNUM, Password, ReqAsmachta, ReqLines, ReqStartDate, ReqEndDate, RecordsFound, DS, ErrorDesc})
            RecordsFound = CType(results(1),Integer)
            ' The DataSet is deserialized from reply index 2 and assigned to the caller's
            ' variable. The old DS reference is replaced rather than filled, so other code holding
            ' the earlier object does not see the new rows.
            DS = CType(results(2),System.Data.DataSet)
            ErrorDesc = CType(results(3),String)
            ' Return value conversion follows the three outputs: indices 1, 2 and 3 belong to
            ' RecordsFound, DS and ErrorDesc, and 0 is the result code.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_GetTransactionsDBAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal ReqAsmachta As String, ByVal ReqLines As Integer, ByVal ReqStartDate As String, ByVal ReqEndDate As String, ByVal RecordsFound As Integer, ByVal DS As System.Data.DataSet, ByVal ErrorDesc As String)
            ' Forwards to the overload with a userState, passing Nothing.
            Me.OBMENO_AshEMV_GetTransactionsDBAsync(TerminalNUM, Password, ReqAsmachta, ReqLines, ReqStartDate, ReqEndDate, RecordsFound, DS, ErrorDesc, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_GetTransactionsDBAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal ReqAsmachta As String, ByVal ReqLines As Integer, ByVal ReqStartDate As String, ByVal ReqEndDate As String, ByVal RecordsFound As Integer, ByVal DS As System.Data.DataSet, ByVal ErrorDesc As String, ByVal userState As Object)
            ' Creates the GetTransactionsDB completion delegate only once per client instance.
            If (Me.OBMENO_AshEMV_GetTransactionsDBOperationCompleted Is Nothing) Then
                Me.OBMENO_AshEMV_GetTransactionsDBOperationCompleted = AddressOf Me.OnOBMENO_AshEMV_GetTransactionsDBOperationCompleted
            End If
            ' RecordsFound is boxed as an Integer and DS is passed by reference into the Object
            ' array. Both are written under the wrapped request element with the other seven
            ' values.
            Me.InvokeAsync("OBMENO_AshEMV_GetTransactionsDB", New Object() {TerminalNUM, Password, ReqAsmachta, ReqLines, ReqStartDate, ReqEndDate, RecordsFound, DS, ErrorDesc}, Me.OBMENO_AshEMV_GetTransactionsDBOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Delivers the GetTransactionsDB reply as OBMENO_AshEMV_GetTransactionsDBCompleted. The
        ''' returned DataSet is reachable only through the Results array carried by the event args.
        ''' </summary>
        Private Sub OnOBMENO_AshEMV_GetTransactionsDBOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_AshEMV_GetTransactionsDBCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event args receive the raw Results array, so their element layout is the
                ' same as in the blocking call: 0 return, 1 RecordsFound, 2 DS, 3 ErrorDesc.
                RaiseEvent OBMENO_AshEMV_GetTransactionsDBCompleted(Me, New OBMENO_AshEMV_GetTransactionsDBCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_AshEMV_TerminalTransmit", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_AshEMV_TerminalTransmit(ByVal TerminalNUM As String, ByVal Password As String, ByRef ErrorDesc As String) As Integer
            ' Only TerminalNUM, Password and the in/out ErrorDesc are sent. Reply index 1 then
            ' overwrites ErrorDesc, and index 0 is returned.
            Dim results() As Object = Me.Invoke("OBMENO_AshEMV_TerminalTransmit", New Object() {TerminalNUM, Password, ErrorDesc})
            ErrorDesc = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_TerminalTransmitAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal ErrorDesc As String)
            ' Forwards with Nothing as userState, so completions of overlapping TerminalTransmit
            ' calls cannot be told apart by their state.
            Me.OBMENO_AshEMV_TerminalTransmitAsync(TerminalNUM, Password, ErrorDesc, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_TerminalTransmitAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal ErrorDesc As String, ByVal userState As Object)
            ' Lazily creates and stores the TerminalTransmit completion delegate.
            If (Me.OBMENO_AshEMV_TerminalTransmitOperationCompleted Is Nothing) Then
                Me.OBMENO_AshEMV_TerminalTransmitOperationCompleted = AddressOf Me.OnOBMENO_AshEMV_TerminalTransmitOperationCompleted
            End If
            ' Starts the TerminalTransmit call without blocking. Its result code and ErrorDesc
            ' arrive later in the Completed event.
            Me.InvokeAsync("OBMENO_AshEMV_TerminalTransmit", New Object() {TerminalNUM, Password, ErrorDesc}, Me.OBMENO_AshEMV_TerminalTransmitOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises OBMENO_AshEMV_TerminalTransmitCompleted when the asynchronous TerminalTransmit
        ''' call finishes and a handler is attached.
        ''' </summary>
        Private Sub OnOBMENO_AshEMV_TerminalTransmitOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_AshEMV_TerminalTransmitCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error is passed through, so a transport failure of the asynchronous call
                ' surfaces here instead of as an exception at the call site.
                RaiseEvent OBMENO_AshEMV_TerminalTransmitCompleted(Me, New OBMENO_AshEMV_TerminalTransmitCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_AshEMV_GetLastTransmitResults", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_AshEMV_GetLastTransmitResults(ByVal TerminalNUM As String, ByVal Password As String, ByRef DumpReport As String, ByRef TransmitRef As String, ByVal SendToEmail As String) As Integer
            ' SendToEmail is ByVal and comes after the two ByRef parameters, yet it gets no reply
            ' slot. Reply positions count only ByRef parameters, so DumpReport stays at index 1
            ' and TransmitRef at index 2.
            Dim results() As Object = Me.Invoke("OBMENO_AshEMV_GetLastTransmitResults", New Object() {TerminalNUM, Password, DumpReport, TransmitRef, SendToEmail})
            DumpReport = CType(results(1),String)
            TransmitRef = CType(results(2),String)
            ' The Integer result is read only after both output strings are assigned.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_GetLastTransmitResultsAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal DumpReport As String, ByVal TransmitRef As String, ByVal SendToEmail As String)
            ' Forwards with Nothing as userState. DumpReport and TransmitRef are sent as plain
            ' inputs, and their replies come only through the Completed event.
            Me.OBMENO_AshEMV_GetLastTransmitResultsAsync(TerminalNUM, Password, DumpReport, TransmitRef, SendToEmail, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_GetLastTransmitResultsAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal DumpReport As String, ByVal TransmitRef As String, ByVal SendToEmail As String, ByVal userState As Object)
            ' Lazily creates the GetLastTransmitResults completion delegate on the first
            ' asynchronous call.
            If (Me.OBMENO_AshEMV_GetLastTransmitResultsOperationCompleted Is Nothing) Then
                Me.OBMENO_AshEMV_GetLastTransmitResultsOperationCompleted = AddressOf Me.OnOBMENO_AshEMV_GetLastTransmitResultsOperationCompleted
            End If
            ' The five values go out in signature order, with SendToEmail last, so that the
            ' request matches the blocking form.
            Me.InvokeAsync("OBMENO_AshEMV_GetLastTransmitResults", New Object() {TerminalNUM, Password, DumpReport, TransmitRef, SendToEmail}, Me.OBMENO_AshEMV_GetLastTransmitResultsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises OBMENO_AshEMV_GetLastTransmitResultsCompleted. The report and reference strings
        ''' are found at Results indices 1 and 2.
        ''' </summary>
        Private Sub OnOBMENO_AshEMV_GetLastTransmitResultsOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_AshEMV_GetLastTransmitResultsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The userState supplied when the call was started is handed back unchanged in the
                ' event args.
                RaiseEvent OBMENO_AshEMV_GetLastTransmitResultsCompleted(Me, New OBMENO_AshEMV_GetLastTransmitResultsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_AshEMV_HOK_Init", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_AshEMV_HOK_Init(ByVal TerminalNUM As String, ByVal Password As String, ByRef TransactionID As String, ByVal HokDuration As Integer, ByVal HokCharges As Integer, ByVal PAN As String, ByVal Expiry As String, ByVal CVV2 As String, ByVal ID As String, ByRef ManpikApprovalCode As String, ByRef ManpikApprovalNum As String, ByRef SolekApprovalCode As String, ByRef SolekApprovalNum As String, ByVal Addendum1Settl As String, ByRef UID As String, ByRef TruncPAN As String, ByRef AshStatus As String, ByRef AshStatusDesc As String, ByRef IntOTxml As String, ByRef ErrorDesc As String, ByVal GenerateToken As Integer, ByRef Token As String, ByRef ApprovalDate As String, ByRef ApprovalTime As String) As Integer
            ' Twenty-four values are sent, and fourteen of them are ByRef and come back in the
            ' reply. The ten ByVal inputs, such as HokDuration, HokCharges, PAN and GenerateToken,
            ' are not returned.
            Dim results() As Object = Me.Invoke("OBMENO_AshEMV_HOK_Init", New Object() {TerminalNUM, Password, TransactionID, HokDuration, HokCharges, PAN, Expiry, CVV2, ID, ManpikApprovalCode, ManpikApprovalNum, SolekApprovalCode, SolekApprovalNum, Addendum1Settl, UID, TruncPAN, AshStatus, AshStatusDesc, IntOTxml, ErrorDesc, GenerateToken, Token, ApprovalDate, ApprovalTime})
            ' Reply indices skip the ByVal inputs. Addendum1Settl lies between SolekApprovalNum
            ' and UID in the signature, so UID is index 6, right after SolekApprovalNum at 5.
            ' Likewise GenerateToken lies between ErrorDesc and Token, so Token is 12, right after
            ' ErrorDesc at 11.
            TransactionID = CType(results(1),String)
            ManpikApprovalCode = CType(results(2),String)
            ManpikApprovalNum = CType(results(3),String)
            SolekApprovalCode = CType(results(4),String)
            SolekApprovalNum = CType(results(5),String)
            UID = CType(results(6),String)
            TruncPAN = CType(results(7),String)
            AshStatus = CType(results(8),String)
            AshStatusDesc = CType(results(9),String)
            IntOTxml = CType(results(10),String)
            ErrorDesc = CType(results(11),String)
            Token = CType(results(12),String)
            ApprovalDate = CType(results(13),String)
            ' ApprovalTime at index 14 is the last element read, so the reply array must hold at
            ' least fifteen elements or this line throws IndexOutOfRangeException.
            ApprovalTime = CType(results(14),String)
            ' The result code is returned only after all fourteen outputs have been written back
            ' to the caller's variables.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_HOK_InitAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal HokDuration As Integer, ByVal HokCharges As Integer, ByVal PAN As String, ByVal Expiry As String, ByVal CVV2 As String, ByVal ID As String, ByVal ManpikApprovalCode As String, ByVal ManpikApprovalNum As String, ByVal SolekApprovalCode As String, ByVal SolekApprovalNum As String, ByVal Addendum1Settl As String, ByVal UID As String, ByVal TruncPAN As String, ByVal AshStatus As String, ByVal AshStatusDesc As String, ByVal IntOTxml As String, ByVal ErrorDesc As String, ByVal GenerateToken As Integer, ByVal Token As String, ByVal ApprovalDate As String, ByVal ApprovalTime As String)
            ' TransactionID, Token and the other ByRef values of the synchronous form are plain
            ' inputs here. Their replies are read from OBMENO_AshEMV_HOK_InitCompletedEventArgs.
            Me.OBMENO_AshEMV_HOK_InitAsync(TerminalNUM, Password, TransactionID, HokDuration, HokCharges, PAN, Expiry, CVV2, ID, ManpikApprovalCode, ManpikApprovalNum, SolekApprovalCode, SolekApprovalNum, Addendum1Settl, UID, TruncPAN, AshStatus, AshStatusDesc, IntOTxml, ErrorDesc, GenerateToken, Token, ApprovalDate, ApprovalTime, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_HOK_InitAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal HokDuration As Integer, ByVal HokCharges As Integer, ByVal PAN As String, ByVal Expiry As String, ByVal CVV2 As String, ByVal ID As String, ByVal ManpikApprovalCode As String, ByVal ManpikApprovalNum As String, ByVal SolekApprovalCode As String, ByVal SolekApprovalNum As String, ByVal Addendum1Settl As String, ByVal UID As String, ByVal TruncPAN As String, ByVal AshStatus As String, ByVal AshStatusDesc As String, ByVal IntOTxml As String, ByVal ErrorDesc As String, ByVal GenerateToken As Integer, ByVal Token As String, ByVal ApprovalDate As String, ByVal ApprovalTime As String, ByVal userState As Object)
            ' Creates the HOK_Init completion delegate once per client instance.
            If (Me.OBMENO_AshEMV_HOK_InitOperationCompleted Is Nothing) Then
                Me.OBMENO_AshEMV_HOK_InitOperationCompleted = AddressOf Me.OnOBMENO_AshEMV_HOK_InitOperationCompleted
            End If
            ' The array must keep exactly the signature order of the blocking form, because the
            ' service matches the wrapped request by parameter name and position.
            Me.InvokeAsync("OBMENO_AshEMV_HOK_Init", New Object() {TerminalNUM, Password, TransactionID, HokDuration, HokCharges, PAN, Expiry, CVV2, ID, ManpikApprovalCode, ManpikApprovalNum, SolekApprovalCode, SolekApprovalNum, Addendum1Settl, UID, TruncPAN, AshStatus, AshStatusDesc, IntOTxml, ErrorDesc, GenerateToken, Token, ApprovalDate, ApprovalTime}, Me.OBMENO_AshEMV_HOK_InitOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises OBMENO_AshEMV_HOK_InitCompleted. All fourteen outputs, including Token, are read
        ''' from the Results array the event carries.
        ''' </summary>
        Private Sub OnOBMENO_AshEMV_HOK_InitOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_AshEMV_HOK_InitCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Cancelled and Error are forwarded with the results, so a handler must check them
                ' before reading Token or the approval values.
                RaiseEvent OBMENO_AshEMV_HOK_InitCompleted(Me, New OBMENO_AshEMV_HOK_InitCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_AshEMV_Put_HokRequestsZipFile", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_AshEMV_Put_HokRequestsZipFile(ByVal TerminalNUM As String, ByVal Password As String, ByRef TransactionID As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal ZipFile() As Byte) As Integer
            ' The XmlElement attribute with base64Binary makes the serializer write ZipFile as
            ' base64 text inside its element, so a 3,000-byte array travels as 4,000 characters.
            ' The bytes are sent as given, with no check here of their content.
            Dim results() As Object = Me.Invoke("OBMENO_AshEMV_Put_HokRequestsZipFile", New Object() {TerminalNUM, Password, TransactionID, ZipFile})
            ' TransactionID is in/out: the caller's value is sent, and reply index 1 replaces it.
            TransactionID = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_Put_HokRequestsZipFileAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal ZipFile() As Byte)
            ' Forwards to the overload with a userState, passing Nothing.
            Me.OBMENO_AshEMV_Put_HokRequestsZipFileAsync(TerminalNUM, Password, TransactionID, ZipFile, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_Put_HokRequestsZipFileAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal ZipFile() As Byte, ByVal userState As Object)
            ' Lazily stores the Put_HokRequestsZipFile completion delegate.
            If (Me.OBMENO_AshEMV_Put_HokRequestsZipFileOperationCompleted Is Nothing) Then
                Me.OBMENO_AshEMV_Put_HokRequestsZipFileOperationCompleted = AddressOf Me.OnOBMENO_AshEMV_Put_HokRequestsZipFileOperationCompleted
            End If
            ' The byte array is placed in the Object array by reference and serialized when the
            ' request is written, so changing it after this call returns can alter what is sent.
            Me.InvokeAsync("OBMENO_AshEMV_Put_HokRequestsZipFile", New Object() {TerminalNUM, Password, TransactionID, ZipFile}, Me.OBMENO_AshEMV_Put_HokRequestsZipFileOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises OBMENO_AshEMV_Put_HokRequestsZipFileCompleted. The returned TransactionID is
        ''' found at Results index 1.
        ''' </summary>
        Private Sub OnOBMENO_AshEMV_Put_HokRequestsZipFileOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_AshEMV_Put_HokRequestsZipFileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event args are built from the same four InvokeCompletedEventArgs properties
                ' as every other completion in this class.
                RaiseEvent OBMENO_AshEMV_Put_HokRequestsZipFileCompleted(Me, New OBMENO_AshEMV_Put_HokRequestsZipFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_AshEMV_Get_HokAnswersZipFile", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_AshEMV_Get_HokAnswersZipFile(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef BinFile() As Byte) As Integer
            ' BinFile is ByRef with base64Binary encoding, so any bytes already in the caller's
            ' array are uploaded with the request before the reply replaces them. Passing an empty
            ' array or Nothing avoids sending file content.
            Dim results() As Object = Me.Invoke("OBMENO_AshEMV_Get_HokAnswersZipFile", New Object() {TerminalNum, Password, TransactionID, BinFile})
            ' The caller's array becomes the decoded bytes from reply index 1. If that element is
            ' Nothing, BinFile becomes Nothing, so check it before reading its Length.
            BinFile = CType(results(1),Byte())
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_Get_HokAnswersZipFileAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal BinFile() As Byte)
            ' Forwards with Nothing as userState. BinFile is sent only as an input here, and the
            ' downloaded bytes come through the Completed event.
            Me.OBMENO_AshEMV_Get_HokAnswersZipFileAsync(TerminalNum, Password, TransactionID, BinFile, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_Get_HokAnswersZipFileAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal BinFile() As Byte, ByVal userState As Object)
            ' Creates the Get_HokAnswersZipFile completion delegate on the first call only.
            If (Me.OBMENO_AshEMV_Get_HokAnswersZipFileOperationCompleted Is Nothing) Then
                Me.OBMENO_AshEMV_Get_HokAnswersZipFileOperationCompleted = AddressOf Me.OnOBMENO_AshEMV_Get_HokAnswersZipFileOperationCompleted
            End If
            ' Starts the download without blocking. Any bytes passed in BinFile are serialized
            ' into the request as base64.
            Me.InvokeAsync("OBMENO_AshEMV_Get_HokAnswersZipFile", New Object() {TerminalNum, Password, TransactionID, BinFile}, Me.OBMENO_AshEMV_Get_HokAnswersZipFileOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises OBMENO_AshEMV_Get_HokAnswersZipFileCompleted. The downloaded bytes are at Results
        ''' index 1.
        ''' </summary>
        Private Sub OnOBMENO_AshEMV_Get_HokAnswersZipFileOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_AshEMV_Get_HokAnswersZipFileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error is forwarded, so a failed download reaches the handler as data rather than
                ' as an exception.
                RaiseEvent OBMENO_AshEMV_Get_HokAnswersZipFileCompleted(Me, New OBMENO_AshEMV_Get_HokAnswersZipFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_AshEMV_Ack_HokAnswersZipFile", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_AshEMV_Ack_HokAnswersZipFile(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String) As Integer
            ' There are no ByRef parameters, so the reply array carries only the Integer result at
            ' index 0. TransactionID is sent ByVal and is not read back.
            Dim results() As Object = Me.Invoke("OBMENO_AshEMV_Ack_HokAnswersZipFile", New Object() {TerminalNum, Password, TransactionID})
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OBMENO_AshEMV_Ack_HokAnswersZipFileAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String)
            ' Forwards with Nothing as userState to the overload that also takes a userState and
            ' starts the asynchronous acknowledgement.
            Me.OBMENO_AshEMV_Ack_HokAnswersZipFileAsync(TerminalNum, Password, TransactionID, Nothing)
        End Sub
        
    End Class
    
End Namespace
