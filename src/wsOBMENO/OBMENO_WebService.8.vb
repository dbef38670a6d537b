' Wraps remote SOAP operations as methods of a client proxy that inherits its HTTP transport from
' SoapHttpClientProtocol. Each operation has three parts: a blocking function, a pair of Async
' overloads and a private completion method. The blocking function calls Invoke and copies the
' returned array back into its ByRef arguments. The Async overloads pass the same argument array
' to InvokeAsync with a completion delegate that is created once and cached in a per-operation
' field. The completion method turns the base class's InvokeCompletedEventArgs into the
' operation's own Completed event, which is the only way an async result reaches the caller.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsOBMENO
    
    Partial Public Class OBMENO_WebService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The base class calls this through the cached completion delegate when an async pairing
        ''' call ends, on the synchronization context that was current when the call started.
        ''' </summary>
        Private Sub OnOBMENO_mFlex_PairOperationCompleted(ByVal arg As Object)
            ' VB keeps a hidden backing field for the event, and it is Nothing while no handler is
            ' attached; in that case the outcome, including any error, is discarded without a
            ' trace.
            If (Not (Me.OBMENO_mFlex_PairCompletedEvent) Is Nothing) Then
                ' Results may be Nothing when Error is set or the call was cancelled, so handlers
                ' must check Error and Cancelled before reading results.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four parts are forwarded as given; UserState is the object the caller passed
                ' to the Async overload, which lets one handler tell several concurrent calls
                ' apart.
                RaiseEvent OBMENO_mFlex_PairCompleted(Me, New OBMENO_mFlex_PairCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The action URI and the request and response namespaces must match the service
        ''' description exactly, or the server will not recognise the message. Wrapped puts each
        ''' parameter as a child of one element named after the operation, and Literal sends them as
        ''' plain XML without SOAP encoding.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_mFlex_Authenticate", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_mFlex_Authenticate(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByVal OTP As String, ByRef RetStr As String) As Integer
            ' Invoke looks up the operation's metadata by this name string, so it must equal the
            ' method's own name. The array must follow the signature order. RetStr is ByRef, so
            ' its current value is sent as well. The terminal number and password travel in the
            ' request body as ordinary string parameters.
            Dim results() As Object = Me.Invoke("OBMENO_mFlex_Authenticate", New Object() {TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, OTP, RetStr})
            ' The reply array holds the return value at index 0, followed by the ByRef parameters
            ' in signature order; RetStr is the only one here, at index 1. If Invoke throws, this
            ' line is never reached and the caller's RetStr keeps its old value.
            RetStr = CType(results(1),String)
            ' CType turns a Nothing at index 0 into 0, so a missing return value cannot be told
            ' apart from a returned 0.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' This overload passes Nothing as userState. RetStr is ByVal here, so the server's reply
        ''' for it arrives only in the Completed event's args and never in the caller's variable.
        ''' </summary>
        Public Overloads Sub OBMENO_mFlex_AuthenticateAsync(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByVal OTP As String, ByVal RetStr As String)
            Me.OBMENO_mFlex_AuthenticateAsync(TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, OTP, RetStr, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState comes back unchanged in the event args, and the base class's CancelAsync uses
        ''' it to find a pending call.
        ''' </summary>
        Public Overloads Sub OBMENO_mFlex_AuthenticateAsync(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByVal OTP As String, ByVal RetStr As String, ByVal userState As Object)
            ' The delegate is built on first use and kept in a field, so later calls reuse one
            ' instance instead of allocating one per call.
            If (Me.OBMENO_mFlex_AuthenticateOperationCompleted Is Nothing) Then
                Me.OBMENO_mFlex_AuthenticateOperationCompleted = AddressOf Me.OnOBMENO_mFlex_AuthenticateOperationCompleted
            End If
            ' Returns at once while the request runs in the background. The completion method
            ' fires when the call ends, whether it succeeded, failed or was cancelled.
            Me.InvokeAsync("OBMENO_mFlex_Authenticate", New Object() {TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, OTP, RetStr}, Me.OBMENO_mFlex_AuthenticateOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Same shape as the pairing handler: nothing is raised without a handler, and Results,
        ''' Error, Cancelled and UserState pass through as given.
        ''' </summary>
        Private Sub OnOBMENO_mFlex_AuthenticateOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_mFlex_AuthenticateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OBMENO_mFlex_AuthenticateCompleted(Me, New OBMENO_mFlex_AuthenticateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same binding rules as Authenticate. Each of the six ByRef strings is both sent with its
        ''' current value and replaced from the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_mFlex_GetMerchantInfo", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_mFlex_GetMerchantInfo(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByRef MerchantID As String, ByRef MerchantName As String, ByRef ReturnJSON As String, ByRef Status As String, ByRef StatusMessage As String, ByRef RetStr As String) As Integer
            ' Nine values go out in signature order: the three ByVal ones first, then the six
            ' ByRef ones with whatever the caller currently holds.
            Dim results() As Object = Me.Invoke("OBMENO_mFlex_GetMerchantInfo", New Object() {TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, MerchantID, MerchantName, ReturnJSON, Status, StatusMessage, RetStr})
            ' Index k maps to the k-th ByRef parameter: MerchantID 1, MerchantName 2, ReturnJSON
            ' 3, Status 4, StatusMessage 5 and RetStr 6, so the reply array has seven entries.
            ' Whatever sits in a slot, Nothing included, replaces the caller's value.
            MerchantID = CType(results(1),String)
            MerchantName = CType(results(2),String)
            ReturnJSON = CType(results(3),String)
            Status = CType(results(4),String)
            StatusMessage = CType(results(5),String)
            RetStr = CType(results(6),String)
            ' Slot 0 is read last, so all six ByRef outputs have already been written when this
            ' returns.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState. Because the ByVal copies go to the request, the caller's
        ''' variables are untouched after the call.
        ''' </summary>
        Public Overloads Sub OBMENO_mFlex_GetMerchantInfoAsync(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByVal MerchantID As String, ByVal MerchantName As String, ByVal ReturnJSON As String, ByVal Status As String, ByVal StatusMessage As String, ByVal RetStr As String)
            Me.OBMENO_mFlex_GetMerchantInfoAsync(TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, MerchantID, MerchantName, ReturnJSON, Status, StatusMessage, RetStr, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches the completion delegate like the other operations, then starts the call with all
        ''' nine values as given.
        ''' </summary>
        Public Overloads Sub OBMENO_mFlex_GetMerchantInfoAsync(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByVal MerchantID As String, ByVal MerchantName As String, ByVal ReturnJSON As String, ByVal Status As String, ByVal StatusMessage As String, ByVal RetStr As String, ByVal userState As Object)
            If (Me.OBMENO_mFlex_GetMerchantInfoOperationCompleted Is Nothing) Then
                Me.OBMENO_mFlex_GetMerchantInfoOperationCompleted = AddressOf Me.OnOBMENO_mFlex_GetMerchantInfoOperationCompleted
            End If
            ' Uses the same name and array order as the blocking function, so both paths send
            ' identical requests for identical inputs.
            Me.InvokeAsync("OBMENO_mFlex_GetMerchantInfo", New Object() {TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, MerchantID, MerchantName, ReturnJSON, Status, StatusMessage, RetStr}, Me.OBMENO_mFlex_GetMerchantInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the merchant-info Completed event only when a handler is attached; otherwise the
        ''' reply and any error are dropped.
        ''' </summary>
        Private Sub OnOBMENO_mFlex_GetMerchantInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_mFlex_GetMerchantInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OBMENO_mFlex_GetMerchantInfoCompleted(Me, New OBMENO_mFlex_GetMerchantInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Five ByRef outputs follow the three ByVal inputs: ServerName, ReturnJSON, Status,
        ''' StatusMessage and RetStr.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_mFlex_GetServerName", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_mFlex_GetServerName(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByRef ServerName As String, ByRef ReturnJSON As String, ByRef Status As String, ByRef StatusMessage As String, ByRef RetStr As String) As Integer
            ' Here ReturnJSON comes before Status, while Transmit puts it after StatusMessage.
            ' Copying slot code between operations therefore needs care.
            Dim results() As Object = Me.Invoke("OBMENO_mFlex_GetServerName", New Object() {TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, ServerName, ReturnJSON, Status, StatusMessage, RetStr})
            ' Slots: ServerName 1, ReturnJSON 2, Status 3, StatusMessage 4, RetStr 5, so the reply
            ' array has six entries.
            ServerName = CType(results(1),String)
            ReturnJSON = CType(results(2),String)
            Status = CType(results(3),String)
            StatusMessage = CType(results(4),String)
            RetStr = CType(results(5),String)
            ' The integer result sits in slot 0 and is returned only after all five strings are
            ' copied back.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState. The ByVal output values are sent but never updated in the
        ''' caller's variables.
        ''' </summary>
        Public Overloads Sub OBMENO_mFlex_GetServerNameAsync(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByVal ServerName As String, ByVal ReturnJSON As String, ByVal Status As String, ByVal StatusMessage As String, ByVal RetStr As String)
            Me.OBMENO_mFlex_GetServerNameAsync(TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, ServerName, ReturnJSON, Status, StatusMessage, RetStr, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily caches the completion delegate, then starts the call.
        ''' </summary>
        Public Overloads Sub OBMENO_mFlex_GetServerNameAsync(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByVal ServerName As String, ByVal ReturnJSON As String, ByVal Status As String, ByVal StatusMessage As String, ByVal RetStr As String, ByVal userState As Object)
            If (Me.OBMENO_mFlex_GetServerNameOperationCompleted Is Nothing) Then
                Me.OBMENO_mFlex_GetServerNameOperationCompleted = AddressOf Me.OnOBMENO_mFlex_GetServerNameOperationCompleted
            End If
            ' Returns at once. The server-name values reach the caller only through the
            ' GetServerName Completed event.
            Me.InvokeAsync("OBMENO_mFlex_GetServerName", New Object() {TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, ServerName, ReturnJSON, Status, StatusMessage, RetStr}, Me.OBMENO_mFlex_GetServerNameOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Without a handler the completion is ignored; with one, Results, Error, Cancelled and
        ''' UserState pass through unchanged.
        ''' </summary>
        Private Sub OnOBMENO_mFlex_GetServerNameOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_mFlex_GetServerNameCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OBMENO_mFlex_GetServerNameCompleted(Me, New OBMENO_mFlex_GetServerNameCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Six ByRef outputs, with TransReport and TransAsmachta placed ahead of the status fields
        ''' and ReturnJSON after them.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_mFlex_Transmit", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_mFlex_Transmit(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByRef TransReport As String, ByRef TransAsmachta As String, ByRef Status As String, ByRef StatusMessage As String, ByRef ReturnJSON As String, ByRef RetStr As String) As Integer
            ' Nine values go out in signature order. The caller's current TransReport and
            ' TransAsmachta are sent as part of the request.
            Dim results() As Object = Me.Invoke("OBMENO_mFlex_Transmit", New Object() {TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, TransReport, TransAsmachta, Status, StatusMessage, ReturnJSON, RetStr})
            ' Slots: TransReport 1, TransAsmachta 2, Status 3, StatusMessage 4, ReturnJSON 5,
            ' RetStr 6.
            TransReport = CType(results(1),String)
            TransAsmachta = CType(results(2),String)
            Status = CType(results(3),String)
            StatusMessage = CType(results(4),String)
            ReturnJSON = CType(results(5),String)
            RetStr = CType(results(6),String)
            ' An exception from Invoke skips every copy above, so either all six ByRef values are
            ' replaced or none are.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState to the full overload, so a handler can only tell calls apart
        ''' by their results.
        ''' </summary>
        Public Overloads Sub OBMENO_mFlex_TransmitAsync(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByVal TransReport As String, ByVal TransAsmachta As String, ByVal Status As String, ByVal StatusMessage As String, ByVal ReturnJSON As String, ByVal RetStr As String)
            Me.OBMENO_mFlex_TransmitAsync(TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, TransReport, TransAsmachta, Status, StatusMessage, ReturnJSON, RetStr, Nothing)
        End Sub
        
        ''' <summary>
        ''' A transmit started here reports success or failure only through
        ''' OBMENO_mFlex_TransmitCompleted. Without a handler, the outcome is lost.
        ''' </summary>
        Public Overloads Sub OBMENO_mFlex_TransmitAsync(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByVal TransReport As String, ByVal TransAsmachta As String, ByVal Status As String, ByVal StatusMessage As String, ByVal ReturnJSON As String, ByVal RetStr As String, ByVal userState As Object)
            ' Caches the completion delegate on first use, so repeated transmits share one
            ' delegate.
            If (Me.OBMENO_mFlex_TransmitOperationCompleted Is Nothing) Then
                Me.OBMENO_mFlex_TransmitOperationCompleted = AddressOf Me.OnOBMENO_mFlex_TransmitOperationCompleted
            End If
            ' Returns before the server replies, so the caller's TransReport and other variables
            ' stay as passed in.
            Me.InvokeAsync("OBMENO_mFlex_Transmit", New Object() {TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, TransReport, TransAsmachta, Status, StatusMessage, ReturnJSON, RetStr}, Me.OBMENO_mFlex_TransmitOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the Transmit Completed event only when a handler is attached.
        ''' </summary>
        Private Sub OnOBMENO_mFlex_TransmitOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_mFlex_TransmitCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OBMENO_mFlex_TransmitCompleted(Me, New OBMENO_mFlex_TransmitCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The widest signature: three ByVal values and twenty-six ByRef strings. Every field the
        ''' caller passes is sent and then overwritten from the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_mFlex_DoTransaction", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_mFlex_DoTransaction(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByRef VUID As String, ByRef EntryMode As String, ByRef mNote As String, ByRef cNote As String, ByRef Status As String, ByRef StatusMessage As String, ByRef UID As String, ByRef Mutag As String, ByRef Solek As String, ByRef Manpik As String, ByRef CardNumber As String, ByRef TranType As String, ByRef Amount As String, ByRef CreditTerms As String, ByRef Payments As String, ByRef FirstPaymentAmount As String, ByRef OtherPaymentAmount As String, ByRef IssuerAuthNum As String, ByRef AuthCodeManpik As String, ByRef Currency As String, ByRef TranCode As String, ByRef CardName As String, ByRef ExpDate As String, ByRef AdditionalInfo As String, ByRef TransResultJSON As String, ByRef RetStr As String) As Integer
            ' Twenty-nine values go out in signature order. Reordering the signature without
            ' matching this array, or the other way round, would send values under the wrong
            ' element names.
            Dim results() As Object = Me.Invoke("OBMENO_mFlex_DoTransaction", New Object() {TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, VUID, EntryMode, mNote, cNote, Status, StatusMessage, UID, Mutag, Solek, Manpik, CardNumber, TranType, Amount, CreditTerms, Payments, FirstPaymentAmount, OtherPaymentAmount, IssuerAuthNum, AuthCodeManpik, Currency, TranCode, CardName, ExpDate, AdditionalInfo, TransResultJSON, RetStr})
            ' Each line below reads slot k into the k-th ByRef parameter, because slot 0 is taken
            ' by the return value.
            VUID = CType(results(1),String)
            EntryMode = CType(results(2),String)
            mNote = CType(results(3),String)
            cNote = CType(results(4),String)
            Status = CType(results(5),String)
            StatusMessage = CType(results(6),String)
            UID = CType(results(7),String)
            Mutag = CType(results(8),String)
            Solek = CType(results(9),String)
            Manpik = CType(results(10),String)
            CardNumber = CType(results(11),String)
            TranType = CType(results(12),String)
            ' Worked slot: Amount is the thirteenth ByRef parameter, so it comes from results(13).
            Amount = CType(results(13),String)
            CreditTerms = CType(results(14),String)
            Payments = CType(results(15),String)
            FirstPaymentAmount = CType(results(16),String)
            OtherPaymentAmount = CType(results(17),String)
            IssuerAuthNum = CType(results(18),String)
            AuthCodeManpik = CType(results(19),String)
            Currency = CType(results(20),String)
            TranCode = CType(results(21),String)
            CardName = CType(results(22),String)
            ExpDate = CType(results(23),String)
            AdditionalInfo = CType(results(24),String)
            TransResultJSON = CType(results(25),String)
            ' RetStr is the twenty-sixth and last ByRef parameter, at index 26, so a complete
            ' reply array has 27 entries. A shorter array throws part way through, after earlier
            ' fields have already been overwritten.
            RetStr = CType(results(26),String)
            ' The integer result is read from slot 0 only after every string field has been copied
            ' back.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState. All twenty-six output fields go out as ByVal copies and
        ''' come back only through the event args.
        ''' </summary>
        Public Overloads Sub OBMENO_mFlex_DoTransactionAsync(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByVal VUID As String, ByVal EntryMode As String, ByVal mNote As String, ByVal cNote As String, ByVal Status As String, ByVal StatusMessage As String, ByVal UID As String, ByVal Mutag As String, ByVal Solek As String, ByVal Manpik As String, ByVal CardNumber As String, ByVal TranType As String, ByVal Amount As String, ByVal CreditTerms As String, ByVal Payments As String, ByVal FirstPaymentAmount As String, ByVal OtherPaymentAmount As String, ByVal IssuerAuthNum As String, ByVal AuthCodeManpik As String, ByVal Currency As String, ByVal TranCode As String, ByVal CardName As String, ByVal ExpDate As String, ByVal AdditionalInfo As String, ByVal TransResultJSON As String, ByVal RetStr As String)
            Me.OBMENO_mFlex_DoTransactionAsync(TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, VUID, EntryMode, mNote, cNote, Status, StatusMessage, UID, Mutag, Solek, Manpik, CardNumber, TranType, Amount, CreditTerms, Payments, FirstPaymentAmount, OtherPaymentAmount, IssuerAuthNum, AuthCodeManpik, Currency, TranCode, CardName, ExpDate, AdditionalInfo, TransResultJSON, RetStr, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches the completion delegate on first use, then starts the call with every field as
        ''' given.
        ''' </summary>
        Public Overloads Sub OBMENO_mFlex_DoTransactionAsync(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByVal VUID As String, ByVal EntryMode As String, ByVal mNote As String, ByVal cNote As String, ByVal Status As String, ByVal StatusMessage As String, ByVal UID As String, ByVal Mutag As String, ByVal Solek As String, ByVal Manpik As String, ByVal CardNumber As String, ByVal TranType As String, ByVal Amount As String, ByVal CreditTerms As String, ByVal Payments As String, ByVal FirstPaymentAmount As String, ByVal OtherPaymentAmount As String, ByVal IssuerAuthNum As String, ByVal AuthCodeManpik As String, ByVal Currency As String, ByVal TranCode As String, ByVal CardName As String, ByVal ExpDate As String, ByVal AdditionalInfo As String, ByVal TransResultJSON As String, ByVal RetStr As String, ByVal userState As Object)
            If (Me.OBMENO_mFlex_DoTransactionOperationCompleted Is Nothing) Then
                Me.OBMENO_mFlex_DoTransactionOperationCompleted = AddressOf Me.OnOBMENO_mFlex_DoTransactionOperationCompleted
            End If
            ' Uses the same name and array order as the blocking DoTransaction, so both paths
            ' build the same request.
            Me.InvokeAsync("OBMENO_mFlex_DoTransaction", New Object() {TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, VUID, EntryMode, mNote, cNote, Status, StatusMessage, UID, Mutag, Solek, Manpik, CardNumber, TranType, Amount, CreditTerms, Payments, FirstPaymentAmount, OtherPaymentAmount, IssuerAuthNum, AuthCodeManpik, Currency, TranCode, CardName, ExpDate, AdditionalInfo, TransResultJSON, RetStr}, Me.OBMENO_mFlex_DoTransactionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the DoTransaction Completed event only when a handler is attached; without one,
        ''' the reply and any error are lost.
        ''' </summary>
        Private Sub OnOBMENO_mFlex_DoTransactionOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_mFlex_DoTransactionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OBMENO_mFlex_DoTransactionCompleted(Me, New OBMENO_mFlex_DoTransactionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same twenty-six ByRef fields in the same order as DoTransaction, so the same
        ''' slot map applies: VUID at 1 through RetStr at 26.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_mFlex_CancelTransaction", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_mFlex_CancelTransaction(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByRef VUID As String, ByRef EntryMode As String, ByRef mNote As String, ByRef cNote As String, ByRef Status As String, ByRef StatusMessage As String, ByRef UID As String, ByRef Mutag As String, ByRef Solek As String, ByRef Manpik As String, ByRef CardNumber As String, ByRef TranType As String, ByRef Amount As String, ByRef CreditTerms As String, ByRef Payments As String, ByRef FirstPaymentAmount As String, ByRef OtherPaymentAmount As String, ByRef IssuerAuthNum As String, ByRef AuthCodeManpik As String, ByRef Currency As String, ByRef TranCode As String, ByRef CardName As String, ByRef ExpDate As String, ByRef AdditionalInfo As String, ByRef TransResultJSON As String, ByRef RetStr As String) As Integer
            ' Sends under its own operation name, so the server tells this call apart from
            ' DoTransaction by name and action URI, not by its fields.
            Dim results() As Object = Me.Invoke("OBMENO_mFlex_CancelTransaction", New Object() {TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, VUID, EntryMode, mNote, cNote, Status, StatusMessage, UID, Mutag, Solek, Manpik, CardNumber, TranType, Amount, CreditTerms, Payments, FirstPaymentAmount, OtherPaymentAmount, IssuerAuthNum, AuthCodeManpik, Currency, TranCode, CardName, ExpDate, AdditionalInfo, TransResultJSON, RetStr})
            ' Slot k again feeds the k-th ByRef parameter. A short reply array throws after
            ' earlier fields have already been replaced.
            VUID = CType(results(1),String)
            EntryMode = CType(results(2),String)
            mNote = CType(results(3),String)
            cNote = CType(results(4),String)
            Status = CType(results(5),String)
            StatusMessage = CType(results(6),String)
            UID = CType(results(7),String)
            Mutag = CType(results(8),String)
            Solek = CType(results(9),String)
            Manpik = CType(results(10),String)
            CardNumber = CType(results(11),String)
            TranType = CType(results(12),String)
            Amount = CType(results(13),String)
            CreditTerms = CType(results(14),String)
            Payments = CType(results(15),String)
            FirstPaymentAmount = CType(results(16),String)
            OtherPaymentAmount = CType(results(17),String)
            IssuerAuthNum = CType(results(18),String)
            AuthCodeManpik = CType(results(19),String)
            Currency = CType(results(20),String)
            TranCode = CType(results(21),String)
            CardName = CType(results(22),String)
            ExpDate = CType(results(23),String)
            AdditionalInfo = CType(results(24),String)
            TransResultJSON = CType(results(25),String)
            RetStr = CType(results(26),String)
            ' Slot 0 is returned last, after every ByRef field has been overwritten.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState to the full overload. The output fields are sent but not
        ''' updated in the caller's variables.
        ''' </summary>
        Public Overloads Sub OBMENO_mFlex_CancelTransactionAsync(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByVal VUID As String, ByVal EntryMode As String, ByVal mNote As String, ByVal cNote As String, ByVal Status As String, ByVal StatusMessage As String, ByVal UID As String, ByVal Mutag As String, ByVal Solek As String, ByVal Manpik As String, ByVal CardNumber As String, ByVal TranType As String, ByVal Amount As String, ByVal CreditTerms As String, ByVal Payments As String, ByVal FirstPaymentAmount As String, ByVal OtherPaymentAmount As String, ByVal IssuerAuthNum As String, ByVal AuthCodeManpik As String, ByVal Currency As String, ByVal TranCode As String, ByVal CardName As String, ByVal ExpDate As String, ByVal AdditionalInfo As String, ByVal TransResultJSON As String, ByVal RetStr As String)
            Me.OBMENO_mFlex_CancelTransactionAsync(TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, VUID, EntryMode, mNote, cNote, Status, StatusMessage, UID, Mutag, Solek, Manpik, CardNumber, TranType, Amount, CreditTerms, Payments, FirstPaymentAmount, OtherPaymentAmount, IssuerAuthNum, AuthCodeManpik, Currency, TranCode, CardName, ExpDate, AdditionalInfo, TransResultJSON, RetStr, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches the completion delegate on first use, then starts the call with all fields as
        ''' given.
        ''' </summary>
        Public Overloads Sub OBMENO_mFlex_CancelTransactionAsync(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByVal VUID As String, ByVal EntryMode As String, ByVal mNote As String, ByVal cNote As String, ByVal Status As String, ByVal StatusMessage As String, ByVal UID As String, ByVal Mutag As String, ByVal Solek As String, ByVal Manpik As String, ByVal CardNumber As String, ByVal TranType As String, ByVal Amount As String, ByVal CreditTerms As String, ByVal Payments As String, ByVal FirstPaymentAmount As String, ByVal OtherPaymentAmount As String, ByVal IssuerAuthNum As String, ByVal AuthCodeManpik As String, ByVal Currency As String, ByVal TranCode As String, ByVal CardName As String, ByVal ExpDate As String, ByVal AdditionalInfo As String, ByVal TransResultJSON As String, ByVal RetStr As String, ByVal userState As Object)
            If (Me.OBMENO_mFlex_CancelTransactionOperationCompleted Is Nothing) Then
                Me.OBMENO_mFlex_CancelTransactionOperationCompleted = AddressOf Me.OnOBMENO_mFlex_CancelTransactionOperationCompleted
            End If
            ' Returns at once. The cancel outcome reaches the caller only through the
            ' CancelTransaction Completed event.
            Me.InvokeAsync("OBMENO_mFlex_CancelTransaction", New Object() {TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, VUID, EntryMode, mNote, cNote, Status, StatusMessage, UID, Mutag, Solek, Manpik, CardNumber, TranType, Amount, CreditTerms, Payments, FirstPaymentAmount, OtherPaymentAmount, IssuerAuthNum, AuthCodeManpik, Currency, TranCode, CardName, ExpDate, AdditionalInfo, TransResultJSON, RetStr}, Me.OBMENO_mFlex_CancelTransactionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Without a handler the completion is ignored. With one, Results, Error, Cancelled and
        ''' UserState pass through unchanged.
        ''' </summary>
        Private Sub OnOBMENO_mFlex_CancelTransactionOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_mFlex_CancelTransactionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error carries any transport or SOAP fault from the call, so the handler must
                ' check it before trusting the results.
                RaiseEvent OBMENO_mFlex_CancelTransactionCompleted(Me, New OBMENO_mFlex_CancelTransactionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
