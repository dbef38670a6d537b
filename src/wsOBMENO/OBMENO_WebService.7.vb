' Client-side SOAP calls to a remote service for accounting documents and payment terminals, with
' each operation offered as one blocking function and two asynchronous subs on the same proxy
' instance. The blocking function passes its arguments to the base class Invoke, which sends a
' wrapped document-literal request and returns an object array: slot 0 holds the operation's
' integer result, and the later slots hold the ByRef values in declaration order. Both
' asynchronous overloads end in the one that takes a userState, which stores a completion delegate
' in a per-operation field the first time it is needed and then calls InvokeAsync. When the call
' finishes, that delegate wraps the InvokeCompletedEventArgs in an operation-specific event args
' object and raises the matching Completed event only if a handler is attached.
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
        ''' The SOAPAction and the request and response namespaces must match what the service
        ''' expects. Wrapped means the arguments travel as child elements of one element named after
        ''' the operation, and each child is named after its VB parameter, so renaming a parameter
        ''' changes the XML the server receives even though callers still compile. Every operation
        ''' below repeats this binding and differs only in its action and parameters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.payments.example/AccountIT_CreateDocument", RequestNamespace:="https://secure.payments.example/", ResponseNamespace:="https://secure.payments.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AccountIT_CreateDocument(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal TransactionID As String, ByVal CompanyCode As String, ByVal EmailClient As Integer, ByVal ManageTax As Integer, ByVal ClientAccount As String, ByVal ClientEmail As String, ByVal ClientName As String, ByVal VatNum As String, ByVal DocType As Integer, ByVal Items4Invoice As String, ByVal Currency As String, ByVal DocTotal As Double, ByVal PAN As String, ByVal DocRemark As String, ByVal NotifyOwner As Integer, ByRef ErrDesc As String) As Integer
            ' Invoke finds this method's SOAP metadata by the name string, so the string must
            ' equal the method name and the array must list the arguments in signature order.
            ' ErrDesc is ByRef, so it is sent as well as read back, and whatever the caller puts
            ' in it goes out in the request. A SOAP fault or transport failure is thrown from
            ' Invoke, which skips the assignments below and leaves ErrDesc as the caller passed
            ' it.
            Dim results() As Object = Me.Invoke("AccountIT_CreateDocument", New Object() {TerminalNum, TerminalPassword, TransactionID, CompanyCode, EmailClient, ManageTax, ClientAccount, ClientEmail, ClientName, VatNum, DocType, Items4Invoice, Currency, DocTotal, PAN, DocRemark, NotifyOwner, ErrDesc})
            ' The response array holds the return value first and then the ByRef parameters in
            ' declaration order. This operation has a single ByRef parameter, so ErrDesc is in
            ' slot 1.
            ErrDesc = CType(results(1),String)
            ' Slot 0 is returned to the caller unchecked, so the caller must interpret the status
            ' together with ErrDesc.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' This overload starts the same request with no userState, so completion is reported only
        ''' through the AccountIT_CreateDocumentCompleted event. ErrDesc is ByVal here: its value is
        ''' sent but never written back, and the reply reaches the handler through the event args.
        ''' </summary>
        Public Overloads Sub AccountIT_CreateDocumentAsync(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal TransactionID As String, ByVal CompanyCode As String, ByVal EmailClient As Integer, ByVal ManageTax As Integer, ByVal ClientAccount As String, ByVal ClientEmail As String, ByVal ClientName As String, ByVal VatNum As String, ByVal DocType As Integer, ByVal Items4Invoice As String, ByVal Currency As String, ByVal DocTotal As Double, ByVal PAN As String, ByVal DocRemark As String, ByVal NotifyOwner As Integer, ByVal ErrDesc As String)
            Me.AccountIT_CreateDocumentAsync(TerminalNum, TerminalPassword, TransactionID, CompanyCode, EmailClient, ManageTax, ClientAccount, ClientEmail, ClientName, VatNum, DocType, Items4Invoice, Currency, DocTotal, PAN, DocRemark, NotifyOwner, ErrDesc, Nothing)
        End Sub
        
        ''' <summary>
        ''' The userState comes back unchanged in the completed event, so one handler can tell
        ''' concurrent calls apart. The base class also uses it as the key for tracking and
        ''' cancelling pending calls, so overlapping calls need distinct userState objects.
        ''' </summary>
        Public Overloads Sub AccountIT_CreateDocumentAsync(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal TransactionID As String, ByVal CompanyCode As String, ByVal EmailClient As Integer, ByVal ManageTax As Integer, ByVal ClientAccount As String, ByVal ClientEmail As String, ByVal ClientName As String, ByVal VatNum As String, ByVal DocType As Integer, ByVal Items4Invoice As String, ByVal Currency As String, ByVal DocTotal As Double, ByVal PAN As String, ByVal DocRemark As String, ByVal NotifyOwner As Integer, ByVal ErrDesc As String, ByVal userState As Object)
            ' The completion delegate is created on first use and cached in this field, so every
            ' later asynchronous CreateDocument call reuses the same callback.
            If (Me.AccountIT_CreateDocumentOperationCompleted Is Nothing) Then
                Me.AccountIT_CreateDocumentOperationCompleted = AddressOf Me.OnAccountIT_CreateDocumentOperationCompleted
            End If
            ' InvokeAsync returns at once. The argument array must match the synchronous call
            ' element for element, because both calls are mapped through the same method metadata,
            ' found by name.
            Me.InvokeAsync("AccountIT_CreateDocument", New Object() {TerminalNum, TerminalPassword, TransactionID, CompanyCode, EmailClient, ManageTax, ClientAccount, ClientEmail, ClientName, VatNum, DocType, Items4Invoice, Currency, DocTotal, PAN, DocRemark, NotifyOwner, ErrDesc}, Me.AccountIT_CreateDocumentOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The base class calls this once an asynchronous CreateDocument ends, whether it
        ''' succeeded, failed or was cancelled. It reaches the event only through the delegate
        ''' cached above.
        ''' </summary>
        Private Sub OnAccountIT_CreateDocumentOperationCompleted(ByVal arg As Object)
            ' The event's backing field is Nothing while no handler is attached. In that case the
            ' outcome, including any error, is discarded without being raised.
            If (Not (Me.AccountIT_CreateDocumentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results has the same layout as the synchronous results array: slot 0 is the
                ' integer result and slot 1 is ErrDesc. Error, Cancelled and UserState are passed
                ' through as received.
                RaiseEvent AccountIT_CreateDocumentCompleted(Me, New AccountIT_CreateDocumentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same wrapped document-literal binding as above, with its own SOAPAction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.payments.example/AccountIT_GetCustomersList", RequestNamespace:="https://secure.payments.example/", ResponseNamespace:="https://secure.payments.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AccountIT_GetCustomersList(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal CompanyCode As String, ByRef CustomersList As String, ByRef ErrDesc As String) As Integer
            ' There are two ByRef parameters after the inputs, so the reply has three slots:
            ' results(0) is the status, results(1) is CustomersList and results(2) is ErrDesc.
            ' CustomersList is also sent in the request, as any ByRef value is.
            Dim results() As Object = Me.Invoke("AccountIT_GetCustomersList", New Object() {TerminalNum, TerminalPassword, CompanyCode, CustomersList, ErrDesc})
            ' The list comes back as one string. This proxy does not parse it, so its layout is
            ' whatever the server returns.
            CustomersList = CType(results(1),String)
            ' ErrDesc follows CustomersList because it is declared after it. Reordering the ByRef
            ' parameters would shift these slots.
            ErrDesc = CType(results(2),String)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' The output parameters are taken ByVal here but still sent, because the asynchronous
        ''' request carries the same argument list as the synchronous one. Their returned values
        ''' arrive only in AccountIT_GetCustomersListCompleted.
        ''' </summary>
        Public Overloads Sub AccountIT_GetCustomersListAsync(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal CompanyCode As String, ByVal CustomersList As String, ByVal ErrDesc As String)
            Me.AccountIT_GetCustomersListAsync(TerminalNum, TerminalPassword, CompanyCode, CustomersList, ErrDesc, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is echoed in the completed event and identifies this call among overlapping
        ''' ones.
        ''' </summary>
        Public Overloads Sub AccountIT_GetCustomersListAsync(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal CompanyCode As String, ByVal CustomersList As String, ByVal ErrDesc As String, ByVal userState As Object)
            ' The delegate is cached on first use and shared by every later GetCustomersList
            ' asynchronous call.
            If (Me.AccountIT_GetCustomersListOperationCompleted Is Nothing) Then
                Me.AccountIT_GetCustomersListOperationCompleted = AddressOf Me.OnAccountIT_GetCustomersListOperationCompleted
            End If
            Me.InvokeAsync("AccountIT_GetCustomersList", New Object() {TerminalNum, TerminalPassword, CompanyCode, CustomersList, ErrDesc}, Me.AccountIT_GetCustomersListOperationCompleted, userState)
        End Sub
        
        Private Sub OnAccountIT_GetCustomersListOperationCompleted(ByVal arg As Object)
            ' The event is raised only when a handler is subscribed. Otherwise the outcome of the
            ' call is dropped.
            If (Not (Me.AccountIT_GetCustomersListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event args receive the raw Results array with the same three-slot layout as
                ' the synchronous reply.
                RaiseEvent AccountIT_GetCustomersListCompleted(Me, New AccountIT_GetCustomersListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.payments.example/AccountIT_GetItemsList", RequestNamespace:="https://secure.payments.example/", ResponseNamespace:="https://secure.payments.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AccountIT_GetItemsList(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal CompanyCode As String, ByRef ItemsList As String, ByRef ErrDesc As String) As Integer
            ' Same shape as the customers call: three reply slots, with the status in 0, ItemsList
            ' in 1 and ErrDesc in 2.
            Dim results() As Object = Me.Invoke("AccountIT_GetItemsList", New Object() {TerminalNum, TerminalPassword, CompanyCode, ItemsList, ErrDesc})
            ' ItemsList is returned as a single unparsed string.
            ItemsList = CType(results(1),String)
            ErrDesc = CType(results(2),String)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' This overload passes Nothing as userState, so overlapping calls started through it
        ''' cannot be told apart in the completed event.
        ''' </summary>
        Public Overloads Sub AccountIT_GetItemsListAsync(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal CompanyCode As String, ByVal ItemsList As String, ByVal ErrDesc As String)
            Me.AccountIT_GetItemsListAsync(TerminalNum, TerminalPassword, CompanyCode, ItemsList, ErrDesc, Nothing)
        End Sub
        
        Public Overloads Sub AccountIT_GetItemsListAsync(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal CompanyCode As String, ByVal ItemsList As String, ByVal ErrDesc As String, ByVal userState As Object)
            ' The delegate is created once per proxy instance and then reused.
            If (Me.AccountIT_GetItemsListOperationCompleted Is Nothing) Then
                Me.AccountIT_GetItemsListOperationCompleted = AddressOf Me.OnAccountIT_GetItemsListOperationCompleted
            End If
            Me.InvokeAsync("AccountIT_GetItemsList", New Object() {TerminalNum, TerminalPassword, CompanyCode, ItemsList, ErrDesc}, Me.AccountIT_GetItemsListOperationCompleted, userState)
        End Sub
        
        Private Sub OnAccountIT_GetItemsListOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the completed result of GetItemsList is discarded.
            If (Not (Me.AccountIT_GetItemsListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results keeps the synchronous layout, so ItemsList is in slot 1 and ErrDesc is
                ' in slot 2.
                RaiseEvent AccountIT_GetItemsListCompleted(Me, New AccountIT_GetItemsListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.payments.example/AccountIT_UpdInvoiceIssued", RequestNamespace:="https://secure.payments.example/", ResponseNamespace:="https://secure.payments.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AccountIT_UpdInvoiceIssued(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal TransID As String, ByRef ErrDesc As String) As Integer
            ' TransID only goes out in the request. ErrDesc is the only ByRef value, so the reply
            ' has two slots: the status in 0 and ErrDesc in 1.
            Dim results() As Object = Me.Invoke("AccountIT_UpdInvoiceIssued", New Object() {TerminalNum, TerminalPassword, TransID, ErrDesc})
            ' Slot 1 is ErrDesc because it is the first and only ByRef parameter.
            ErrDesc = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Starts UpdInvoiceIssued without a userState. The result is visible only through
        ''' AccountIT_UpdInvoiceIssuedCompleted.
        ''' </summary>
        Public Overloads Sub AccountIT_UpdInvoiceIssuedAsync(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal TransID As String, ByVal ErrDesc As String)
            Me.AccountIT_UpdInvoiceIssuedAsync(TerminalNum, TerminalPassword, TransID, ErrDesc, Nothing)
        End Sub
        
        Public Overloads Sub AccountIT_UpdInvoiceIssuedAsync(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal TransID As String, ByVal ErrDesc As String, ByVal userState As Object)
            ' Same one-time creation of the completion delegate as for the other operations.
            If (Me.AccountIT_UpdInvoiceIssuedOperationCompleted Is Nothing) Then
                Me.AccountIT_UpdInvoiceIssuedOperationCompleted = AddressOf Me.OnAccountIT_UpdInvoiceIssuedOperationCompleted
            End If
            Me.InvokeAsync("AccountIT_UpdInvoiceIssued", New Object() {TerminalNum, TerminalPassword, TransID, ErrDesc}, Me.AccountIT_UpdInvoiceIssuedOperationCompleted, userState)
        End Sub
        
        Private Sub OnAccountIT_UpdInvoiceIssuedOperationCompleted(ByVal arg As Object)
            ' Nothing is raised unless a handler is attached to
            ' AccountIT_UpdInvoiceIssuedCompleted.
            If (Not (Me.AccountIT_UpdInvoiceIssuedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AccountIT_UpdInvoiceIssuedCompleted(Me, New AccountIT_UpdInvoiceIssuedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.payments.example/AccountIT_ChkInvoiceIssued", RequestNamespace:="https://secure.payments.example/", ResponseNamespace:="https://secure.payments.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AccountIT_ChkInvoiceIssued(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal TransID As String, ByRef Issued As Integer, ByRef ErrDesc As String) As Integer
            ' Issued is a ByRef Integer: the caller's current value is sent, and the server's
            ' value replaces it. Because Issued is declared before ErrDesc, it occupies slot 1 and
            ' ErrDesc occupies slot 2.
            Dim results() As Object = Me.Invoke("AccountIT_ChkInvoiceIssued", New Object() {TerminalNum, TerminalPassword, TransID, Issued, ErrDesc})
            ' CType unboxes the reply value into the caller's Integer. The proxy does not check
            ' its range.
            Issued = CType(results(1),Integer)
            ErrDesc = CType(results(2),String)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Issued and ErrDesc are ByVal here, so the caller's variables are never updated. Their
        ''' returned values come only through the completed event.
        ''' </summary>
        Public Overloads Sub AccountIT_ChkInvoiceIssuedAsync(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal TransID As String, ByVal Issued As Integer, ByVal ErrDesc As String)
            Me.AccountIT_ChkInvoiceIssuedAsync(TerminalNum, TerminalPassword, TransID, Issued, ErrDesc, Nothing)
        End Sub
        
        Public Overloads Sub AccountIT_ChkInvoiceIssuedAsync(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal TransID As String, ByVal Issued As Integer, ByVal ErrDesc As String, ByVal userState As Object)
            ' The cached delegate routes every asynchronous ChkInvoiceIssued completion to the
            ' handler below.
            If (Me.AccountIT_ChkInvoiceIssuedOperationCompleted Is Nothing) Then
                Me.AccountIT_ChkInvoiceIssuedOperationCompleted = AddressOf Me.OnAccountIT_ChkInvoiceIssuedOperationCompleted
            End If
            Me.InvokeAsync("AccountIT_ChkInvoiceIssued", New Object() {TerminalNum, TerminalPassword, TransID, Issued, ErrDesc}, Me.AccountIT_ChkInvoiceIssuedOperationCompleted, userState)
        End Sub
        
        Private Sub OnAccountIT_ChkInvoiceIssuedOperationCompleted(ByVal arg As Object)
            ' A completion with no subscriber is dropped, including a failed call.
            If (Not (Me.AccountIT_ChkInvoiceIssuedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results holds the status, Issued and ErrDesc in that order, mirroring the
                ' synchronous reply.
                RaiseEvent AccountIT_ChkInvoiceIssuedCompleted(Me, New AccountIT_ChkInvoiceIssuedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.payments.example/AccountIT_ChkLicense", RequestNamespace:="https://secure.payments.example/", ResponseNamespace:="https://secure.payments.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AccountIT_ChkLicense(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByRef HasLicense As Integer, ByRef ErrDesc As String) As Integer
            ' Only credentials go in as plain inputs. HasLicense and ErrDesc are ByRef, so they
            ' are sent and then read back from slots 1 and 2.
            Dim results() As Object = Me.Invoke("AccountIT_ChkLicense", New Object() {TerminalNum, TerminalPassword, HasLicense, ErrDesc})
            ' HasLicense is read before ErrDesc because it is declared first. Slot order follows
            ' the ByRef declaration order, not the order of these assignments.
            HasLicense = CType(results(1),Integer)
            ErrDesc = CType(results(2),String)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' This overload passes Nothing as userState to the full asynchronous overload.
        ''' </summary>
        Public Overloads Sub AccountIT_ChkLicenseAsync(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal HasLicense As Integer, ByVal ErrDesc As String)
            Me.AccountIT_ChkLicenseAsync(TerminalNum, TerminalPassword, HasLicense, ErrDesc, Nothing)
        End Sub
        
        Public Overloads Sub AccountIT_ChkLicenseAsync(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal HasLicense As Integer, ByVal ErrDesc As String, ByVal userState As Object)
            ' The delegate field is filled on first use and then reused for each ChkLicense
            ' asynchronous call.
            If (Me.AccountIT_ChkLicenseOperationCompleted Is Nothing) Then
                Me.AccountIT_ChkLicenseOperationCompleted = AddressOf Me.OnAccountIT_ChkLicenseOperationCompleted
            End If
            Me.InvokeAsync("AccountIT_ChkLicense", New Object() {TerminalNum, TerminalPassword, HasLicense, ErrDesc}, Me.AccountIT_ChkLicenseOperationCompleted, userState)
        End Sub
        
        Private Sub OnAccountIT_ChkLicenseOperationCompleted(ByVal arg As Object)
            ' ChkLicense completions are raised only to attached handlers.
            If (Not (Me.AccountIT_ChkLicenseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AccountIT_ChkLicenseCompleted(Me, New AccountIT_ChkLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.payments.example/OBMENO_mFlex_LocalTransactionUpload", RequestNamespace:="https://secure.payments.example/", ResponseNamespace:="https://secure.payments.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_mFlex_LocalTransactionUpload(ByVal AFT As String, ByVal AFP As String, ByVal TerminalNumber As String, ByVal VUID As String, ByVal TransJSON As String) As Integer
            ' This operation has no ByRef parameters, so the results array carries only the
            ' integer result in slot 0 and no error text comes back. TransJSON is sent as a plain
            ' string, and the proxy neither builds nor checks it.
            Dim results() As Object = Me.Invoke("OBMENO_mFlex_LocalTransactionUpload", New Object() {AFT, AFP, TerminalNumber, VUID, TransJSON})
            ' The only feedback the caller gets is this integer, or an exception thrown by Invoke.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Starts the upload without a userState. Completion is reported only through
        ''' OBMENO_mFlex_LocalTransactionUploadCompleted.
        ''' </summary>
        Public Overloads Sub OBMENO_mFlex_LocalTransactionUploadAsync(ByVal AFT As String, ByVal AFP As String, ByVal TerminalNumber As String, ByVal VUID As String, ByVal TransJSON As String)
            Me.OBMENO_mFlex_LocalTransactionUploadAsync(AFT, AFP, TerminalNumber, VUID, TransJSON, Nothing)
        End Sub
        
        Public Overloads Sub OBMENO_mFlex_LocalTransactionUploadAsync(ByVal AFT As String, ByVal AFP As String, ByVal TerminalNumber As String, ByVal VUID As String, ByVal TransJSON As String, ByVal userState As Object)
            ' The completion delegate is cached the first time an asynchronous upload starts.
            If (Me.OBMENO_mFlex_LocalTransactionUploadOperationCompleted Is Nothing) Then
                Me.OBMENO_mFlex_LocalTransactionUploadOperationCompleted = AddressOf Me.OnOBMENO_mFlex_LocalTransactionUploadOperationCompleted
            End If
            Me.InvokeAsync("OBMENO_mFlex_LocalTransactionUpload", New Object() {AFT, AFP, TerminalNumber, VUID, TransJSON}, Me.OBMENO_mFlex_LocalTransactionUploadOperationCompleted, userState)
        End Sub
        
        Private Sub OnOBMENO_mFlex_LocalTransactionUploadOperationCompleted(ByVal arg As Object)
            ' An upload whose completion has no subscriber ends silently, even if it failed.
            If (Not (Me.OBMENO_mFlex_LocalTransactionUploadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results here holds only slot 0, the integer result.
                RaiseEvent OBMENO_mFlex_LocalTransactionUploadCompleted(Me, New OBMENO_mFlex_LocalTransactionUploadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.payments.example/OBMENO_mFlex_TranUpload", RequestNamespace:="https://secure.payments.example/", ResponseNamespace:="https://secure.payments.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_mFlex_TranUpload(ByVal AFT As String, ByVal AFP As String, ByVal TerminalNumber As String, ByVal VUID As String, ByVal Tran As String) As Integer
            ' Same layout as the local upload: a single integer in slot 0. Tran is sent unchanged
            ' as a string.
            Dim results() As Object = Me.Invoke("OBMENO_mFlex_TranUpload", New Object() {AFT, AFP, TerminalNumber, VUID, Tran})
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' This overload passes Nothing as userState.
        ''' </summary>
        Public Overloads Sub OBMENO_mFlex_TranUploadAsync(ByVal AFT As String, ByVal AFP As String, ByVal TerminalNumber As String, ByVal VUID As String, ByVal Tran As String)
            Me.OBMENO_mFlex_TranUploadAsync(AFT, AFP, TerminalNumber, VUID, Tran, Nothing)
        End Sub
        
        Public Overloads Sub OBMENO_mFlex_TranUploadAsync(ByVal AFT As String, ByVal AFP As String, ByVal TerminalNumber As String, ByVal VUID As String, ByVal Tran As String, ByVal userState As Object)
            ' Lazy creation of the delegate, as for every operation in this class.
            If (Me.OBMENO_mFlex_TranUploadOperationCompleted Is Nothing) Then
                Me.OBMENO_mFlex_TranUploadOperationCompleted = AddressOf Me.OnOBMENO_mFlex_TranUploadOperationCompleted
            End If
            Me.InvokeAsync("OBMENO_mFlex_TranUpload", New Object() {AFT, AFP, TerminalNumber, VUID, Tran}, Me.OBMENO_mFlex_TranUploadOperationCompleted, userState)
        End Sub
        
        Private Sub OnOBMENO_mFlex_TranUploadOperationCompleted(ByVal arg As Object)
            ' Raised only when a handler is attached.
            If (Not (Me.OBMENO_mFlex_TranUploadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event args wrap a one-slot Results array.
                RaiseEvent OBMENO_mFlex_TranUploadCompleted(Me, New OBMENO_mFlex_TranUploadCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.payments.example/OBMENO_mFlex_TerminalDisplay", RequestNamespace:="https://secure.payments.example/", ResponseNamespace:="https://secure.payments.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_mFlex_TerminalDisplay(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByVal MsgLine1 As String, ByVal MsgLine2 As String, ByVal MsgLine3 As String, ByRef RetStr As String) As Integer
            ' The three message lines are sent as separate elements in this order. RetStr is the
            ' only ByRef value, so it comes back in slot 1 while the status is in slot 0.
            Dim results() As Object = Me.Invoke("OBMENO_mFlex_TerminalDisplay", New Object() {TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, MsgLine1, MsgLine2, MsgLine3, RetStr})
            ' RetStr is also sent in the request with whatever the caller held in it.
            RetStr = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' RetStr is ByVal here, so it is sent but not updated. The server's reply reaches only the
        ''' completed event.
        ''' </summary>
        Public Overloads Sub OBMENO_mFlex_TerminalDisplayAsync(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByVal MsgLine1 As String, ByVal MsgLine2 As String, ByVal MsgLine3 As String, ByVal RetStr As String)
            Me.OBMENO_mFlex_TerminalDisplayAsync(TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, MsgLine1, MsgLine2, MsgLine3, RetStr, Nothing)
        End Sub
        
        Public Overloads Sub OBMENO_mFlex_TerminalDisplayAsync(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByVal MsgLine1 As String, ByVal MsgLine2 As String, ByVal MsgLine3 As String, ByVal RetStr As String, ByVal userState As Object)
            ' The delegate is created once and then reused for each asynchronous display call.
            If (Me.OBMENO_mFlex_TerminalDisplayOperationCompleted Is Nothing) Then
                Me.OBMENO_mFlex_TerminalDisplayOperationCompleted = AddressOf Me.OnOBMENO_mFlex_TerminalDisplayOperationCompleted
            End If
            Me.InvokeAsync("OBMENO_mFlex_TerminalDisplay", New Object() {TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, MsgLine1, MsgLine2, MsgLine3, RetStr}, Me.OBMENO_mFlex_TerminalDisplayOperationCompleted, userState)
        End Sub
        
        Private Sub OnOBMENO_mFlex_TerminalDisplayOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the display result is discarded.
            If (Not (Me.OBMENO_mFlex_TerminalDisplayCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results mirrors the synchronous reply: the status in slot 0 and RetStr in slot
                ' 1.
                RaiseEvent OBMENO_mFlex_TerminalDisplayCompleted(Me, New OBMENO_mFlex_TerminalDisplayCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.payments.example/OBMENO_mFlex_CreateVUID", RequestNamespace:="https://secure.payments.example/", ResponseNamespace:="https://secure.payments.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_mFlex_CreateVUID(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByRef VUID As String, ByRef RetStr As String) As Integer
            ' VUID and RetStr are both ByRef, so the reply has three slots: the status in 0, VUID
            ' in 1 and RetStr in 2. The upload operations take a VUID argument of the same String
            ' type.
            Dim results() As Object = Me.Invoke("OBMENO_mFlex_CreateVUID", New Object() {TELNERA_TerminalNumber, TELNERA_TerminalPassword, VUID, RetStr})
            ' VUID is overwritten with the server's value. If Invoke throws, the caller's variable
            ' keeps the value it had.
            VUID = CType(results(1),String)
            RetStr = CType(results(2),String)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' This overload passes Nothing as userState. Its VUID argument is only sent, so the new
        ''' VUID arrives through OBMENO_mFlex_CreateVUIDCompleted.
        ''' </summary>
        Public Overloads Sub OBMENO_mFlex_CreateVUIDAsync(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal VUID As String, ByVal RetStr As String)
            Me.OBMENO_mFlex_CreateVUIDAsync(TELNERA_TerminalNumber, TELNERA_TerminalPassword, VUID, RetStr, Nothing)
        End Sub
        
        Public Overloads Sub OBMENO_mFlex_CreateVUIDAsync(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal VUID As String, ByVal RetStr As String, ByVal userState As Object)
            ' The delegate is cached on the first asynchronous CreateVUID call.
            If (Me.OBMENO_mFlex_CreateVUIDOperationCompleted Is Nothing) Then
                Me.OBMENO_mFlex_CreateVUIDOperationCompleted = AddressOf Me.OnOBMENO_mFlex_CreateVUIDOperationCompleted
            End If
            Me.InvokeAsync("OBMENO_mFlex_CreateVUID", New Object() {TELNERA_TerminalNumber, TELNERA_TerminalPassword, VUID, RetStr}, Me.OBMENO_mFlex_CreateVUIDOperationCompleted, userState)
        End Sub
        
        Private Sub OnOBMENO_mFlex_CreateVUIDOperationCompleted(ByVal arg As Object)
            ' A CreateVUID completion with no subscriber is discarded, together with the VUID it
            ' returned.
            If (Not (Me.OBMENO_mFlex_CreateVUIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results holds the status, VUID and RetStr in slots 0, 1 and 2.
                RaiseEvent OBMENO_mFlex_CreateVUIDCompleted(Me, New OBMENO_mFlex_CreateVUIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.payments.example/OBMENO_mFlex_Pair", RequestNamespace:="https://secure.payments.example/", ResponseNamespace:="https://secure.payments.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_mFlex_Pair(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByVal PosName As String, ByRef RetStr As String) As Integer
            ' TerminalID and PosName are sent as inputs. RetStr is the only ByRef value and comes
            ' back in slot 1, after the status in slot 0.
            Dim results() As Object = Me.Invoke("OBMENO_mFlex_Pair", New Object() {TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, PosName, RetStr})
            ' RetStr is replaced only when Invoke returns normally.
            RetStr = CType(results(1),String)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' This overload passes Nothing as userState to the full Pair overload.
        ''' </summary>
        Public Overloads Sub OBMENO_mFlex_PairAsync(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByVal PosName As String, ByVal RetStr As String)
            Me.OBMENO_mFlex_PairAsync(TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, PosName, RetStr, Nothing)
        End Sub
        
        Public Overloads Sub OBMENO_mFlex_PairAsync(ByVal TELNERA_TerminalNumber As String, ByVal TELNERA_TerminalPassword As String, ByVal TerminalID As String, ByVal PosName As String, ByVal RetStr As String, ByVal userState As Object)
            ' As for the other operations, the completion delegate is assigned the first time an
            ' asynchronous Pair call starts and is reused after that.
            If (Me.OBMENO_mFlex_PairOperationCompleted Is Nothing) Then
                Me.OBMENO_mFlex_PairOperationCompleted = AddressOf Me.OnOBMENO_mFlex_PairOperationCompleted
            End If
            ' The argument array matches the synchronous Pair call element for element, RetStr
            ' included, because both are mapped through the same method metadata.
            Me.InvokeAsync("OBMENO_mFlex_Pair", New Object() {TELNERA_TerminalNumber, TELNERA_TerminalPassword, TerminalID, PosName, RetStr}, Me.OBMENO_mFlex_PairOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
