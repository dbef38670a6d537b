' Wraps a set of remote SOAP operations as methods on a client derived from
' SoapHttpClientProtocol. Every operation has a blocking function and two Async overloads. The
' blocking function sends every argument, ByRef ones included, through Invoke and then copies the
' response array back into its ByRef arguments. The Async overloads start the same request through
' InvokeAsync and report back through a completion event. The async path runs from the public
' overload, through a lazily cached callback delegate, to a private handler that rewraps
' InvokeCompletedEventArgs into an operation-specific event argument. Positions matter everywhere:
' the request array follows the parameter list, and in the response slot 0 holds the integer
' return code while later slots follow ByRef order.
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
        ''' The attribute binds the function to a SOAP action in document/literal style with Wrapped
        ''' parameters. The request body is therefore one element named after the operation, whose
        ''' children are the parameters in declaration order. The parameter names here are the XML
        ''' element names the service sees, so renaming or reordering a parameter changes the
        ''' message on the wire.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_mFlex_RetrieveTransactionByVUID", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_mFlex_RetrieveTransactionByVUID(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByRef VUID As String, ByRef EntryMode As String, ByRef mNote As String, ByRef cNote As String, ByRef Status As String, ByRef StatusMessage As String, ByRef UID As String, ByRef Mutag As String, ByRef Solek As String, ByRef Manpik As String, ByRef CardNumber As String, ByRef TranType As String, ByRef Amount As String, ByRef CreditTerms As String, ByRef Payments As String, ByRef FirstPaymentAmount As String, ByRef OtherPaymentAmount As String, ByRef IssuerAuthNum As String, ByRef AuthCodeManpik As String, ByRef Currency As String, ByRef TranCode As String, ByRef CardName As String, ByRef ExpDate As String, ByRef AdditionalInfo As String, ByRef TransResultJSON As String, ByRef RetStr As String) As Integer
            ' All 29 arguments go into the request, including the 26 ByRef ones, so their current
            ' values are sent as well as received back. Invoke blocks until the response arrives
            ' and throws on a SOAP fault or transport error. In that case none of the ByRef
            ' arguments below is touched, because the assignments only run after Invoke returns.
            Dim results() As Object = Me.Invoke("OBMENO_mFlex_RetrieveTransactionByVUID", New Object() {TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, VUID, EntryMode, mNote, cNote, Status, StatusMessage, UID, Mutag, Solek, Manpik, CardNumber, TranType, Amount, CreditTerms, Payments, FirstPaymentAmount, OtherPaymentAmount, IssuerAuthNum, AuthCodeManpik, Currency, TranCode, CardName, ExpDate, AdditionalInfo, TransResultJSON, RetStr})
            ' Invoke returns the return value at index 0, then the ByRef values in parameter
            ' order, with no slots for ByVal ones. The three leading ByVal arguments get no slot,
            ' so VUID, the fourth parameter, is results(1), and RetStr, the 29th, is results(26).
            ' Inserting or reordering a ByRef parameter shifts every index below.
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
            ' Slot 0 is read last but sits first in the array. If the service leaves it empty,
            ' CType turns Nothing into 0, so a zero code does not by itself prove a value was
            ' sent.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' The Async overloads take every former ByRef parameter ByVal, because results come back
        ''' in the completed event's arguments rather than through the caller's variables. This
        ''' overload forwards Nothing as userState.
        ''' </summary>
        Public Overloads Sub OBMENO_mFlex_RetrieveTransactionByVUIDAsync(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByVal VUID As String, ByVal EntryMode As String, ByVal mNote As String, ByVal cNote As String, ByVal Status As String, ByVal StatusMessage As String, ByVal UID As String, ByVal Mutag As String, ByVal Solek As String, ByVal Manpik As String, ByVal CardNumber As String, ByVal TranType As String, ByVal Amount As String, ByVal CreditTerms As String, ByVal Payments As String, ByVal FirstPaymentAmount As String, ByVal OtherPaymentAmount As String, ByVal IssuerAuthNum As String, ByVal AuthCodeManpik As String, ByVal Currency As String, ByVal TranCode As String, ByVal CardName As String, ByVal ExpDate As String, ByVal AdditionalInfo As String, ByVal TransResultJSON As String, ByVal RetStr As String)
            Me.OBMENO_mFlex_RetrieveTransactionByVUIDAsync(TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, VUID, EntryMode, mNote, cNote, Status, StatusMessage, UID, Mutag, Solek, Manpik, CardNumber, TranType, Amount, CreditTerms, Payments, FirstPaymentAmount, OtherPaymentAmount, IssuerAuthNum, AuthCodeManpik, Currency, TranCode, CardName, ExpDate, AdditionalInfo, TransResultJSON, RetStr, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the request without blocking. The userState given here comes back unchanged in
        ''' the event arguments, which is how several calls in flight on one client can be told
        ''' apart.
        ''' </summary>
        Public Overloads Sub OBMENO_mFlex_RetrieveTransactionByVUIDAsync(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByVal VUID As String, ByVal EntryMode As String, ByVal mNote As String, ByVal cNote As String, ByVal Status As String, ByVal StatusMessage As String, ByVal UID As String, ByVal Mutag As String, ByVal Solek As String, ByVal Manpik As String, ByVal CardNumber As String, ByVal TranType As String, ByVal Amount As String, ByVal CreditTerms As String, ByVal Payments As String, ByVal FirstPaymentAmount As String, ByVal OtherPaymentAmount As String, ByVal IssuerAuthNum As String, ByVal AuthCodeManpik As String, ByVal Currency As String, ByVal TranCode As String, ByVal CardName As String, ByVal ExpDate As String, ByVal AdditionalInfo As String, ByVal TransResultJSON As String, ByVal RetStr As String, ByVal userState As Object)
            ' The callback delegate is created on the first async call and stored in the field, so
            ' later calls reuse that one delegate instead of allocating a new one each time.
            If (Me.OBMENO_mFlex_RetrieveTransactionByVUIDOperationCompleted Is Nothing) Then
                Me.OBMENO_mFlex_RetrieveTransactionByVUIDOperationCompleted = AddressOf Me.OnOBMENO_mFlex_RetrieveTransactionByVUIDOperationCompleted
            End If
            ' The same 29-element array as in the blocking call is serialized. When the response
            ' or an error arrives, the cached delegate is called with an InvokeCompletedEventArgs,
            ' and any failure is carried in its Error rather than thrown from this call.
            Me.InvokeAsync("OBMENO_mFlex_RetrieveTransactionByVUID", New Object() {TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, VUID, EntryMode, mNote, cNote, Status, StatusMessage, UID, Mutag, Solek, Manpik, CardNumber, TranType, Amount, CreditTerms, Payments, FirstPaymentAmount, OtherPaymentAmount, IssuerAuthNum, AuthCodeManpik, Currency, TranCode, CardName, ExpDate, AdditionalInfo, TransResultJSON, RetStr}, Me.OBMENO_mFlex_RetrieveTransactionByVUIDOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Takes Object because the SendOrPostCallback delegate has that signature. The cast below
        ''' relies on InvokeAsync being what calls this handler.
        ''' </summary>
        Private Sub OnOBMENO_mFlex_RetrieveTransactionByVUIDOperationCompleted(ByVal arg As Object)
            ' Tests the event's backing field, so no argument object is built when nobody has
            ' subscribed; in that case the completion is simply dropped.
            If (Not (Me.OBMENO_mFlex_RetrieveTransactionByVUIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState pass through as received. Subscribers
                ' should check Error and Cancelled before relying on the results.
                RaiseEvent OBMENO_mFlex_RetrieveTransactionByVUIDCompleted(Me, New OBMENO_mFlex_RetrieveTransactionByVUIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Uses the same document/literal wrapped binding as the retrieve call. Only eight
        ''' parameters are ByRef here; Amount, Currency, EntryMode and TranType are ByVal, so they
        ''' are sent but never read back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_mFlex_DoSimpleTransaction", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_mFlex_DoSimpleTransaction(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByRef VUID As String, ByVal Amount As String, ByVal Currency As String, ByVal EntryMode As String, ByVal TranType As String, ByRef Status As String, ByRef StatusMessage As String, ByRef CardNumber As String, ByRef mNote As String, ByRef cNote As String, ByRef AdditionalInfo As String, ByRef RetStr As String) As Integer
            ' All 15 parameters are kept in declared order, ByVal and ByRef mixed, since the
            ' wrapped element lists them as children in exactly that sequence.
            Dim results() As Object = Me.Invoke("OBMENO_mFlex_DoSimpleTransaction", New Object() {TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, VUID, Amount, Currency, EntryMode, TranType, Status, StatusMessage, CardNumber, mNote, cNote, AdditionalInfo, RetStr})
            ' The ByRef parameters are VUID, Status, StatusMessage, CardNumber, mNote, cNote,
            ' AdditionalInfo and RetStr, and they take results(1) to results(8) in that order. For
            ' example, Status is the ninth parameter but results(2), because the four ByVal
            ' parameters between it and VUID have no slot.
            VUID = CType(results(1),String)
            Status = CType(results(2),String)
            StatusMessage = CType(results(3),String)
            CardNumber = CType(results(4),String)
            mNote = CType(results(5),String)
            cNote = CType(results(6),String)
            AdditionalInfo = CType(results(7),String)
            RetStr = CType(results(8),String)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing userState. Callers that start several of these calls at once and
        ''' need to match each completion to its request should use the next overload instead.
        ''' </summary>
        Public Overloads Sub OBMENO_mFlex_DoSimpleTransactionAsync(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByVal VUID As String, ByVal Amount As String, ByVal Currency As String, ByVal EntryMode As String, ByVal TranType As String, ByVal Status As String, ByVal StatusMessage As String, ByVal CardNumber As String, ByVal mNote As String, ByVal cNote As String, ByVal AdditionalInfo As String, ByVal RetStr As String)
            Me.OBMENO_mFlex_DoSimpleTransactionAsync(TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, VUID, Amount, Currency, EntryMode, TranType, Status, StatusMessage, CardNumber, mNote, cNote, AdditionalInfo, RetStr, Nothing)
        End Sub
        
        ''' <summary>
        ''' Values passed for output-only fields such as Status are still sent, since the request
        ''' carries every parameter. The results arrive only through the completed event.
        ''' </summary>
        Public Overloads Sub OBMENO_mFlex_DoSimpleTransactionAsync(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByVal VUID As String, ByVal Amount As String, ByVal Currency As String, ByVal EntryMode As String, ByVal TranType As String, ByVal Status As String, ByVal StatusMessage As String, ByVal CardNumber As String, ByVal mNote As String, ByVal cNote As String, ByVal AdditionalInfo As String, ByVal RetStr As String, ByVal userState As Object)
            If (Me.OBMENO_mFlex_DoSimpleTransactionOperationCompleted Is Nothing) Then
                Me.OBMENO_mFlex_DoSimpleTransactionOperationCompleted = AddressOf Me.OnOBMENO_mFlex_DoSimpleTransactionOperationCompleted
            End If
            ' The operation name string must match the blocking function's SOAP operation, because
            ' InvokeAsync looks up the call's metadata by that name.
            Me.InvokeAsync("OBMENO_mFlex_DoSimpleTransaction", New Object() {TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, VUID, Amount, Currency, EntryMode, TranType, Status, StatusMessage, CardNumber, mNote, cNote, AdditionalInfo, RetStr}, Me.OBMENO_mFlex_DoSimpleTransactionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Follows the same pattern as the retrieve handler: it raises the DoSimpleTransaction
        ''' event only when someone is subscribed, wrapping results, error, cancellation flag and
        ''' userState.
        ''' </summary>
        Private Sub OnOBMENO_mFlex_DoSimpleTransactionOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_mFlex_DoSimpleTransactionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OBMENO_mFlex_DoSimpleTransactionCompleted(Me, New OBMENO_mFlex_DoSimpleTransactionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes three parameters, and only the last is ByRef. The value held in WSV on entry
        ''' travels in the request, and the reply replaces it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/_ZG_WSV", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function _ZG_WSV(ByVal TN As String, ByVal TP As String, ByRef WSV As String) As Integer
            ' The response array has two used slots: 0 for the integer return and 1 for WSV.
            Dim results() As Object = Me.Invoke("_ZG_WSV", New Object() {TN, TP, WSV})
            WSV = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState to the full overload.
        ''' </summary>
        Public Overloads Sub _ZG_WSVAsync(ByVal TN As String, ByVal TP As String, ByVal WSV As String)
            Me._ZG_WSVAsync(TN, TP, WSV, Nothing)
        End Sub
        
        ''' <summary>
        ''' Creates and caches the completion delegate on first use, then starts the three-argument
        ''' request without blocking.
        ''' </summary>
        Public Overloads Sub _ZG_WSVAsync(ByVal TN As String, ByVal TP As String, ByVal WSV As String, ByVal userState As Object)
            If (Me._ZG_WSVOperationCompleted Is Nothing) Then
                Me._ZG_WSVOperationCompleted = AddressOf Me.On_ZG_WSVOperationCompleted
            End If
            Me.InvokeAsync("_ZG_WSV", New Object() {TN, TP, WSV}, Me._ZG_WSVOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the _ZG_WSV completed event only if a handler is attached, with the response
        ''' array, error, cancellation flag and userState passed through.
        ''' </summary>
        Private Sub On_ZG_WSVOperationCompleted(ByVal arg As Object)
            If (Not (Me._ZG_WSVCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent _ZG_WSVCompleted(Me, New _ZG_WSVCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Two ByRef parameters follow two ByVal ones, so ST maps to results(1) and ED to
        ''' results(2). The order of the assignments does not matter, only their indices.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/_ZG_HST", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function _ZG_HST(ByVal TN As String, ByVal TP As String, ByRef ST As String, ByRef ED As String) As Integer
            Dim results() As Object = Me.Invoke("_ZG_HST", New Object() {TN, TP, ST, ED})
            ST = CType(results(1),String)
            ED = CType(results(2),String)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards to the full overload with Nothing as userState.
        ''' </summary>
        Public Overloads Sub _ZG_HSTAsync(ByVal TN As String, ByVal TP As String, ByVal ST As String, ByVal ED As String)
            Me._ZG_HSTAsync(TN, TP, ST, ED, Nothing)
        End Sub
        
        ''' <summary>
        ''' ST and ED are ByVal here because their returned values arrive in the event arguments
        ''' instead of the caller's variables.
        ''' </summary>
        Public Overloads Sub _ZG_HSTAsync(ByVal TN As String, ByVal TP As String, ByVal ST As String, ByVal ED As String, ByVal userState As Object)
            If (Me._ZG_HSTOperationCompleted Is Nothing) Then
                Me._ZG_HSTOperationCompleted = AddressOf Me.On_ZG_HSTOperationCompleted
            End If
            Me.InvokeAsync("_ZG_HST", New Object() {TN, TP, ST, ED}, Me._ZG_HSTOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Skips building event arguments when the completed event has no subscriber.
        ''' </summary>
        Private Sub On_ZG_HSTOperationCompleted(ByVal arg As Object)
            If (Not (Me._ZG_HSTCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent _ZG_HSTCompleted(Me, New _ZG_HSTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The five leading parameters are ByVal and the last two ByRef. TN, TP, OP, rTN and rTM
        ''' are only sent; ASM comes back in results(1) and ED in results(2).
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/_ZG_ASM", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function _ZG_ASM(ByVal TN As String, ByVal TP As String, ByVal OP As String, ByVal rTN As String, ByVal rTM As String, ByRef ASM As String, ByRef ED As String) As Integer
            ' The request array holds all seven values in declared order, so the wrapped element
            ' lists them in that sequence.
            Dim results() As Object = Me.Invoke("_ZG_ASM", New Object() {TN, TP, OP, rTN, rTM, ASM, ED})
            ASM = CType(results(1),String)
            ED = CType(results(2),String)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub _ZG_ASMAsync(ByVal TN As String, ByVal TP As String, ByVal OP As String, ByVal rTN As String, ByVal rTM As String, ByVal ASM As String, ByVal ED As String)
            Me._ZG_ASMAsync(TN, TP, OP, rTN, rTM, ASM, ED, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches the _ZG_ASM completion delegate on first use, then starts the seven-argument
        ''' request.
        ''' </summary>
        Public Overloads Sub _ZG_ASMAsync(ByVal TN As String, ByVal TP As String, ByVal OP As String, ByVal rTN As String, ByVal rTM As String, ByVal ASM As String, ByVal ED As String, ByVal userState As Object)
            If (Me._ZG_ASMOperationCompleted Is Nothing) Then
                Me._ZG_ASMOperationCompleted = AddressOf Me.On_ZG_ASMOperationCompleted
            End If
            Me.InvokeAsync("_ZG_ASM", New Object() {TN, TP, OP, rTN, rTM, ASM, ED}, Me._ZG_ASMOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the _ZG_ASM completed event when subscribed, passing error and cancellation state
        ''' along with the results.
        ''' </summary>
        Private Sub On_ZG_ASMOperationCompleted(ByVal arg As Object)
            If (Not (Me._ZG_ASMCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent _ZG_ASMCompleted(Me, New _ZG_ASMCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' DTF and ED are both ByRef after two ByVal parameters, which places DTF at results(1) and
        ''' ED at results(2).
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/_ZG_CTF", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function _ZG_CTF(ByVal TN As String, ByVal TP As String, ByRef DTF As String, ByRef ED As String) As Integer
            ' Both ByRef values are sent with their current contents before being overwritten from
            ' the response.
            Dim results() As Object = Me.Invoke("_ZG_CTF", New Object() {TN, TP, DTF, ED})
            DTF = CType(results(1),String)
            ED = CType(results(2),String)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub _ZG_CTFAsync(ByVal TN As String, ByVal TP As String, ByVal DTF As String, ByVal ED As String)
            Me._ZG_CTFAsync(TN, TP, DTF, ED, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches the _ZG_CTF completion delegate on first use and starts the request.
        ''' </summary>
        Public Overloads Sub _ZG_CTFAsync(ByVal TN As String, ByVal TP As String, ByVal DTF As String, ByVal ED As String, ByVal userState As Object)
            If (Me._ZG_CTFOperationCompleted Is Nothing) Then
                Me._ZG_CTFOperationCompleted = AddressOf Me.On_ZG_CTFOperationCompleted
            End If
            Me.InvokeAsync("_ZG_CTF", New Object() {TN, TP, DTF, ED}, Me._ZG_CTFOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the _ZG_CTF completed event only if a handler is attached.
        ''' </summary>
        Private Sub On_ZG_CTFOperationCompleted(ByVal arg As Object)
            If (Not (Me._ZG_CTFCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent _ZG_CTFCompleted(Me, New _ZG_CTFCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ZPF carries XmlElementAttribute with DataType base64Binary, so the serializer writes the
        ''' whole byte array as one base64 text element. ED is the only ByRef parameter, so it is
        ''' results(1) even though it is the fifth parameter.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/_ZG_TKR", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function _ZG_TKR(ByVal TN As String, ByVal TP As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal ZPF() As Byte, ByVal AN As String, ByRef ED As String) As Integer
            ' The byte array goes into the request as is, and its contents are encoded when the
            ' message is serialized.
            Dim results() As Object = Me.Invoke("_ZG_TKR", New Object() {TN, TP, ZPF, AN, ED})
            ED = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub _ZG_TKRAsync(ByVal TN As String, ByVal TP As String, ByVal ZPF() As Byte, ByVal AN As String, ByVal ED As String)
            Me._ZG_TKRAsync(TN, TP, ZPF, AN, ED, Nothing)
        End Sub
        
        ''' <summary>
        ''' This overload carries no XmlElement attribute. InvokeAsync finds the operation by its
        ''' string name, so the base64 rule declared on the blocking function governs how ZPF is
        ''' written here too.
        ''' </summary>
        Public Overloads Sub _ZG_TKRAsync(ByVal TN As String, ByVal TP As String, ByVal ZPF() As Byte, ByVal AN As String, ByVal ED As String, ByVal userState As Object)
            If (Me._ZG_TKROperationCompleted Is Nothing) Then
                Me._ZG_TKROperationCompleted = AddressOf Me.On_ZG_TKROperationCompleted
            End If
            Me.InvokeAsync("_ZG_TKR", New Object() {TN, TP, ZPF, AN, ED}, Me._ZG_TKROperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the _ZG_TKR completed event only when subscribed.
        ''' </summary>
        Private Sub On_ZG_TKROperationCompleted(ByVal arg As Object)
            If (Not (Me._ZG_TKRCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent _ZG_TKRCompleted(Me, New _ZG_TKRCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' OC is an Integer and is written as an XML integer, not a string. For example, LF is the
        ''' fourth parameter and ByRef, WC the fifth and ByVal, and ED the sixth and ByRef. So LF
        ''' takes results(1), WC gets no slot, and ED takes results(2).
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/_ZG_CMN", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function _ZG_CMN(ByVal TN As String, ByVal TP As String, ByVal OC As Integer, ByRef LF As String, ByVal WC As String, ByRef ED As String) As Integer
            ' OC is boxed into the object array and is converted back by the serializer using the
            ' method's declared parameter type.
            Dim results() As Object = Me.Invoke("_ZG_CMN", New Object() {TN, TP, OC, LF, WC, ED})
            LF = CType(results(1),String)
            ED = CType(results(2),String)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub _ZG_CMNAsync(ByVal TN As String, ByVal TP As String, ByVal OC As Integer, ByVal LF As String, ByVal WC As String, ByVal ED As String)
            Me._ZG_CMNAsync(TN, TP, OC, LF, WC, ED, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches the _ZG_CMN completion delegate on first use, then starts the six-argument
        ''' request.
        ''' </summary>
        Public Overloads Sub _ZG_CMNAsync(ByVal TN As String, ByVal TP As String, ByVal OC As Integer, ByVal LF As String, ByVal WC As String, ByVal ED As String, ByVal userState As Object)
            If (Me._ZG_CMNOperationCompleted Is Nothing) Then
                Me._ZG_CMNOperationCompleted = AddressOf Me.On_ZG_CMNOperationCompleted
            End If
            Me.InvokeAsync("_ZG_CMN", New Object() {TN, TP, OC, LF, WC, ED}, Me._ZG_CMNOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the _ZG_CMN completed event when subscribed, passing results, error, cancellation
        ''' flag and userState.
        ''' </summary>
        Private Sub On_ZG_CMNOperationCompleted(ByVal arg As Object)
            If (Not (Me._ZG_CMNCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent _ZG_CMNCompleted(Me, New _ZG_CMNCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Of eight parameters, only the last, EM, is ByRef, so the response's results(1) is EM and
        ''' the seven values before it are only sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/_ZG_TE", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function _ZG_TE(ByVal TN As String, ByVal TP As String, ByVal T2 As String, ByVal SQ As String, ByVal ST As String, ByVal MS As String, ByVal MB As String, ByRef EM As String) As Integer
            ' EM's incoming value is sent with the others, as every ByRef parameter is.
            Dim results() As Object = Me.Invoke("_ZG_TE", New Object() {TN, TP, T2, SQ, ST, MS, MB, EM})
            EM = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub _ZG_TEAsync(ByVal TN As String, ByVal TP As String, ByVal T2 As String, ByVal SQ As String, ByVal ST As String, ByVal MS As String, ByVal MB As String, ByVal EM As String)
            Me._ZG_TEAsync(TN, TP, T2, SQ, ST, MS, MB, EM, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches the _ZG_TE completion delegate on first use, then starts the request.
        ''' </summary>
        Public Overloads Sub _ZG_TEAsync(ByVal TN As String, ByVal TP As String, ByVal T2 As String, ByVal SQ As String, ByVal ST As String, ByVal MS As String, ByVal MB As String, ByVal EM As String, ByVal userState As Object)
            If (Me._ZG_TEOperationCompleted Is Nothing) Then
                Me._ZG_TEOperationCompleted = AddressOf Me.On_ZG_TEOperationCompleted
            End If
            Me.InvokeAsync("_ZG_TE", New Object() {TN, TP, T2, SQ, ST, MS, MB, EM}, Me._ZG_TEOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the _ZG_TE completed event only if a handler is attached.
        ''' </summary>
        Private Sub On_ZG_TEOperationCompleted(ByVal arg As Object)
            If (Not (Me._ZG_TECompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent _ZG_TECompleted(Me, New _ZG_TECompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' TS and TU are Long ByRef parameters and are read back at results(1) and results(2). EM
        ''' follows them at results(3).
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/_ZG_DTF", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function _ZG_DTF(ByVal TN As String, ByVal TP As String, ByVal AN As String, ByVal TL As String, ByRef TS As Long, ByRef TU As Long, ByRef EM As String) As Integer
            ' The two Long values are boxed into the object array alongside the strings.
            Dim results() As Object = Me.Invoke("_ZG_DTF", New Object() {TN, TP, AN, TL, TS, TU, EM})
            ' CType unboxes the response values. An empty slot becomes 0, so a zero here cannot be
            ' told apart from a missing value.
            TS = CType(results(1),Long)
            TU = CType(results(2),Long)
            EM = CType(results(3),String)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState; TS and TU are passed ByVal since the results arrive
        ''' in the event.
        ''' </summary>
        Public Overloads Sub _ZG_DTFAsync(ByVal TN As String, ByVal TP As String, ByVal AN As String, ByVal TL As String, ByVal TS As Long, ByVal TU As Long, ByVal EM As String)
            Me._ZG_DTFAsync(TN, TP, AN, TL, TS, TU, EM, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches the _ZG_DTF completion delegate on first use, then starts the seven-argument
        ''' request.
        ''' </summary>
        Public Overloads Sub _ZG_DTFAsync(ByVal TN As String, ByVal TP As String, ByVal AN As String, ByVal TL As String, ByVal TS As Long, ByVal TU As Long, ByVal EM As String, ByVal userState As Object)
            If (Me._ZG_DTFOperationCompleted Is Nothing) Then
                Me._ZG_DTFOperationCompleted = AddressOf Me.On_ZG_DTFOperationCompleted
            End If
            Me.InvokeAsync("_ZG_DTF", New Object() {TN, TP, AN, TL, TS, TU, EM}, Me._ZG_DTFOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the _ZG_DTF completed event when subscribed.
        ''' </summary>
        Private Sub On_ZG_DTFOperationCompleted(ByVal arg As Object)
            If (Not (Me._ZG_DTFCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent _ZG_DTFCompleted(Me, New _ZG_DTFCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Has the same two-slot shape as _ZG_WSV: okRes is sent with its current value and
        ''' replaced from results(1).
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/_ZG_AshV", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function _ZG_AshV(ByVal TN As String, ByVal TP As String, ByRef okRes As String) As Integer
            ' The response array is indexed by position, with slot 0 holding the integer return.
            Dim results() As Object = Me.Invoke("_ZG_AshV", New Object() {TN, TP, okRes})
            okRes = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub _ZG_AshVAsync(ByVal TN As String, ByVal TP As String, ByVal okRes As String)
            Me._ZG_AshVAsync(TN, TP, okRes, Nothing)
        End Sub
        
        ''' <summary>
        ''' Stores the handler in the _ZG_AshV delegate field on first use, as the other operations
        ''' do, then starts the request without blocking.
        ''' </summary>
        Public Overloads Sub _ZG_AshVAsync(ByVal TN As String, ByVal TP As String, ByVal okRes As String, ByVal userState As Object)
            If (Me._ZG_AshVOperationCompleted Is Nothing) Then
                Me._ZG_AshVOperationCompleted = AddressOf Me.On_ZG_AshVOperationCompleted
            End If
            Me.InvokeAsync("_ZG_AshV", New Object() {TN, TP, okRes}, Me._ZG_AshVOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
