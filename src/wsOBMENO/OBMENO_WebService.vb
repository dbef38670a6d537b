Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsOBMENO

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="OBMENO_WebServiceSoap", [Namespace]:="https://secure.telnera.co.il/")>  _
    Partial Public Class OBMENO_WebService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Each field below holds the SendOrPostCallback for one web method, and each pairs with
        ''' the event of the same name plus "Completed" further down. A SendOrPostCallback runs
        ''' through a SynchronizationContext. Under Windows Forms, a callback posted to the context
        ''' captured on the UI thread executes on that thread, so the code it calls may touch
        ''' controls directly.
        ''' </summary>
        Private AccountIT_CreateDocumentOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' Like every field in this list, it is an instance field rather than Shared, so each
        ''' object of this class keeps its own callback and two instances never share one.
        ''' </summary>
        Private AccountIT_GetCustomersListOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' The field has no initializer, so it holds Nothing until it is assigned, and calling
        ''' Invoke on it while it is still Nothing throws a NullReferenceException.
        ''' </summary>
        Private AccountIT_GetItemsListOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' UpdInvoiceIssued here and ChkInvoiceIssued on the next field are separate operations
        ''' with separate callbacks and events, so code that handles both must wire and listen to
        ''' each one on its own.
        ''' </summary>
        Private AccountIT_UpdInvoiceIssuedOperationCompleted As System.Threading.SendOrPostCallback

        Private AccountIT_ChkInvoiceIssuedOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' A SendOrPostCallback takes a single argument of type Object, so any state posted with it
        ''' arrives untyped and has to be cast back to its real type before use.
        ''' </summary>
        Private AccountIT_ChkLicenseOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' Visual Basic matches identifiers without regard to case but otherwise exactly, so the
        ''' underscores between OBMENO, mFlex and the operation part of these names must all be
        ''' kept.
        ''' </summary>
        Private OBMENO_mFlex_LocalTransactionUploadOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_mFlex_TranUploadOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_mFlex_TerminalDisplayOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_mFlex_CreateVUIDOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_mFlex_PairOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_mFlex_AuthenticateOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_mFlex_GetMerchantInfoOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_mFlex_GetServerNameOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' OBMENO_mFlex_Transmit here and OBMENO_Transmit further down are two different fields,
        ''' and so are their events. Using one in place of the other still compiles, but the
        ''' completion then goes to the wrong event.
        ''' </summary>
        Private OBMENO_mFlex_TransmitOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' DoTransaction here and DoSimpleTransaction at the end of this group have separate
        ''' fields, so changes to the handling of one do not carry over to the other.
        ''' </summary>
        Private OBMENO_mFlex_DoTransactionOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_mFlex_CancelTransactionOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' RetrieveTransactionByVUID and CreateVUID above share the VUID part of their names but
        ''' have separate callbacks.
        ''' </summary>
        Private OBMENO_mFlex_RetrieveTransactionByVUIDOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_mFlex_DoSimpleTransactionOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' From here to the SelfPay field the names begin with an underscore. Visual Basic accepts
        ''' that as an ordinary identifier, so the underscore is part of the name and must be kept
        ''' when the field or its event is referenced.
        ''' </summary>
        Private _ZG_WSVOperationCompleted As System.Threading.SendOrPostCallback

        Private _ZG_HSTOperationCompleted As System.Threading.SendOrPostCallback

        Private _ZG_ASMOperationCompleted As System.Threading.SendOrPostCallback

        Private _ZG_CTFOperationCompleted As System.Threading.SendOrPostCallback

        Private _ZG_TKROperationCompleted As System.Threading.SendOrPostCallback

        Private _ZG_CMNOperationCompleted As System.Threading.SendOrPostCallback

        Private _ZG_TEOperationCompleted As System.Threading.SendOrPostCallback

        Private _ZG_DTFOperationCompleted As System.Threading.SendOrPostCallback

        Private _ZG_AshVOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' Because Visual Basic ignores case in identifiers, the lowercase letters in _ZG_tRep,
        ''' _ZG_cAltP and _ZG_fEOD do not set them apart from all-capital spellings. A new member
        ''' named _ZG_TREPOperationCompleted would clash with this field.
        ''' </summary>
        Private _ZG_tRepOperationCompleted As System.Threading.SendOrPostCallback

        Private _ZG_cAltPOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' _ZG_GTI here and _ZG_GTIbTI a few fields down are separate. A text search for the
        ''' shorter name also finds the longer one, so check the whole name before editing.
        ''' </summary>
        Private _ZG_GTIOperationCompleted As System.Threading.SendOrPostCallback

        Private _ZG_LHOperationCompleted As System.Threading.SendOrPostCallback

        Private _ZG_MROperationCompleted As System.Threading.SendOrPostCallback

        Private _ZG_GTIbTIOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' _ZG_ODQ is the last field in the underscore group whose name joins the stem straight to
        ''' OperationCompleted.
        ''' </summary>
        Private _ZG_ODQOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' From this field on, several names put an extra underscore before OperationCompleted
        ''' while the ones above do not. Look each field up by its exact spelling, because a name
        ''' built from the common pattern will not compile.
        ''' </summary>
        Private _ZG_ST_OperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' Since case is ignored, _ZG_fEOD_OperationCompleted and _ZG_FEOD_OperationCompleted are
        ''' the same identifier, and only one of them can exist in the class.
        ''' </summary>
        Private _ZG_fEOD_OperationCompleted As System.Threading.SendOrPostCallback

        Private _ZG_SM_OperationCompleted As System.Threading.SendOrPostCallback

        Private _ZG_SHN_OperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' _ZG_SN_ here and _ZG_SHN_ just above differ by one letter but are separate callbacks,
        ''' each with its own event of the matching spelling.
        ''' </summary>
        Private _ZG_SN_OperationCompleted As System.Threading.SendOrPostCallback

        Private _ZG_CI_OperationCompleted As System.Threading.SendOrPostCallback

        Private _ZG_B4ADB_OperationCompleted As System.Threading.SendOrPostCallback

        Private _ZG_TH_OperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' _ZG_SV_ with its trailing underscore is a different identifier from _ZG_SV without it,
        ''' so the underscore cannot be dropped when this field is referenced.
        ''' </summary>
        Private _ZG_SV_OperationCompleted As System.Threading.SendOrPostCallback

        Private _ZG_GCP_OperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' SelfPayOperationCompleted has neither the OBMENO_ prefix nor a leading underscore, so a
        ''' search by either prefix misses it.
        ''' </summary>
        Private SelfPayOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_EMV_GetCardNameByPANOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' OBMENO_BinLookup sits between the OBMENO_EMV_ names but has no EMV part itself, so a
        ''' search on OBMENO_EMV_ does not find it.
        ''' </summary>
        Private OBMENO_BinLookupOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_EMV_RetakeTrans_XML_NotesOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_EMV_GetAsmachtaOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_AshEMV_UpdateTran4LocalTransactionOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' OBMENO_AshEMV_Cancel_Transaction has an underscore inside Cancel_Transaction, while
        ''' OBMENO_mFlex_CancelTransaction above has none. The two are separate fields, and the
        ''' spelling of each must match exactly.
        ''' </summary>
        Private OBMENO_AshEMV_Cancel_TransactionOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_AshEMV_ReleaseJ5OperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_AshEMV_CNP_TransactionOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' OBMENO_AshEMV_GetErrorDescription here and OBMENO_GetErrorDescription further down are
        ''' two fields with two events. A completion of one is never delivered through the other's
        ''' event.
        ''' </summary>
        Private OBMENO_AshEMV_GetErrorDescriptionOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_AshEMV_GetTransactionsDBOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_AshEMV_TerminalTransmitOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_AshEMV_GetLastTransmitResultsOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_AshEMV_HOK_InitOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' The Hok fields run Put, Get and Ack for the ZipFile form and then again for the TXT
        ''' form, six callbacks in all. Each has its own event with the same stem.
        ''' </summary>
        Private OBMENO_AshEMV_Put_HokRequestsZipFileOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_AshEMV_Get_HokAnswersZipFileOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_AshEMV_Ack_HokAnswersZipFileOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_AshEMV_Put_HokRequestsTXTOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_AshEMV_Get_HokAnswersTXTOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_AshEMV_Ack_HokAnswersTXTOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' The Batch fields repeat that Put, Get and Ack layout, once for ZipFile and once for TXT,
        ''' giving six more separate callbacks.
        ''' </summary>
        Private OBMENO_AshEMV_Put_BatchRequestsZipFileOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_AshEMV_Get_BatchAnswersZipFileOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_AshEMV_Ack_BatchAnswersZipFileOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_AshEMV_Put_BatchRequestsTXTOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_AshEMV_Get_BatchAnswersTXTOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_AshEMV_Ack_BatchAnswersTXTOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' OBMENO_CC_Transaction here and OBMENO_CC_TransactionRequest on the next field are
        ''' separate. The longer name begins with the shorter one, so a search for one also turns up
        ''' the other.
        ''' </summary>
        Private OBMENO_CC_TransactionOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_CC_TransactionRequestOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' The _INTIN forms of PutTransactionRequest and PutMultiTransactionRequest are separate
        ''' fields from the plain forms a few lines below. Replacing one name with the other changes
        ''' which event fires.
        ''' </summary>
        Private OBMENO_PutTransactionRequest_INTINOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_PutMultiTransactionRequest_INTINOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_PutTransactionRequestOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_GetTransactionResultsOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' The ZipFile pair for multiple transaction requests and results is separate from the
        ''' plain PutMultiTransactionRequest and GetMultiTransactionResults pair right after it.
        ''' </summary>
        Private OBMENO_PutMultiTransactionRequestZipFileOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_GetMultiTransactionResultsZipFileOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_PutMultiTransactionRequestOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_GetMultiTransactionResultsOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_ezCountDocOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' OBMENO_TransmitGetDUMP and OBMENO_Transmit on the next field are two callbacks, and the
        ''' shorter name is a prefix of the longer one.
        ''' </summary>
        Private OBMENO_TransmitGetDUMPOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_TransmitOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_PingOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_GetTransactionIDOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_GetErrorDescriptionOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_SendNotesOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_PutTransactionAcknowledgeOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_GetTerminalInfoOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' OBMENO_GetMonthTransactions is separate from OBMENO_AshEMV_GetTransactionsDB above,
        ''' although both names refer to transactions.
        ''' </summary>
        Private OBMENO_GetMonthTransactionsOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_GetTransactionNotesOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_TokenHandlerOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' OBMENO_Redirect_GetTransID and OBMENO_Redirect_GetTransResult on the next field are the
        ''' only names here with the Redirect_ part.
        ''' </summary>
        Private OBMENO_Redirect_GetTransIDOperationCompleted As System.Threading.SendOrPostCallback

        Private OBMENO_Redirect_GetTransResultOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' This Boolean field has no initializer, so it is False on every new instance until
        ''' something sets it.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean

        ''' <summary>
        ''' Each event has its own delegate type, named after the operation with
        ''' CompletedEventHandler appended. That keeps the event arguments of each operation
        ''' separate.
        ''' </summary>
        Public Event AccountIT_CreateDocumentCompleted As AccountIT_CreateDocumentCompletedEventHandler

        ''' <summary>
        ''' For each event, Visual Basic creates a hidden field named after the event with Event
        ''' appended, here AccountIT_GetCustomersListCompletedEvent. No other member of the class
        ''' may use that name.
        ''' </summary>
        Public Event AccountIT_GetCustomersListCompleted As AccountIT_GetCustomersListCompletedEventHandler

        ''' <summary>
        ''' Each event is an instance member, so handlers added on one object are not called for
        ''' operations started on another object of this class.
        ''' </summary>
        Public Event AccountIT_GetItemsListCompleted As AccountIT_GetItemsListCompletedEventHandler

        ''' <summary>
        ''' In Visual Basic, RaiseEvent on an event with no handlers does nothing. A caller that
        ''' never subscribes gets no notification and no error.
        ''' </summary>
        Public Event AccountIT_UpdInvoiceIssuedCompleted As AccountIT_UpdInvoiceIssuedCompletedEventHandler

        Public Event AccountIT_ChkInvoiceIssuedCompleted As AccountIT_ChkInvoiceIssuedCompletedEventHandler

        Public Event AccountIT_ChkLicenseCompleted As AccountIT_ChkLicenseCompletedEventHandler

        ''' <summary>
        ''' A handler can be attached with AddHandler or through a WithEvents variable and a Handles
        ''' clause. Either way, its signature must match the event's delegate type.
        ''' </summary>
        Public Event OBMENO_mFlex_LocalTransactionUploadCompleted As OBMENO_mFlex_LocalTransactionUploadCompletedEventHandler

        Public Event OBMENO_mFlex_TranUploadCompleted As OBMENO_mFlex_TranUploadCompletedEventHandler

        Public Event OBMENO_mFlex_TerminalDisplayCompleted As OBMENO_mFlex_TerminalDisplayCompletedEventHandler

        Public Event OBMENO_mFlex_CreateVUIDCompleted As OBMENO_mFlex_CreateVUIDCompletedEventHandler

        Public Event OBMENO_mFlex_PairCompleted As OBMENO_mFlex_PairCompletedEventHandler

        Public Event OBMENO_mFlex_AuthenticateCompleted As OBMENO_mFlex_AuthenticateCompletedEventHandler

        Public Event OBMENO_mFlex_GetMerchantInfoCompleted As OBMENO_mFlex_GetMerchantInfoCompletedEventHandler

        Public Event OBMENO_mFlex_GetServerNameCompleted As OBMENO_mFlex_GetServerNameCompletedEventHandler

        ''' <summary>
        ''' OBMENO_mFlex_TransmitCompleted and OBMENO_TransmitCompleted further down are different
        ''' events, and subscribing to one does not deliver the other.
        ''' </summary>
        Public Event OBMENO_mFlex_TransmitCompleted As OBMENO_mFlex_TransmitCompletedEventHandler

        Public Event OBMENO_mFlex_DoTransactionCompleted As OBMENO_mFlex_DoTransactionCompletedEventHandler

        Public Event OBMENO_mFlex_CancelTransactionCompleted As OBMENO_mFlex_CancelTransactionCompletedEventHandler

        Public Event OBMENO_mFlex_RetrieveTransactionByVUIDCompleted As OBMENO_mFlex_RetrieveTransactionByVUIDCompletedEventHandler

        Public Event OBMENO_mFlex_DoSimpleTransactionCompleted As OBMENO_mFlex_DoSimpleTransactionCompletedEventHandler

        ''' <summary>
        ''' These events follow the same naming rule as the underscore-prefixed fields above. The
        ''' handler type carries the same leading underscore, and for the names that end in an
        ''' underscore it also keeps the underscore before CompletedEventHandler.
        ''' </summary>
        Public Event _ZG_WSVCompleted As _ZG_WSVCompletedEventHandler

        ''' <summary>
        ''' The hidden field Visual Basic creates for this event is _ZG_HSTCompletedEvent, which
        ''' keeps the leading underscore.
        ''' </summary>
        Public Event _ZG_HSTCompleted As _ZG_HSTCompletedEventHandler

        Public Event _ZG_ASMCompleted As _ZG_ASMCompletedEventHandler

        Public Event _ZG_CTFCompleted As _ZG_CTFCompletedEventHandler

        Public Event _ZG_TKRCompleted As _ZG_TKRCompletedEventHandler

        Public Event _ZG_CMNCompleted As _ZG_CMNCompletedEventHandler

        Public Event _ZG_TECompleted As _ZG_TECompletedEventHandler

        Public Event _ZG_DTFCompleted As _ZG_DTFCompletedEventHandler

        Public Event _ZG_AshVCompleted As _ZG_AshVCompletedEventHandler

        ''' <summary>
        ''' Because case is ignored, a handler added to _ZG_TREPCompleted binds to this same event.
        ''' </summary>
        Public Event _ZG_tRepCompleted As _ZG_tRepCompletedEventHandler

        Public Event _ZG_cAltPCompleted As _ZG_cAltPCompletedEventHandler

        Public Event _ZG_GTICompleted As _ZG_GTICompletedEventHandler

        Public Event _ZG_LHCompleted As _ZG_LHCompletedEventHandler

        Public Event _ZG_MRCompleted As _ZG_MRCompletedEventHandler

        Public Event _ZG_GTIbTICompleted As _ZG_GTIbTICompletedEventHandler

        ''' <summary>
        ''' _ZG_ODQCompleted is the last event in the underscore group that joins its stem straight
        ''' to Completed.
        ''' </summary>
        Public Event _ZG_ODQCompleted As _ZG_ODQCompletedEventHandler

        ''' <summary>
        ''' From here on, the event names keep the extra underscore before "Completed" that their
        ''' fields have before "OperationCompleted". Subscribing under the pattern used by the
        ''' earlier events names an event that does not exist.
        ''' </summary>
        Public Event _ZG_ST_Completed As _ZG_ST_CompletedEventHandler

        ''' <summary>
        ''' The hidden field for this event is _ZG_fEOD_CompletedEvent, which keeps both the leading
        ''' underscore and the one before Completed.
        ''' </summary>
        Public Event _ZG_fEOD_Completed As _ZG_fEOD_CompletedEventHandler

        Public Event _ZG_SM_Completed As _ZG_SM_CompletedEventHandler

        Public Event _ZG_SHN_Completed As _ZG_SHN_CompletedEventHandler

        Public Event _ZG_SN_Completed As _ZG_SN_CompletedEventHandler

        Public Event _ZG_CI_Completed As _ZG_CI_CompletedEventHandler

        Public Event _ZG_B4ADB_Completed As _ZG_B4ADB_CompletedEventHandler

        Public Event _ZG_TH_Completed As _ZG_TH_CompletedEventHandler

        ''' <summary>
        ''' _ZG_SV_Completed and _ZG_SVCompleted are different identifiers, and only the form with
        ''' the underscore is declared here.
        ''' </summary>
        Public Event _ZG_SV_Completed As _ZG_SV_CompletedEventHandler

        Public Event _ZG_GCP_Completed As _ZG_GCP_CompletedEventHandler

        ''' <summary>
        ''' SelfPay follows the earlier pattern of a plain name with "Completed" appended and no
        ''' underscores.
        ''' </summary>
        Public Event SelfPayCompleted As SelfPayCompletedEventHandler

        Public Event OBMENO_EMV_GetCardNameByPANCompleted As OBMENO_EMV_GetCardNameByPANCompletedEventHandler

        Public Event OBMENO_BinLookupCompleted As OBMENO_BinLookupCompletedEventHandler

        Public Event OBMENO_EMV_RetakeTrans_XML_NotesCompleted As OBMENO_EMV_RetakeTrans_XML_NotesCompletedEventHandler

        Public Event OBMENO_EMV_GetAsmachtaCompleted As OBMENO_EMV_GetAsmachtaCompletedEventHandler

        Public Event OBMENO_AshEMV_UpdateTran4LocalTransactionCompleted As OBMENO_AshEMV_UpdateTran4LocalTransactionCompletedEventHandler

        ''' <summary>
        ''' OBMENO_AshEMV_Cancel_TransactionCompleted and OBMENO_mFlex_CancelTransactionCompleted
        ''' are separate events, and a handler on one hears nothing from the other.
        ''' </summary>
        Public Event OBMENO_AshEMV_Cancel_TransactionCompleted As OBMENO_AshEMV_Cancel_TransactionCompletedEventHandler

        Public Event OBMENO_AshEMV_ReleaseJ5Completed As OBMENO_AshEMV_ReleaseJ5CompletedEventHandler

        Public Event OBMENO_AshEMV_CNP_TransactionCompleted As OBMENO_AshEMV_CNP_TransactionCompletedEventHandler

        ''' <summary>
        ''' This event is separate from OBMENO_GetErrorDescriptionCompleted further down, so
        ''' listeners for error descriptions from both operations need two subscriptions.
        ''' </summary>
        Public Event OBMENO_AshEMV_GetErrorDescriptionCompleted As OBMENO_AshEMV_GetErrorDescriptionCompletedEventHandler

        Public Event OBMENO_AshEMV_GetTransactionsDBCompleted As OBMENO_AshEMV_GetTransactionsDBCompletedEventHandler

        Public Event OBMENO_AshEMV_TerminalTransmitCompleted As OBMENO_AshEMV_TerminalTransmitCompletedEventHandler

        Public Event OBMENO_AshEMV_GetLastTransmitResultsCompleted As OBMENO_AshEMV_GetLastTransmitResultsCompletedEventHandler

        Public Event OBMENO_AshEMV_HOK_InitCompleted As OBMENO_AshEMV_HOK_InitCompletedEventHandler

        ''' <summary>
        ''' A handler on the Put event is not called when the Get or Ack operation completes, so
        ''' following all three steps takes three subscriptions.
        ''' </summary>
        Public Event OBMENO_AshEMV_Put_HokRequestsZipFileCompleted As OBMENO_AshEMV_Put_HokRequestsZipFileCompletedEventHandler

        Public Event OBMENO_AshEMV_Get_HokAnswersZipFileCompleted As OBMENO_AshEMV_Get_HokAnswersZipFileCompletedEventHandler

        Public Event OBMENO_AshEMV_Ack_HokAnswersZipFileCompleted As OBMENO_AshEMV_Ack_HokAnswersZipFileCompletedEventHandler

        Public Event OBMENO_AshEMV_Put_HokRequestsTXTCompleted As OBMENO_AshEMV_Put_HokRequestsTXTCompletedEventHandler

        Public Event OBMENO_AshEMV_Get_HokAnswersTXTCompleted As OBMENO_AshEMV_Get_HokAnswersTXTCompletedEventHandler

        Public Event OBMENO_AshEMV_Ack_HokAnswersTXTCompleted As OBMENO_AshEMV_Ack_HokAnswersTXTCompletedEventHandler

        Public Event OBMENO_AshEMV_Put_BatchRequestsZipFileCompleted As OBMENO_AshEMV_Put_BatchRequestsZipFileCompletedEventHandler

        Public Event OBMENO_AshEMV_Get_BatchAnswersZipFileCompleted As OBMENO_AshEMV_Get_BatchAnswersZipFileCompletedEventHandler

        Public Event OBMENO_AshEMV_Ack_BatchAnswersZipFileCompleted As OBMENO_AshEMV_Ack_BatchAnswersZipFileCompletedEventHandler

        Public Event OBMENO_AshEMV_Put_BatchRequestsTXTCompleted As OBMENO_AshEMV_Put_BatchRequestsTXTCompletedEventHandler

        Public Event OBMENO_AshEMV_Get_BatchAnswersTXTCompleted As OBMENO_AshEMV_Get_BatchAnswersTXTCompletedEventHandler

        Public Event OBMENO_AshEMV_Ack_BatchAnswersTXTCompleted As OBMENO_AshEMV_Ack_BatchAnswersTXTCompletedEventHandler

        ''' <summary>
        ''' OBMENO_CC_TransactionCompleted and OBMENO_CC_TransactionRequestCompleted on the next
        ''' line are separate events.
        ''' </summary>
        Public Event OBMENO_CC_TransactionCompleted As OBMENO_CC_TransactionCompletedEventHandler

        Public Event OBMENO_CC_TransactionRequestCompleted As OBMENO_CC_TransactionRequestCompletedEventHandler

        ''' <summary>
        ''' The _INTIN events are separate from OBMENO_PutTransactionRequestCompleted and
        ''' OBMENO_PutMultiTransactionRequestCompleted below.
        ''' </summary>
        Public Event OBMENO_PutTransactionRequest_INTINCompleted As OBMENO_PutTransactionRequest_INTINCompletedEventHandler

        Public Event OBMENO_PutMultiTransactionRequest_INTINCompleted As OBMENO_PutMultiTransactionRequest_INTINCompletedEventHandler

        Public Event OBMENO_PutTransactionRequestCompleted As OBMENO_PutTransactionRequestCompletedEventHandler

        Public Event OBMENO_GetTransactionResultsCompleted As OBMENO_GetTransactionResultsCompletedEventHandler

        Public Event OBMENO_PutMultiTransactionRequestZipFileCompleted As OBMENO_PutMultiTransactionRequestZipFileCompletedEventHandler

        Public Event OBMENO_GetMultiTransactionResultsZipFileCompleted As OBMENO_GetMultiTransactionResultsZipFileCompletedEventHandler

        Public Event OBMENO_PutMultiTransactionRequestCompleted As OBMENO_PutMultiTransactionRequestCompletedEventHandler

        Public Event OBMENO_GetMultiTransactionResultsCompleted As OBMENO_GetMultiTransactionResultsCompletedEventHandler

        Public Event OBMENO_ezCountDocCompleted As OBMENO_ezCountDocCompletedEventHandler

        ''' <summary>
        ''' OBMENO_TransmitGetDUMPCompleted and OBMENO_TransmitCompleted are two events, and a
        ''' handler on one is not called for the other.
        ''' </summary>
        Public Event OBMENO_TransmitGetDUMPCompleted As OBMENO_TransmitGetDUMPCompletedEventHandler

        Public Event OBMENO_TransmitCompleted As OBMENO_TransmitCompletedEventHandler

        Public Event OBMENO_PingCompleted As OBMENO_PingCompletedEventHandler

        Public Event OBMENO_GetTransactionIDCompleted As OBMENO_GetTransactionIDCompletedEventHandler

        Public Event OBMENO_GetErrorDescriptionCompleted As OBMENO_GetErrorDescriptionCompletedEventHandler

        Public Event OBMENO_SendNotesCompleted As OBMENO_SendNotesCompletedEventHandler

        Public Event OBMENO_PutTransactionAcknowledgeCompleted As OBMENO_PutTransactionAcknowledgeCompletedEventHandler

        Public Event OBMENO_GetTerminalInfoCompleted As OBMENO_GetTerminalInfoCompletedEventHandler

        Public Event OBMENO_GetMonthTransactionsCompleted As OBMENO_GetMonthTransactionsCompletedEventHandler

        Public Event OBMENO_GetTransactionNotesCompleted As OBMENO_GetTransactionNotesCompletedEventHandler

        Public Event OBMENO_TokenHandlerCompleted As OBMENO_TokenHandlerCompletedEventHandler

        Public Event OBMENO_Redirect_GetTransIDCompleted As OBMENO_Redirect_GetTransIDCompletedEventHandler

        ''' <summary>
        ''' OBMENO_Redirect_GetTransResultCompleted is declared last but has the same instance scope
        ''' and no-handler behaviour as every other event in the class.
        ''' </summary>
        Public Event OBMENO_Redirect_GetTransResultCompleted As OBMENO_Redirect_GetTransResultCompletedEventHandler

    End Class

End Namespace
