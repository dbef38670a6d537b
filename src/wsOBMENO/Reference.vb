' Wraps three remote SOAP operations so each can be called either synchronously or through an
' event-based asynchronous pattern. The synchronous functions pass their arguments as a positional
' Object array to Invoke. They copy the returned array back, with slot 0 as the return code and
' later slots as the ByRef outputs in declaration order. Each asynchronous overload binds a cached
' callback delegate on first use and starts InvokeAsync; the callback repackages the outcome into
' a typed event-args object and raises the matching Completed event. The event-args classes keep
' the raw results array and expose its slots as typed read-only properties.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsOBMENO
    
    Partial Public Class OBMENO_WebService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Callback handed to InvokeAsync for GetTransData; it stays Nothing until the first
        ''' asynchronous call, is created once, and is then shared by every later and concurrent
        ''' call on this instance.
        ''' </summary>
        Private OBMENO_Redirect_GetTransDataOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion callback for SetTransStatus, bound lazily in the same way as the
        ''' GetTransData one.
        ''' </summary>
        Private OBMENO_Redirect_SetTransStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached completion callback for GetDB_Table; it is created on the first call to
        ''' OBMENO_GetDB_TableAsync and reused afterwards.
        ''' </summary>
        Private OBMENO_GetDB_TableOperationCompleted As System.Threading.SendOrPostCallback
        
        '''<remarks/>
        Public Event OBMENO_Redirect_GetTransDataCompleted As OBMENO_Redirect_GetTransDataCompletedEventHandler
        
        '''<remarks/>
        Public Event OBMENO_Redirect_SetTransStatusCompleted As OBMENO_Redirect_SetTransStatusCompletedEventHandler
        
        '''<remarks/>
        Public Event OBMENO_GetDB_TableCompleted As OBMENO_GetDB_TableCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_Redirect_GetTransData", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_Redirect_GetTransData(ByVal TransID As String, ByRef TerminalNum As String, ByRef TerminalPassword As String, ByRef TerminalName As String, ByRef TransSUM As Double, ByRef TransTASH As Integer, ByRef TransREF As String, ByRef TransCurrency As Integer, ByRef CreditType As Integer, ByRef CustomerEmail As String, ByRef ReturnURL As String, ByRef Header_1 As String, ByRef Header_2 As String, ByRef Footer_1 As String, ByRef Language As String) As Integer
            ' Invoke sends the request and blocks until the reply is read, raising a SoapException
            ' when the server returns a fault. The array order must match the parameter list,
            ' because each value is sent as the message part at the same position.
            Dim results() As Object = Me.Invoke("OBMENO_Redirect_GetTransData", New Object() {TransID, TerminalNum, TerminalPassword, TerminalName, TransSUM, TransTASH, TransREF, TransCurrency, CreditType, CustomerEmail, ReturnURL, Header_1, Header_2, Footer_1, Language})
            ' The results array is the return value followed only by the ByRef parameters; TransID
            ' is ByVal and gets no slot. So results(1) maps to TerminalNum, the second parameter,
            ' and every later output is shifted by one from its parameter position.
            TerminalNum = CType(results(1),String)
            TerminalPassword = CType(results(2),String)
            TerminalName = CType(results(3),String)
            ' The amount comes from slot 4 as a Double; CType on a missing (Nothing) slot would
            ' yield 0 rather than fail.
            TransSUM = CType(results(4),Double)
            TransTASH = CType(results(5),Integer)
            TransREF = CType(results(6),String)
            TransCurrency = CType(results(7),Integer)
            CreditType = CType(results(8),Integer)
            CustomerEmail = CType(results(9),String)
            ReturnURL = CType(results(10),String)
            Header_1 = CType(results(11),String)
            Header_2 = CType(results(12),String)
            Footer_1 = CType(results(13),String)
            ' Slot 14 is the last of the fourteen ByRef outputs, so a complete response has 15
            ' entries.
            Language = CType(results(14),String)
            ' The Integer return code is read last, after all ByRef variables have already been
            ' overwritten. Any outputs assigned before an exception here stay changed.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OBMENO_Redirect_GetTransDataAsync(ByVal TransID As String, ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal TerminalName As String, ByVal TransSUM As Double, ByVal TransTASH As Integer, ByVal TransREF As String, ByVal TransCurrency As Integer, ByVal CreditType As Integer, ByVal CustomerEmail As String, ByVal ReturnURL As String, ByVal Header_1 As String, ByVal Header_2 As String, ByVal Footer_1 As String, ByVal Language As String)
            ' The short overload passes Nothing as userState, so its completion events cannot be
            ' told apart by state from other calls started the same way.
            Me.OBMENO_Redirect_GetTransDataAsync(TransID, TerminalNum, TerminalPassword, TerminalName, TransSUM, TransTASH, TransREF, TransCurrency, CreditType, CustomerEmail, ReturnURL, Header_1, Header_2, Footer_1, Language, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OBMENO_Redirect_GetTransDataAsync(ByVal TransID As String, ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal TerminalName As String, ByVal TransSUM As Double, ByVal TransTASH As Integer, ByVal TransREF As String, ByVal TransCurrency As Integer, ByVal CreditType As Integer, ByVal CustomerEmail As String, ByVal ReturnURL As String, ByVal Header_1 As String, ByVal Header_2 As String, ByVal Footer_1 As String, ByVal Language As String, ByVal userState As Object)
            ' The delegate is bound only once, so repeated calls do not allocate a new callback
            ' each time.
            If (Me.OBMENO_Redirect_GetTransDataOperationCompleted Is Nothing) Then
                Me.OBMENO_Redirect_GetTransDataOperationCompleted = AddressOf Me.OnOBMENO_Redirect_GetTransDataOperationCompleted
            End If
            ' InvokeAsync returns at once. Because every argument here is ByVal, the caller's
            ' variables are never updated; outputs reach the caller only through the Completed
            ' event.
            Me.InvokeAsync("OBMENO_Redirect_GetTransData", New Object() {TransID, TerminalNum, TerminalPassword, TerminalName, TransSUM, TransTASH, TransREF, TransCurrency, CreditType, CustomerEmail, ReturnURL, Header_1, Header_2, Footer_1, Language}, Me.OBMENO_Redirect_GetTransDataOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when an InvokeAsync call for GetTransData finishes, successfully, with an error or
        ''' after cancellation; arg is the completion object built by the base class.
        ''' </summary>
        Private Sub OnOBMENO_Redirect_GetTransDataOperationCompleted(ByVal arg As Object)
            ' OBMENO_Redirect_GetTransDataCompletedEvent is the backing delegate of the event. When
            ' nobody has subscribed, the result is dropped without notice, and so is any error.
            If (Not (Me.OBMENO_Redirect_GetTransDataCompletedEvent) Is Nothing) Then
                ' The cast holds because this method is passed only as the callback of
                ' InvokeAsync, which supplies an InvokeCompletedEventArgs.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array, Error, Cancelled flag and userState are forwarded
                ' unchanged. Reading a typed result from the new args therefore throws if the call
                ' failed.
                RaiseEvent OBMENO_Redirect_GetTransDataCompleted(Me, New OBMENO_Redirect_GetTransDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_Redirect_SetTransStatus", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_Redirect_SetTransStatus(ByVal TransID As String, ByVal TransAnswer As String) As Integer
            ' Both inputs are ByVal, so the response carries only the return code in slot 0.
            Dim results() As Object = Me.Invoke("OBMENO_Redirect_SetTransStatus", New Object() {TransID, TransAnswer})
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OBMENO_Redirect_SetTransStatusAsync(ByVal TransID As String, ByVal TransAnswer As String)
            ' Delegates with a Nothing userState, as the other short overloads do.
            Me.OBMENO_Redirect_SetTransStatusAsync(TransID, TransAnswer, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OBMENO_Redirect_SetTransStatusAsync(ByVal TransID As String, ByVal TransAnswer As String, ByVal userState As Object)
            ' Lazily binds the SetTransStatus callback on the first asynchronous call.
            If (Me.OBMENO_Redirect_SetTransStatusOperationCompleted Is Nothing) Then
                Me.OBMENO_Redirect_SetTransStatusOperationCompleted = AddressOf Me.OnOBMENO_Redirect_SetTransStatusOperationCompleted
            End If
            ' Starts the request and returns immediately; the outcome arrives through
            ' OBMENO_Redirect_SetTransStatusCompleted.
            Me.InvokeAsync("OBMENO_Redirect_SetTransStatus", New Object() {TransID, TransAnswer}, Me.OBMENO_Redirect_SetTransStatusOperationCompleted, userState)
        End Sub
        
        Private Sub OnOBMENO_Redirect_SetTransStatusOperationCompleted(ByVal arg As Object)
            ' With no subscriber the completion is discarded, including any Error it carries.
            If (Not (Me.OBMENO_Redirect_SetTransStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the outcome in a typed args object so handlers read the return code
                ' through its properties rather than from the raw array.
                RaiseEvent OBMENO_Redirect_SetTransStatusCompleted(Me, New OBMENO_Redirect_SetTransStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://secure.telnera.co.il/OBMENO_GetDB_Table", RequestNamespace:="https://secure.telnera.co.il/", ResponseNamespace:="https://secure.telnera.co.il/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OBMENO_GetDB_Table(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal TableName As String, ByRef DataSet2Fill As System.Data.DataSet, ByVal Limit As Long, ByVal VirtualCanSee As Boolean) As Integer
            ' DataSet2Fill is sent to the server as an input value as well as received as an
            ' output; Limit is a Long and VirtualCanSee a Boolean in the request.
            Dim results() As Object = Me.Invoke("OBMENO_GetDB_Table", New Object() {TerminalNum, TerminalPassword, TableName, DataSet2Fill, Limit, VirtualCanSee})
            ' The caller's variable is rebound to the DataSet taken from slot 1. Code holding the
            ' previous DataSet reference does not see the returned data.
            DataSet2Fill = CType(results(1),System.Data.DataSet)
            ' The return code in slot 0 is separate from the DataSet, so callers must check both.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub OBMENO_GetDB_TableAsync(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal TableName As String, ByVal DataSet2Fill As System.Data.DataSet, ByVal Limit As Long, ByVal VirtualCanSee As Boolean)
            ' Short form that passes Nothing as userState.
            Me.OBMENO_GetDB_TableAsync(TerminalNum, TerminalPassword, TableName, DataSet2Fill, Limit, VirtualCanSee, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub OBMENO_GetDB_TableAsync(ByVal TerminalNum As String, ByVal TerminalPassword As String, ByVal TableName As String, ByVal DataSet2Fill As System.Data.DataSet, ByVal Limit As Long, ByVal VirtualCanSee As Boolean, ByVal userState As Object)
            ' The callback is created only on the first GetDB_Table asynchronous call.
            If (Me.OBMENO_GetDB_TableOperationCompleted Is Nothing) Then
                Me.OBMENO_GetDB_TableOperationCompleted = AddressOf Me.OnOBMENO_GetDB_TableOperationCompleted
            End If
            ' The DataSet is passed by value here, so the returned one is available only from the
            ' completion event's results.
            Me.InvokeAsync("OBMENO_GetDB_Table", New Object() {TerminalNum, TerminalPassword, TableName, DataSet2Fill, Limit, VirtualCanSee}, Me.OBMENO_GetDB_TableOperationCompleted, userState)
        End Sub
        
        Private Sub OnOBMENO_GetDB_TableOperationCompleted(ByVal arg As Object)
            ' Skips raising the event when nobody has subscribed, dropping the result and any
            ' error silently.
            If (Not (Me.OBMENO_GetDB_TableCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the completion data unchanged into the typed GetDB_Table args.
                RaiseEvent OBMENO_GetDB_TableCompleted(Me, New OBMENO_GetDB_TableCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards to the base class, which cancels the pending asynchronous call started with
            ' this same userState object. The overloads without a userState start their calls with
            ' Nothing.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether a URL points at a service on this machine: true only for host localhost,
        ''' compared case-insensitively, on port 1024 or above.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A Nothing URL returns False before any parsing, so the Uri constructor is never
            ' reached for it.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' System.Uri throws UriFormatException for a string that is not an absolute URI, so a
            ' malformed URL raises here instead of returning False.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both tests must pass: for example, localhost on port 8080 gives True, while
            ' localhost on port 80 or another host on 8080 gives False.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Every other host or port combination falls through to False.
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AccountIT_CreateDocumentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw response slots for this operation: index 0 is the Integer result and index 1 the
        ''' error description.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly builds these args; the base constructor stores
        ''' exception, cancelled and userState for RaiseExceptionIfNecessary.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                ' RaiseExceptionIfNecessary throws an InvalidOperationException if the call was
                ' cancelled. If it failed, it throws a TargetInvocationException wrapping the
                ' Error. A failed or cancelled call therefore never yields a value.
                Me.RaiseExceptionIfNecessary
                ' Converts slot 0 to Integer; a Nothing slot would give 0, which is
                ' indistinguishable from a real zero code.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property ErrDesc() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' ErrDesc comes from slot 1, directly after the result code, because this response
                ' has no other outputs.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AccountIT_GetCustomersListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Three slots here: 0 is the result code, 1 the customers list string and 2 the error
        ''' description.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Keeps the array reference as given; the properties index into it without checking its
        ''' length.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                ' Throws on error or cancellation before slot 0 is read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property CustomersList() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' The customers list is returned as one String exactly as received; no parsing
                ' happens here.
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property ErrDesc() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' ErrDesc is at index 2 here, not 1 as in the CreateDocument args, because the
                ' list string takes slot 1.
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AccountIT_GetItemsListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same three-slot layout as the customers list args: result, items list, error
        ''' description.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array is stored without copying, so later changes to it by the creator would
            ' show through these properties.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Result guards with RaiseExceptionIfNecessary like every other property, so the
                ' failure check runs on each read.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property ItemsList() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' The items list is slot 1 and is handed back as a single String.
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property ErrDesc() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Error text at index 2, after the items list.
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AccountIT_UpdInvoiceIssuedCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two slots: 0 is the result code and 1 the error description.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the raw results for the two properties below.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 0 is converted to Integer after the error and cancellation check.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property ErrDesc() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' ErrDesc at index 1, matching the CreateDocument layout.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AccountIT_ChkInvoiceIssuedCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Three slots: 0 result code, 1 the Issued value as an Integer, 2 error description.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the raw array; nothing is validated when the args are built.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Throws before reading if the call failed or was cancelled.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Issued() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Issued is an Integer taken from slot 1; a missing value converts to 0.
                Return CType(Me.results(1),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property ErrDesc() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' ErrDesc is at index 2 because Issued occupies slot 1.
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AccountIT_ChkLicenseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same layout as the invoice check args: result, HasLicense as Integer, error description.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The base class keeps userState so handlers can match this completion to the call
            ' that started it.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Reads the return code from slot 0 once the failure check passes.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property HasLicense() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' HasLicense is an Integer in slot 1, not a Boolean, so callers compare numeric
                ' values.
                Return CType(Me.results(1),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property ErrDesc() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Error text sits in slot 2.
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class OBMENO_mFlex_LocalTransactionUploadCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Only one slot is used: the Integer result at index 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the results even when the call failed; Result then throws instead of reading
            ' them.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' The only output of this operation is this return code.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class OBMENO_mFlex_TranUploadCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Single-slot layout, the return code at index 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the raw array for the Result property.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Throws on failure or cancellation, otherwise converts slot 0 to Integer.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class OBMENO_mFlex_TerminalDisplayCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two slots: 0 result code, 1 a return string.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the array without copying.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 0 holds the numeric result.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property RetStr() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' RetStr is slot 1, the last output of this response.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class OBMENO_mFlex_CreateVUIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Three slots: 0 result code, 1 the VUID string, 2 the return string.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The array is kept as given; each property indexes into it directly.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' The result code at index 0 is read after the failure check.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property VUID() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' VUID precedes RetStr, so it takes slot 1.
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property RetStr() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' RetStr is at index 2 here, while in the pairing and display args it is at index
                ' 1.
                Return CType(Me.results(2),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class OBMENO_mFlex_PairCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two slots, with the same layout as the terminal display args: result code, then RetStr.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the raw results for the two properties.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Converts slot 0 to Integer after RaiseExceptionIfNecessary.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property RetStr() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' RetStr is read from index 1.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class OBMENO_mFlex_AuthenticateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result at index 0 and RetStr at index 1.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' The base class stores the cancellation flag that RaiseExceptionIfNecessary checks on
            ' every property read.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Throws on error or cancel, then returns slot 0.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property RetStr() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' RetStr taken from slot 1.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class OBMENO_mFlex_GetMerchantInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Seven slots, in order: result, MerchantID, MerchantName, ReturnJSON, Status,
        ''' StatusMessage, RetStr, at indices 0 through 6.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the array; indices 1 to 6 are all read as Strings.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' The Integer result code comes from slot 0.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property MerchantID() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' MerchantID is slot 1.
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property MerchantName() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' MerchantName is slot 2.
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property ReturnJSON() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' ReturnJSON is slot 3 and is returned as raw text with no JSON parsing here.
                Return CType(Me.results(3),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Status() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Status is a String from slot 4, separate from the Integer result code.
                Return CType(Me.results(4),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property StatusMessage() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' StatusMessage is slot 5.
                Return CType(Me.results(5),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property RetStr() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' RetStr is the last slot, index 6.
                Return CType(Me.results(6),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class OBMENO_mFlex_GetServerNameCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Six slots: result, ServerName, ReturnJSON, Status, StatusMessage and RetStr at indices 0
        ''' through 5.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Keeps the raw results for the six properties.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 0 holds the Integer result.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property ServerName() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' ServerName is index 1, so every later field sits one slot lower than in the
                ' merchant info args.
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property ReturnJSON() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' ReturnJSON is at index 2 here, compared with 3 in the merchant info args.
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Status() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Status comes from slot 3.
                Return CType(Me.results(3),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property StatusMessage() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' StatusMessage comes from slot 4.
                Return CType(Me.results(4),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property RetStr() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' RetStr is the final slot, index 5.
                Return CType(Me.results(5),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class OBMENO_mFlex_TransmitCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Seven slots: result, TransReport, TransAsmachta, Status, StatusMessage, ReturnJSON,
        ''' RetStr. Here ReturnJSON comes after the status fields, unlike the other JSON-returning
        ''' args.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the array for the typed properties below.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Result is slot 0, read after the failure check.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property TransReport() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' TransReport is a String in slot 1.
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property TransAsmachta() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' TransAsmachta is in slot 2.
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Status() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Status is slot 3.
                Return CType(Me.results(3),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property StatusMessage() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' StatusMessage is slot 4.
                Return CType(Me.results(4),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property ReturnJSON() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' ReturnJSON is at index 5, later than in the merchant info and server name args.
                Return CType(Me.results(5),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property RetStr() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' RetStr is at index 6, the last of the seven slots.
                Return CType(Me.results(6),String)
            End Get
        End Property
    End Class
    
End Namespace
