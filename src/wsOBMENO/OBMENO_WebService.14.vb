' Turns operations of a remote SOAP service into ordinary method calls: a card transaction
' request, single and batched transaction submissions (as separate fields, as one text buffer or
' as a zipped byte array), retrieval of their results, OBMENO_ezCountDoc and
' OBMENO_TransmitGetDUMP. Every operation follows one pattern. A blocking function passes its
' arguments to the inherited Invoke and unpacks the returned object array. A pair of Async
' overloads passes the same array to InvokeAsync with a per-operation callback delegate, which is
' created on first use and kept for the instance. A private handler then turns the finished call
' into the operation's Completed event. The result calls take the same TerminalNum, Password and
' TransactionID arguments as the put calls.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsOBMENO
    
    Partial Public Class OBMENO_WebService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The attribute fixes the SOAPAction header and the request and response namespaces. In
        ''' literal, wrapped style the request body is one element named after the operation, with
        ''' one child per parameter, named exactly as the parameter and in declared order. Renaming
        ''' or reordering parameters here therefore changes the XML sent, while every caller still
        ''' compiles. Parameter spellings differ between operations (TerminalNUM here, TerminalNum
        ''' in the result calls), and element names follow them case for case.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_CC_TransactionRequest", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_CC_TransactionRequest(ByVal TerminalNUM As String, ByVal Password As String, ByVal J_Prm As Integer, ByVal CardNum As String, ByVal CardExpiry As String, ByVal TransSum As Double, ByVal TransPoints As Double, ByVal NumOfPayments As Integer, ByVal FirstPayment As Double, ByVal AnyOtherPayment As Double, ByVal CreditType As Integer, ByVal TransCurrency As String, ByVal ApprovalCode As String, ByVal Last4Digits As String, ByVal CVV2 As String, ByVal ID As String, ByVal ISO_Currency As String, ByVal Z_Prm As String, ByVal Q_Prm As String, ByVal R_Prm As String, ByVal TransRef As String, ByVal CreateToken As Integer, ByRef TransactionID As String, ByRef Answer As String, ByRef ErrorDescription As String, ByRef MerchantNote As String, ByRef ClientNote As String, ByRef Token As String) As Integer
            ' Invoke finds the operation's metadata by this name string, so the string has to stay
            ' equal to the function's name. All 28 values go out, including the six ByRef ones,
            ' which are sent with whatever the caller holds and are then overwritten from the
            ' response. A SOAP fault or transport failure surfaces as an exception from Invoke
            ' before any ByRef argument is touched.
            Dim results() As Object = Me.Invoke("OBMENO_CC_TransactionRequest", New Object() {TerminalNUM, Password, J_Prm, CardNum, CardExpiry, TransSum, TransPoints, NumOfPayments, FirstPayment, AnyOtherPayment, CreditType, TransCurrency, ApprovalCode, Last4Digits, CVV2, ID, ISO_Currency, Z_Prm, Q_Prm, R_Prm, TransRef, CreateToken, TransactionID, Answer, ErrorDescription, MerchantNote, ClientNote, Token})
            ' The response array holds the return value at index 0 and then the ByRef parameters
            ' in declared order, so TransactionID is at 1 and Token at 6. Inserting or moving a
            ' ByRef parameter shifts every index after it.
            TransactionID = CType(results(1),String)
            Answer = CType(results(2),String)
            ErrorDescription = CType(results(3),String)
            MerchantNote = CType(results(4),String)
            ClientNote = CType(results(5),String)
            Token = CType(results(6),String)
            ' The status integer is unboxed and returned as it came from the service; nothing here
            ' interprets its value.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState. The six reply fields are ByVal in this shape, so their
        ''' values are only sent, and the replies arrive in the Completed event's results instead.
        ''' </summary>
        Public Overloads Sub OBMENO_CC_TransactionRequestAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal J_Prm As Integer, ByVal CardNum As String, ByVal CardExpiry As String, ByVal TransSum As Double, ByVal TransPoints As Double, ByVal NumOfPayments As Integer, ByVal FirstPayment As Double, ByVal AnyOtherPayment As Double, ByVal CreditType As Integer, ByVal TransCurrency As String, ByVal ApprovalCode As String, ByVal Last4Digits As String, ByVal CVV2 As String, ByVal ID As String, ByVal ISO_Currency As String, ByVal Z_Prm As String, ByVal Q_Prm As String, ByVal R_Prm As String, ByVal TransRef As String, ByVal CreateToken As Integer, ByVal TransactionID As String, ByVal Answer As String, ByVal ErrorDescription As String, ByVal MerchantNote As String, ByVal ClientNote As String, ByVal Token As String)
            Me.OBMENO_CC_TransactionRequestAsync(TerminalNUM, Password, J_Prm, CardNum, CardExpiry, TransSum, TransPoints, NumOfPayments, FirstPayment, AnyOtherPayment, CreditType, TransCurrency, ApprovalCode, Last4Digits, CVV2, ID, ISO_Currency, Z_Prm, Q_Prm, R_Prm, TransRef, CreateToken, TransactionID, Answer, ErrorDescription, MerchantNote, ClientNote, Token, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; the outcome comes later through OBMENO_CC_TransactionRequestCompleted.
        ''' userState is carried through to that event's UserState and is also what CancelAsync
        ''' takes to cancel this call.
        ''' </summary>
        Public Overloads Sub OBMENO_CC_TransactionRequestAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal J_Prm As Integer, ByVal CardNum As String, ByVal CardExpiry As String, ByVal TransSum As Double, ByVal TransPoints As Double, ByVal NumOfPayments As Integer, ByVal FirstPayment As Double, ByVal AnyOtherPayment As Double, ByVal CreditType As Integer, ByVal TransCurrency As String, ByVal ApprovalCode As String, ByVal Last4Digits As String, ByVal CVV2 As String, ByVal ID As String, ByVal ISO_Currency As String, ByVal Z_Prm As String, ByVal Q_Prm As String, ByVal R_Prm As String, ByVal TransRef As String, ByVal CreateToken As Integer, ByVal TransactionID As String, ByVal Answer As String, ByVal ErrorDescription As String, ByVal MerchantNote As String, ByVal ClientNote As String, ByVal Token As String, ByVal userState As Object)
            ' The callback delegate is built once and cached in the field, so every asynchronous
            ' call of this operation on the instance shares it.
            If (Me.OBMENO_CC_TransactionRequestOperationCompleted Is Nothing) Then
                Me.OBMENO_CC_TransactionRequestOperationCompleted = AddressOf Me.OnOBMENO_CC_TransactionRequestOperationCompleted
            End If
            ' InvokeAsync reads the same operation metadata by name as Invoke, so the name and
            ' argument order must match the blocking function exactly. Completion is posted
            ' through the asynchronous operation created for this call, so in a UI application the
            ' handler runs on the thread that started it.
            Me.InvokeAsync("OBMENO_CC_TransactionRequest", New Object() {TerminalNUM, Password, J_Prm, CardNum, CardExpiry, TransSum, TransPoints, NumOfPayments, FirstPayment, AnyOtherPayment, CreditType, TransCurrency, ApprovalCode, Last4Digits, CVV2, ID, ISO_Currency, Z_Prm, Q_Prm, R_Prm, TransRef, CreateToken, TransactionID, Answer, ErrorDescription, MerchantNote, ClientNote, Token}, Me.OBMENO_CC_TransactionRequestOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when InvokeAsync finishes, whether it succeeded, failed or was cancelled. When
        ''' nobody has subscribed to the event, the outcome, including any error, is dropped and
        ''' nothing is raised.
        ''' </summary>
        Private Sub OnOBMENO_CC_TransactionRequestOperationCompleted(ByVal arg As Object)
            ' Tests the event's backing field, which Visual Basic names after the event with an
            ' Event suffix; it is Nothing until a handler is attached.
            If (Not (Me.OBMENO_CC_TransactionRequestCompletedEvent) Is Nothing) Then
                ' InvokeAsync passes its completion data as InvokeCompletedEventArgs. Its Results
                ' array has the blocking call's layout: index 0 for the status, then the six reply
                ' strings.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are forwarded unchanged. A handler
                ' should check Error and Cancelled before reading results, because results only
                ' exist for a call that completed.
                RaiseEvent OBMENO_CC_TransactionRequestCompleted(Me, New OBMENO_CC_TransactionRequestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This call differs from OBMENO_PutMultiTransactionRequest_INTIN only in the operation name
        ''' and SOAPAction, and the arguments are identical. Exchanging the two names still compiles
        ''' but sends the request to the other operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_PutTransactionRequest_INTIN", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_PutTransactionRequest_INTIN(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal IntIN As String) As Integer
            ' Four strings go out, and no parameter is ByRef, so the response array carries only
            ' the status at index 0.
            Dim results() As Object = Me.Invoke("OBMENO_PutTransactionRequest_INTIN", New Object() {TerminalNUM, Password, TransactionID, IntIN})
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Starts the put without a user state by forwarding Nothing.
        ''' </summary>
        Public Overloads Sub OBMENO_PutTransactionRequest_INTINAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal IntIN As String)
            Me.OBMENO_PutTransactionRequest_INTINAsync(TerminalNUM, Password, TransactionID, IntIN, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; the status arrives later in
        ''' OBMENO_PutTransactionRequest_INTINCompleted, with userState handed back as UserState.
        ''' </summary>
        Public Overloads Sub OBMENO_PutTransactionRequest_INTINAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal IntIN As String, ByVal userState As Object)
            ' This operation's cached callback field, filled on the first asynchronous call and
            ' reused afterwards.
            If (Me.OBMENO_PutTransactionRequest_INTINOperationCompleted Is Nothing) Then
                Me.OBMENO_PutTransactionRequest_INTINOperationCompleted = AddressOf Me.OnOBMENO_PutTransactionRequest_INTINOperationCompleted
            End If
            ' The name string picks up the SOAPAction from the attribute on the blocking function
            ' of that name, so the two must agree.
            Me.InvokeAsync("OBMENO_PutTransactionRequest_INTIN", New Object() {TerminalNUM, Password, TransactionID, IntIN}, Me.OBMENO_PutTransactionRequest_INTINOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' When no handler is attached to the event, the completed call, including any error, is
        ''' discarded.
        ''' </summary>
        Private Sub OnOBMENO_PutTransactionRequest_INTINOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_PutTransactionRequest_INTINCompletedEvent) Is Nothing) Then
                ' The completion data comes from InvokeAsync; Results(0) is the boxed status.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OBMENO_PutTransactionRequest_INTINCompleted(Me, New OBMENO_PutTransactionRequest_INTINCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The arguments are the same as OBMENO_PutTransactionRequest_INTIN; only the operation name
        ''' passed to Invoke and the SOAPAction tell the two apart, and they must match each other.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_PutMultiTransactionRequest_INTIN", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_PutMultiTransactionRequest_INTIN(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal IntIN As String) As Integer
            ' The response has no ByRef values, so index 0 is the only entry read.
            Dim results() As Object = Me.Invoke("OBMENO_PutMultiTransactionRequest_INTIN", New Object() {TerminalNUM, Password, TransactionID, IntIN})
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState.
        ''' </summary>
        Public Overloads Sub OBMENO_PutMultiTransactionRequest_INTINAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal IntIN As String)
            Me.OBMENO_PutMultiTransactionRequest_INTINAsync(TerminalNUM, Password, TransactionID, IntIN, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; the status is raised later through
        ''' OBMENO_PutMultiTransactionRequest_INTINCompleted.
        ''' </summary>
        Public Overloads Sub OBMENO_PutMultiTransactionRequest_INTINAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal IntIN As String, ByVal userState As Object)
            ' The delegate is created only once per instance, so repeated calls do not rebuild it.
            If (Me.OBMENO_PutMultiTransactionRequest_INTINOperationCompleted Is Nothing) Then
                Me.OBMENO_PutMultiTransactionRequest_INTINOperationCompleted = AddressOf Me.OnOBMENO_PutMultiTransactionRequest_INTINOperationCompleted
            End If
            ' Because the argument list matches OBMENO_PutTransactionRequest_INTINAsync, this name
            ' string alone decides which service operation receives the values.
            Me.InvokeAsync("OBMENO_PutMultiTransactionRequest_INTIN", New Object() {TerminalNUM, Password, TransactionID, IntIN}, Me.OBMENO_PutMultiTransactionRequest_INTINOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Swallows the outcome when the event has no subscribers.
        ''' </summary>
        Private Sub OnOBMENO_PutMultiTransactionRequest_INTINOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_PutMultiTransactionRequest_INTINCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are forwarded so a handler can tell a failed or cancelled
                ' call from a returned status.
                RaiseEvent OBMENO_PutMultiTransactionRequest_INTINCompleted(Me, New OBMENO_PutMultiTransactionRequest_INTINCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This call takes much the same gateway data as OBMENO_CC_TransactionRequest, but in a
        ''' different order: CreditType comes before ApprovalCode, J_Prm comes after TransRef, and
        ''' the instalment fields are FixedPayment and NumOfFixedPayments. Several neighbouring
        ''' parameters share a type, so copying an argument list from one call to the other still
        ''' compiles but puts values in the wrong fields.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_PutTransactionRequest", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_PutTransactionRequest(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal CardNum As String, ByVal CardExpiry As String, ByVal TransSum As Double, ByVal TransPoints As Double, ByVal Last4Digits As String, ByVal CVV2 As String, ByVal ID As String, ByVal TransCurrency As String, ByVal ISO_Currency As String, ByVal CreditType As Integer, ByVal ApprovalCode As String, ByVal FirstPayment As Double, ByVal FixedPayment As Double, ByVal NumOfFixedPayments As Integer, ByVal TransRef As String, ByVal J_Prm As Integer, ByVal Z_Prm As String, ByVal Q_Prm As String, ByVal R_Prm As String) As Integer
            ' The 22 values go out in declared order, and that order is the element order in the
            ' request. No parameter is ByRef, so the response yields only the status.
            Dim results() As Object = Me.Invoke("OBMENO_PutTransactionRequest", New Object() {TerminalNUM, Password, TransactionID, CardNum, CardExpiry, TransSum, TransPoints, Last4Digits, CVV2, ID, TransCurrency, ISO_Currency, CreditType, ApprovalCode, FirstPayment, FixedPayment, NumOfFixedPayments, TransRef, J_Prm, Z_Prm, Q_Prm, R_Prm})
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState; the argument order matches the blocking function.
        ''' </summary>
        Public Overloads Sub OBMENO_PutTransactionRequestAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal CardNum As String, ByVal CardExpiry As String, ByVal TransSum As Double, ByVal TransPoints As Double, ByVal Last4Digits As String, ByVal CVV2 As String, ByVal ID As String, ByVal TransCurrency As String, ByVal ISO_Currency As String, ByVal CreditType As Integer, ByVal ApprovalCode As String, ByVal FirstPayment As Double, ByVal FixedPayment As Double, ByVal NumOfFixedPayments As Integer, ByVal TransRef As String, ByVal J_Prm As Integer, ByVal Z_Prm As String, ByVal Q_Prm As String, ByVal R_Prm As String)
            Me.OBMENO_PutTransactionRequestAsync(TerminalNUM, Password, TransactionID, CardNum, CardExpiry, TransSum, TransPoints, Last4Digits, CVV2, ID, TransCurrency, ISO_Currency, CreditType, ApprovalCode, FirstPayment, FixedPayment, NumOfFixedPayments, TransRef, J_Prm, Z_Prm, Q_Prm, R_Prm, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; the status arrives through OBMENO_PutTransactionRequestCompleted.
        ''' </summary>
        Public Overloads Sub OBMENO_PutTransactionRequestAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal CardNum As String, ByVal CardExpiry As String, ByVal TransSum As Double, ByVal TransPoints As Double, ByVal Last4Digits As String, ByVal CVV2 As String, ByVal ID As String, ByVal TransCurrency As String, ByVal ISO_Currency As String, ByVal CreditType As Integer, ByVal ApprovalCode As String, ByVal FirstPayment As Double, ByVal FixedPayment As Double, ByVal NumOfFixedPayments As Integer, ByVal TransRef As String, ByVal J_Prm As Integer, ByVal Z_Prm As String, ByVal Q_Prm As String, ByVal R_Prm As String, ByVal userState As Object)
            ' The callback delegate is created on the first call and reused afterwards.
            If (Me.OBMENO_PutTransactionRequestOperationCompleted Is Nothing) Then
                Me.OBMENO_PutTransactionRequestOperationCompleted = AddressOf Me.OnOBMENO_PutTransactionRequestOperationCompleted
            End If
            ' This array has to list the same 22 values in the same order as the blocking call,
            ' because InvokeAsync serializes it against that function's parameter list.
            Me.InvokeAsync("OBMENO_PutTransactionRequest", New Object() {TerminalNUM, Password, TransactionID, CardNum, CardExpiry, TransSum, TransPoints, Last4Digits, CVV2, ID, TransCurrency, ISO_Currency, CreditType, ApprovalCode, FirstPayment, FixedPayment, NumOfFixedPayments, TransRef, J_Prm, Z_Prm, Q_Prm, R_Prm}, Me.OBMENO_PutTransactionRequestOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' When no handler is attached, a fault from this put goes unreported.
        ''' </summary>
        Private Sub OnOBMENO_PutTransactionRequestOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_PutTransactionRequestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OBMENO_PutTransactionRequestCompleted(Me, New OBMENO_PutTransactionRequestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The parameter is spelled TerminalNum here, and the request element carries that exact
        ''' case.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_GetTransactionResults", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_GetTransactionResults(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByRef Answer As String, ByRef MerchantNote As String, ByRef ClientNote As String) As Integer
            ' Answer, MerchantNote and ClientNote are ByRef, so the caller's current values are
            ' sent in the request as well as replaced from the reply.
            Dim results() As Object = Me.Invoke("OBMENO_GetTransactionResults", New Object() {TerminalNum, Password, TransactionID, Answer, MerchantNote, ClientNote})
            ' Indexes follow the ByRef order: Answer at 1, MerchantNote at 2 and ClientNote at 3,
            ' with the status at 0.
            Answer = CType(results(1),String)
            MerchantNote = CType(results(2),String)
            ClientNote = CType(results(3),String)
            ' The notes are assigned before the status is returned, so they hold the reply's
            ' values even when the status signals a failure.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' The three note fields are ByVal here; the values received come back only as Results(1)
        ''' to Results(3) of the Completed event.
        ''' </summary>
        Public Overloads Sub OBMENO_GetTransactionResultsAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal Answer As String, ByVal MerchantNote As String, ByVal ClientNote As String)
            Me.OBMENO_GetTransactionResultsAsync(TerminalNum, Password, TransactionID, Answer, MerchantNote, ClientNote, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; the status and the notes arrive later through
        ''' OBMENO_GetTransactionResultsCompleted.
        ''' </summary>
        Public Overloads Sub OBMENO_GetTransactionResultsAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal Answer As String, ByVal MerchantNote As String, ByVal ClientNote As String, ByVal userState As Object)
            ' Cached callback for this operation, shared by all its asynchronous calls on the
            ' instance.
            If (Me.OBMENO_GetTransactionResultsOperationCompleted Is Nothing) Then
                Me.OBMENO_GetTransactionResultsOperationCompleted = AddressOf Me.OnOBMENO_GetTransactionResultsOperationCompleted
            End If
            ' The six values must stay in the blocking function's order for the notes to land in
            ' the right elements.
            Me.InvokeAsync("OBMENO_GetTransactionResults", New Object() {TerminalNum, Password, TransactionID, Answer, MerchantNote, ClientNote}, Me.OBMENO_GetTransactionResultsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' With no subscriber the fetched notes are discarded.
        ''' </summary>
        Private Sub OnOBMENO_GetTransactionResultsOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_GetTransactionResultsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event args wrap the raw Results array with the same index layout as the
                ' blocking call.
                RaiseEvent OBMENO_GetTransactionResultsCompleted(Me, New OBMENO_GetTransactionResultsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The base64Binary data type makes the byte array travel as base64 text inside the BinFile
        ''' element. For example, 3 bytes become 4 characters, so the payload grows by about a
        ''' third.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_PutMultiTransactionRequestZipFile", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_PutMultiTransactionRequestZipFile(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal BinFile() As Byte) As Integer
            ' The zipped bytes are sent as given; only a status comes back.
            Dim results() As Object = Me.Invoke("OBMENO_PutMultiTransactionRequestZipFile", New Object() {TerminalNUM, Password, TransactionID, BinFile})
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState.
        ''' </summary>
        Public Overloads Sub OBMENO_PutMultiTransactionRequestZipFileAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal BinFile() As Byte)
            Me.OBMENO_PutMultiTransactionRequestZipFileAsync(TerminalNUM, Password, TransactionID, BinFile, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; the status is raised through
        ''' OBMENO_PutMultiTransactionRequestZipFileCompleted.
        ''' </summary>
        Public Overloads Sub OBMENO_PutMultiTransactionRequestZipFileAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal BinFile() As Byte, ByVal userState As Object)
            ' Created on first use and then reused for every later call on this instance.
            If (Me.OBMENO_PutMultiTransactionRequestZipFileOperationCompleted Is Nothing) Then
                Me.OBMENO_PutMultiTransactionRequestZipFileOperationCompleted = AddressOf Me.OnOBMENO_PutMultiTransactionRequestZipFileOperationCompleted
            End If
            ' The byte array is handed over by reference and is encoded when the request is
            ' written, so changing it before the send happens can change what is sent.
            Me.InvokeAsync("OBMENO_PutMultiTransactionRequestZipFile", New Object() {TerminalNUM, Password, TransactionID, BinFile}, Me.OBMENO_PutMultiTransactionRequestZipFileOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Drops the completion when the event has no handlers.
        ''' </summary>
        Private Sub OnOBMENO_PutMultiTransactionRequestZipFileOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_PutMultiTransactionRequestZipFileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OBMENO_PutMultiTransactionRequestZipFileCompleted(Me, New OBMENO_PutMultiTransactionRequestZipFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' BinFile is ByRef, so it is both sent and received, both times as base64 text.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_GetMultiTransactionResultsZipFile", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_GetMultiTransactionResultsZipFile(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByRef BinFile() As Byte) As Integer
            ' The array the caller passes is encoded into the request too, so a large array passed
            ' in enlarges the request.
            Dim results() As Object = Me.Invoke("OBMENO_GetMultiTransactionResultsZipFile", New Object() {TerminalNum, Password, TransactionID, BinFile})
            ' The variable is pointed at the decoded array from the reply. The array the caller
            ' passed in is not modified; only the caller's reference changes.
            BinFile = CType(results(1),Byte())
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' BinFile is ByVal here, so the decoded reply bytes are available only as Results(1) of
        ''' the Completed event.
        ''' </summary>
        Public Overloads Sub OBMENO_GetMultiTransactionResultsZipFileAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal BinFile() As Byte)
            Me.OBMENO_GetMultiTransactionResultsZipFileAsync(TerminalNum, Password, TransactionID, BinFile, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; the outcome is raised through
        ''' OBMENO_GetMultiTransactionResultsZipFileCompleted.
        ''' </summary>
        Public Overloads Sub OBMENO_GetMultiTransactionResultsZipFileAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal BinFile() As Byte, ByVal userState As Object)
            ' Cached per instance, like the other operations' callbacks.
            If (Me.OBMENO_GetMultiTransactionResultsZipFileOperationCompleted Is Nothing) Then
                Me.OBMENO_GetMultiTransactionResultsZipFileOperationCompleted = AddressOf Me.OnOBMENO_GetMultiTransactionResultsZipFileOperationCompleted
            End If
            ' Uses the blocking function's name so that the base64 data type on its BinFile
            ' parameter also applies here.
            Me.InvokeAsync("OBMENO_GetMultiTransactionResultsZipFile", New Object() {TerminalNum, Password, TransactionID, BinFile}, Me.OBMENO_GetMultiTransactionResultsZipFileOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Without a subscriber, the downloaded bytes are lost.
        ''' </summary>
        Private Sub OnOBMENO_GetMultiTransactionResultsZipFileOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_GetMultiTransactionResultsZipFileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OBMENO_GetMultiTransactionResultsZipFileCompleted(Me, New OBMENO_GetMultiTransactionResultsZipFileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' RequestBuffer travels as one string. Any structure inside it is built by the caller, and
        ''' the serializer escapes characters such as less-than and ampersand, so the text arrives
        ''' unchanged.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_PutMultiTransactionRequest", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_PutMultiTransactionRequest(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal RequestBuffer As String) As Integer
            ' Four strings go out and only the status is read back.
            Dim results() As Object = Me.Invoke("OBMENO_PutMultiTransactionRequest", New Object() {TerminalNUM, Password, TransactionID, RequestBuffer})
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState.
        ''' </summary>
        Public Overloads Sub OBMENO_PutMultiTransactionRequestAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal RequestBuffer As String)
            Me.OBMENO_PutMultiTransactionRequestAsync(TerminalNUM, Password, TransactionID, RequestBuffer, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; the status is raised through
        ''' OBMENO_PutMultiTransactionRequestCompleted.
        ''' </summary>
        Public Overloads Sub OBMENO_PutMultiTransactionRequestAsync(ByVal TerminalNUM As String, ByVal Password As String, ByVal TransactionID As String, ByVal RequestBuffer As String, ByVal userState As Object)
            ' The callback field is filled once and shared by later calls.
            If (Me.OBMENO_PutMultiTransactionRequestOperationCompleted Is Nothing) Then
                Me.OBMENO_PutMultiTransactionRequestOperationCompleted = AddressOf Me.OnOBMENO_PutMultiTransactionRequestOperationCompleted
            End If
            ' The buffer is sent as a single element, escaped the same way as in the blocking
            ' call.
            Me.InvokeAsync("OBMENO_PutMultiTransactionRequest", New Object() {TerminalNUM, Password, TransactionID, RequestBuffer}, Me.OBMENO_PutMultiTransactionRequestOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The outcome is discarded when nobody listens to the event.
        ''' </summary>
        Private Sub OnOBMENO_PutMultiTransactionRequestOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_PutMultiTransactionRequestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OBMENO_PutMultiTransactionRequestCompleted(Me, New OBMENO_PutMultiTransactionRequestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Answer is ByRef, so the caller's value is sent along and then replaced by the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_GetMultiTransactionResults", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_GetMultiTransactionResults(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByRef Answer As String) As Integer
            ' Answer is the only ByRef parameter, so the response array has two entries: the
            ' status and the answer.
            Dim results() As Object = Me.Invoke("OBMENO_GetMultiTransactionResults", New Object() {TerminalNum, Password, TransactionID, Answer})
            ' Results(1) is the answer text from the reply.
            Answer = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Answer is ByVal in this shape; the reply text arrives only as Results(1) of the
        ''' Completed event.
        ''' </summary>
        Public Overloads Sub OBMENO_GetMultiTransactionResultsAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal Answer As String)
            Me.OBMENO_GetMultiTransactionResultsAsync(TerminalNum, Password, TransactionID, Answer, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; the reply comes through OBMENO_GetMultiTransactionResultsCompleted.
        ''' </summary>
        Public Overloads Sub OBMENO_GetMultiTransactionResultsAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransactionID As String, ByVal Answer As String, ByVal userState As Object)
            ' Delegate created on the first asynchronous call and kept for the instance.
            If (Me.OBMENO_GetMultiTransactionResultsOperationCompleted Is Nothing) Then
                Me.OBMENO_GetMultiTransactionResultsOperationCompleted = AddressOf Me.OnOBMENO_GetMultiTransactionResultsOperationCompleted
            End If
            ' Must use the same name and argument order as OBMENO_GetMultiTransactionResults.
            Me.InvokeAsync("OBMENO_GetMultiTransactionResults", New Object() {TerminalNum, Password, TransactionID, Answer}, Me.OBMENO_GetMultiTransactionResultsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' If no handler is attached, the answer fetched here is discarded.
        ''' </summary>
        Private Sub OnOBMENO_GetMultiTransactionResultsOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_GetMultiTransactionResultsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent OBMENO_GetMultiTransactionResultsCompleted(Me, New OBMENO_GetMultiTransactionResultsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' ezCountREQ goes out as one string, and ezCountANS is ByRef, so it is sent and then
        ''' overwritten.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_ezCountDoc", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_ezCountDoc(ByVal TerminalNum As String, ByVal Password As String, ByVal ezCountREQ As String, ByRef ezCountANS As String) As Integer
            ' The response array holds the status at 0 and ezCountANS at 1.
            Dim results() As Object = Me.Invoke("OBMENO_ezCountDoc", New Object() {TerminalNum, Password, ezCountREQ, ezCountANS})
            ezCountANS = CType(results(1),String)
            ' The status is returned after ezCountANS has been set from the reply.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState; ezCountANS is ByVal here and only carries an outgoing
        ''' value.
        ''' </summary>
        Public Overloads Sub OBMENO_ezCountDocAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal ezCountREQ As String, ByVal ezCountANS As String)
            Me.OBMENO_ezCountDocAsync(TerminalNum, Password, ezCountREQ, ezCountANS, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; the reply is raised through OBMENO_ezCountDocCompleted.
        ''' </summary>
        Public Overloads Sub OBMENO_ezCountDocAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal ezCountREQ As String, ByVal ezCountANS As String, ByVal userState As Object)
            ' The callback field for this operation is cached on first use.
            If (Me.OBMENO_ezCountDocOperationCompleted Is Nothing) Then
                Me.OBMENO_ezCountDocOperationCompleted = AddressOf Me.OnOBMENO_ezCountDocOperationCompleted
            End If
            ' The argument order must match the blocking function, or the request and answer
            ' strings end up in each other's elements.
            Me.InvokeAsync("OBMENO_ezCountDoc", New Object() {TerminalNum, Password, ezCountREQ, ezCountANS}, Me.OBMENO_ezCountDocOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Drops the reply when the event has no subscribers.
        ''' </summary>
        Private Sub OnOBMENO_ezCountDocOperationCompleted(ByVal arg As Object)
            If (Not (Me.OBMENO_ezCountDocCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UserState comes back unchanged so a handler can match the reply to its request.
                RaiseEvent OBMENO_ezCountDocCompleted(Me, New OBMENO_ezCountDocCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' strDUMP is ByRef but sits before the ByVal OnlyCheck4DUMP. The request keeps that order,
        ''' while the response lists only ByRef values.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_TransmitGetDUMP", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_TransmitGetDUMP(ByVal TerminalNum As String, ByVal Password As String, ByVal TransID As String, ByRef strDUMP As String, ByVal OnlyCheck4DUMP As Integer) As Integer
            ' All five values are sent in declared order, including the caller's current strDUMP.
            Dim results() As Object = Me.Invoke("OBMENO_TransmitGetDUMP", New Object() {TerminalNum, Password, TransID, strDUMP, OnlyCheck4DUMP})
            ' strDUMP is at index 1 because it is the only ByRef parameter, even though it is the
            ' fourth argument.
            strDUMP = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState; strDUMP is ByVal in this shape.
        ''' </summary>
        Public Overloads Sub OBMENO_TransmitGetDUMPAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransID As String, ByVal strDUMP As String, ByVal OnlyCheck4DUMP As Integer)
            Me.OBMENO_TransmitGetDUMPAsync(TerminalNum, Password, TransID, strDUMP, OnlyCheck4DUMP, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; the reply is delivered through the callback cached for this operation.
        ''' </summary>
        Public Overloads Sub OBMENO_TransmitGetDUMPAsync(ByVal TerminalNum As String, ByVal Password As String, ByVal TransID As String, ByVal strDUMP As String, ByVal OnlyCheck4DUMP As Integer, ByVal userState As Object)
            ' The callback delegate is built on the first asynchronous call and reused afterwards.
            If (Me.OBMENO_TransmitGetDUMPOperationCompleted Is Nothing) Then
                Me.OBMENO_TransmitGetDUMPOperationCompleted = AddressOf Me.OnOBMENO_TransmitGetDUMPOperationCompleted
            End If
            ' The five values keep the blocking function's order, so strDUMP still comes before
            ' OnlyCheck4DUMP in the request.
            Me.InvokeAsync("OBMENO_TransmitGetDUMP", New Object() {TerminalNum, Password, TransID, strDUMP, OnlyCheck4DUMP}, Me.OBMENO_TransmitGetDUMPOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
