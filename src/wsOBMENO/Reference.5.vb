Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsOBMENO
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub AccountIT_ChkInvoiceIssuedCompletedEventHandler(ByVal sender As Object, ByVal e As AccountIT_ChkInvoiceIssuedCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub AccountIT_ChkLicenseCompletedEventHandler(ByVal sender As Object, ByVal e As AccountIT_ChkLicenseCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub AccountIT_CreateDocumentCompletedEventHandler(ByVal sender As Object, ByVal e As AccountIT_CreateDocumentCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub AccountIT_GetCustomersListCompletedEventHandler(ByVal sender As Object, ByVal e As AccountIT_GetCustomersListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub AccountIT_GetItemsListCompletedEventHandler(ByVal sender As Object, ByVal e As AccountIT_GetItemsListCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub AccountIT_UpdInvoiceIssuedCompletedEventHandler(ByVal sender As Object, ByVal e As AccountIT_UpdInvoiceIssuedCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_AshEMV_Ack_BatchAnswersTXTCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_AshEMV_Ack_BatchAnswersTXTCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_AshEMV_Ack_BatchAnswersZipFileCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_AshEMV_Ack_BatchAnswersZipFileCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_AshEMV_Ack_HokAnswersTXTCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_AshEMV_Ack_HokAnswersTXTCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_AshEMV_Ack_HokAnswersZipFileCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_AshEMV_Ack_HokAnswersZipFileCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_AshEMV_CNP_TransactionCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_AshEMV_CNP_TransactionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_AshEMV_Cancel_TransactionCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_AshEMV_Cancel_TransactionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_AshEMV_GetErrorDescriptionCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_AshEMV_GetErrorDescriptionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_AshEMV_GetLastTransmitResultsCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_AshEMV_GetLastTransmitResultsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_AshEMV_GetTransactionsDBCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_AshEMV_GetTransactionsDBCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_AshEMV_Get_BatchAnswersTXTCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_AshEMV_Get_BatchAnswersTXTCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_AshEMV_Get_BatchAnswersZipFileCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_AshEMV_Get_BatchAnswersZipFileCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_AshEMV_Get_HokAnswersTXTCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_AshEMV_Get_HokAnswersTXTCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_AshEMV_Get_HokAnswersZipFileCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_AshEMV_Get_HokAnswersZipFileCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_AshEMV_HOK_InitCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_AshEMV_HOK_InitCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_AshEMV_Put_BatchRequestsTXTCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_AshEMV_Put_BatchRequestsTXTCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_AshEMV_Put_BatchRequestsZipFileCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_AshEMV_Put_BatchRequestsZipFileCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_AshEMV_Put_HokRequestsTXTCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_AshEMV_Put_HokRequestsTXTCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_AshEMV_Put_HokRequestsZipFileCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_AshEMV_Put_HokRequestsZipFileCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_AshEMV_ReleaseJ5CompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_AshEMV_ReleaseJ5CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_AshEMV_TerminalTransmitCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_AshEMV_TerminalTransmitCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_AshEMV_UpdateTran4LocalTransactionCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_AshEMV_UpdateTran4LocalTransactionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_BinLookupCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_BinLookupCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_CC_TransactionCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_CC_TransactionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_CC_TransactionRequestCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_CC_TransactionRequestCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_EMV_GetAsmachtaCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_EMV_GetAsmachtaCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_EMV_GetCardNameByPANCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_EMV_GetCardNameByPANCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_EMV_RetakeTrans_XML_NotesCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_EMV_RetakeTrans_XML_NotesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_GetDB_TableCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_GetDB_TableCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_GetErrorDescriptionCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_GetErrorDescriptionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_GetMonthTransactionsCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_GetMonthTransactionsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_GetMultiTransactionResultsCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_GetMultiTransactionResultsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_GetMultiTransactionResultsZipFileCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_GetMultiTransactionResultsZipFileCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_GetTerminalInfoCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_GetTerminalInfoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_GetTransactionIDCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_GetTransactionIDCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_GetTransactionNotesCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_GetTransactionNotesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_GetTransactionResultsCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_GetTransactionResultsCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_PingCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_PingCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_PutMultiTransactionRequestCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_PutMultiTransactionRequestCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_PutMultiTransactionRequestZipFileCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_PutMultiTransactionRequestZipFileCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_PutMultiTransactionRequest_INTINCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_PutMultiTransactionRequest_INTINCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_PutTransactionAcknowledgeCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_PutTransactionAcknowledgeCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_PutTransactionRequestCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_PutTransactionRequestCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_PutTransactionRequest_INTINCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_PutTransactionRequest_INTINCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_Redirect_GetTransDataCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_Redirect_GetTransDataCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_Redirect_GetTransIDCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_Redirect_GetTransIDCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_Redirect_GetTransResultCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_Redirect_GetTransResultCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_Redirect_SetTransStatusCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_Redirect_SetTransStatusCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_SendNotesCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_SendNotesCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_TokenHandlerCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_TokenHandlerCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_TransmitCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_TransmitCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_TransmitGetDUMPCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_TransmitGetDUMPCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_ezCountDocCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_ezCountDocCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_mFlex_AuthenticateCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_mFlex_AuthenticateCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_mFlex_CancelTransactionCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_mFlex_CancelTransactionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_mFlex_CreateVUIDCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_mFlex_CreateVUIDCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_mFlex_DoSimpleTransactionCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_mFlex_DoSimpleTransactionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_mFlex_DoTransactionCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_mFlex_DoTransactionCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_mFlex_GetMerchantInfoCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_mFlex_GetMerchantInfoCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_mFlex_GetServerNameCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_mFlex_GetServerNameCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_mFlex_LocalTransactionUploadCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_mFlex_LocalTransactionUploadCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_mFlex_PairCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_mFlex_PairCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_mFlex_RetrieveTransactionByVUIDCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_mFlex_RetrieveTransactionByVUIDCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_mFlex_TerminalDisplayCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_mFlex_TerminalDisplayCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_mFlex_TranUploadCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_mFlex_TranUploadCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub OBMENO_mFlex_TransmitCompletedEventHandler(ByVal sender As Object, ByVal e As OBMENO_mFlex_TransmitCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub SelfPayCompletedEventHandler(ByVal sender As Object, ByVal e As SelfPayCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub _ZG_ASMCompletedEventHandler(ByVal sender As Object, ByVal e As _ZG_ASMCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub _ZG_AshVCompletedEventHandler(ByVal sender As Object, ByVal e As _ZG_AshVCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub _ZG_B4ADB_CompletedEventHandler(ByVal sender As Object, ByVal e As _ZG_B4ADB_CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub _ZG_CI_CompletedEventHandler(ByVal sender As Object, ByVal e As _ZG_CI_CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub _ZG_CMNCompletedEventHandler(ByVal sender As Object, ByVal e As _ZG_CMNCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub _ZG_CTFCompletedEventHandler(ByVal sender As Object, ByVal e As _ZG_CTFCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub _ZG_DTFCompletedEventHandler(ByVal sender As Object, ByVal e As _ZG_DTFCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub _ZG_GCP_CompletedEventHandler(ByVal sender As Object, ByVal e As _ZG_GCP_CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub _ZG_GTICompletedEventHandler(ByVal sender As Object, ByVal e As _ZG_GTICompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub _ZG_GTIbTICompletedEventHandler(ByVal sender As Object, ByVal e As _ZG_GTIbTICompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub _ZG_HSTCompletedEventHandler(ByVal sender As Object, ByVal e As _ZG_HSTCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub _ZG_LHCompletedEventHandler(ByVal sender As Object, ByVal e As _ZG_LHCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub _ZG_MRCompletedEventHandler(ByVal sender As Object, ByVal e As _ZG_MRCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub _ZG_ODQCompletedEventHandler(ByVal sender As Object, ByVal e As _ZG_ODQCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub _ZG_SHN_CompletedEventHandler(ByVal sender As Object, ByVal e As _ZG_SHN_CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub _ZG_SM_CompletedEventHandler(ByVal sender As Object, ByVal e As _ZG_SM_CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub _ZG_SN_CompletedEventHandler(ByVal sender As Object, ByVal e As _ZG_SN_CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub _ZG_ST_CompletedEventHandler(ByVal sender As Object, ByVal e As _ZG_ST_CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub _ZG_SV_CompletedEventHandler(ByVal sender As Object, ByVal e As _ZG_SV_CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub _ZG_TECompletedEventHandler(ByVal sender As Object, ByVal e As _ZG_TECompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub _ZG_TH_CompletedEventHandler(ByVal sender As Object, ByVal e As _ZG_TH_CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub _ZG_TKRCompletedEventHandler(ByVal sender As Object, ByVal e As _ZG_TKRCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub _ZG_WSVCompletedEventHandler(ByVal sender As Object, ByVal e As _ZG_WSVCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub _ZG_cAltPCompletedEventHandler(ByVal sender As Object, ByVal e As _ZG_cAltPCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub _ZG_fEOD_CompletedEventHandler(ByVal sender As Object, ByVal e As _ZG_fEOD_CompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")>  _
    Public Delegate Sub _ZG_tRepCompletedEventHandler(ByVal sender As Object, ByVal e As _ZG_tRepCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class OBMENO_GetDB_TableCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the call's output values in a fixed order: slot 0 is the return value read by
        ''' Result, and slot 1 is the DataSet read by DataSet2Fill. Each getter reads its own slot
        ''' by index, so a property's meaning depends only on the position it reads, not on any name
        ''' stored with the value.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly can build these arguments. The exception,
        ''' cancelled flag and user state go to AsyncCompletedEventArgs, which exposes them as
        ''' Error, Cancelled and UserState to whoever handles the completion event.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' In Visual Basic, MyBase.New must be the first statement of a constructor. The base
            ' fields are therefore set before the results array, and every getter's check below
            ' relies on them.
            MyBase.New(exception, cancelled, userState)
            ' Keeps the caller's array reference itself, not a copy. If whoever passed it later
            ' writes into the same array, the getters read the new values.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                ' From AsyncCompletedEventArgs: it throws InvalidOperationException when Cancelled
                ' is True, and TargetInvocationException wrapping Error when Error is set.
                ' Otherwise it returns and the slot is read. A failed or cancelled call can
                ' therefore never yield a value here.
                Me.RaiseExceptionIfNecessary
                ' CType from Object runs the runtime's Integer conversion. A boxed Integer unboxes
                ' as it is, Nothing becomes 0, and a numeric string such as "7" is parsed to 7. A
                ' slot holding something that cannot convert throws InvalidCastException at this
                ' read, not when the array was stored.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property DataSet2Fill() As System.Data.DataSet
            Get
                ' Every getter repeats the check, not just Result. Reading DataSet2Fill alone on a
                ' failed call still throws, so a handler cannot get a half-filled table from an
                ' errored call.
                Me.RaiseExceptionIfNecessary
                ' For a reference type, CType is a plain cast. Nothing in slot 1 comes back as
                ' Nothing, not as an empty DataSet, and any other object type throws
                ' InvalidCastException. Callers that fill a grid from it must handle Nothing
                ' themselves.
                Return CType(Me.results(1),System.Data.DataSet)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class OBMENO_GetMonthTransactionsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Only one slot is read here: index 0 feeds Result. An array longer than one is harmless,
        ''' because nothing beyond slot 0 is touched.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' userState is handed back untouched through UserState. It lets a completion handler tell
        ''' which of several overlapping calls this result belongs to, since the event alone carries
        ''' no request identity.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Base values are set first, as in every constructor of this kind.
            MyBase.New(exception, cancelled, userState)
            ' The array is stored as given. An empty array is accepted here and only fails later,
            ' with IndexOutOfRangeException, when Result reads slot 0.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Long
            Get
                ' Cancelled is checked before Error, so a call that was both cancelled and failed
                ' reports InvalidOperationException rather than its inner error.
                Me.RaiseExceptionIfNecessary
                ' Converts to Long rather than Integer. A boxed Integer 42 widens to 42L, a boxed
                ' Long passes unchanged, and Nothing gives 0L, so a zero cannot be told from a
                ' missing value here.
                Return CType(Me.results(0),Long)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class OBMENO_GetTerminalInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Three slots in order: 0 for the Integer result code, 1 for Terminal_Name, 2 for
        ''' Terminal_Email. All three getters index this one array.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same shape as the other result classes: exception, cancel flag and user state go to the
        ''' base class, and the output array is kept as is.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' The base class must be built before the results field is assigned.
            MyBase.New(exception, cancelled, userState)
            ' Array stored by reference. An array with fewer than three slots only fails when the
            ' missing slot's getter is read.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                ' Throws for a failed or cancelled call before any slot is read. Handlers should
                ' test Error and Cancelled first if they do not want an exception.
                Me.RaiseExceptionIfNecessary
                ' Slot 0 is converted with the runtime Integer conversion. For example, a boxed 0
                ' reads as 0 and Nothing also reads as 0.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Terminal_Name() As String
            Get
                ' The check runs again for each property read, so each getter is independent of
                ' whether Result was read first.
                Me.RaiseExceptionIfNecessary
                ' A String cast: Nothing stays Nothing. Visual Basic's = operator treats Nothing
                ' and "" as equal, so a test such as Terminal_Name = "" is True for both, while
                ' String.IsNullOrEmpty also catches both.
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Terminal_Email() As String
            Get
                ' Fails the same way as the other getters for a cancelled or errored call.
                Me.RaiseExceptionIfNecessary
                ' Slot 2 is the last slot read in this class. Swapping it with slot 1 in the array
                ' would silently swap name and e-mail, since nothing checks which value is which.
                Return CType(Me.results(2),String)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class OBMENO_GetTransactionNotesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Three slots: 0 for the Integer result, 1 for MerchantNote and 2 for ClientNote, read by
        ''' position only.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Accepts any array. Its length and contents are not checked until a property is read.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Base constructor first, so Error and Cancelled are in place before the first getter
            ' call.
            MyBase.New(exception, cancelled, userState)
            ' Same array reference is kept. The two notes are read straight out of it on each
            ' property access, not cached.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                ' Raises the stored error or the cancellation before the result code is converted.
                Me.RaiseExceptionIfNecessary
                ' Slot 0 to Integer. For example, a boxed 3 gives 3, and a string "3" in the slot
                ' is parsed to 3 as well.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property MerchantNote() As String
            Get
                ' Each note getter guards itself with the same check, so reading only the notes of
                ' a failed call still throws.
                Me.RaiseExceptionIfNecessary
                ' Slot 1 is cast to String. Nothing comes back as Nothing, not "".
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property ClientNote() As String
            Get
                ' Same guard as above, and needed here too: any getter may be the first one read.
                Me.RaiseExceptionIfNecessary
                ' Slot 2 is the second note. A non-string object in this slot throws
                ' InvalidCastException on this read.
                Return CType(Me.results(2),String)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class OBMENO_PutTransactionAcknowledgeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' A single slot is used: index 0 carries the Integer result and nothing else is exposed.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same constructor shape. The exception and cancel state passed here decide whether Result
        ''' can be read at all.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Base state first, as the language requires.
            MyBase.New(exception, cancelled, userState)
            ' Reference kept. A Nothing array is stored without complaint and would only fail on
            ' reading Result.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                ' Cancellation or error is raised here before the only value is touched.
                Me.RaiseExceptionIfNecessary
                ' Nothing gives 0 and a boxed Integer is unboxed. A boxed Double 1.5 would round
                ' to 2 under Visual Basic's round-half-to-even rule.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class OBMENO_Redirect_GetTransDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Fifteen slots, 0 to 14, each read by one property in order. They run from Result (0) and
        ''' TerminalNum (1) through TransSUM (4), TransTASH (5) and CreditType (8), to Header_1,
        ''' Header_2 and Footer_1 (11 to 13) and Language (14). The types differ per slot: Integer,
        ''' String and Double.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Nothing here checks that fifteen values arrive. A shorter array only throws when a
        ''' getter past its end is read, so the early properties can still work.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Base values first: every one of the fifteen getters depends on Error and Cancelled
            ' being set.
            MyBase.New(exception, cancelled, userState)
            ' One shared array serves all fifteen getters. Reading a property twice reads the slot
            ' twice, with the conversion repeated each time.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                ' Any property read on a failed or cancelled call throws before its slot is
                ' touched.
                Me.RaiseExceptionIfNecessary
                ' The Integer result code sits in slot 0, as in every class here.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property TerminalNum() As String
            Get
                ' Each String getter guards itself, so reading any one of them alone is enough to
                ' surface a stored error.
                Me.RaiseExceptionIfNecessary
                ' TerminalNum is taken as a String from slot 1, so leading zeros in it survive.
                ' They would be lost if it were read as a number.
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property TerminalPassword() As String
            Get
                ' The same check comes before this String slot.
                Me.RaiseExceptionIfNecessary
                ' Slot 2 is cast to String as it is, with no trimming or decoding here.
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property TerminalName() As String
            Get
                ' The check repeats for this getter as well.
                Me.RaiseExceptionIfNecessary
                ' Slot 3 holds TerminalName. Nothing stays Nothing.
                Return CType(Me.results(3),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property TransSUM() As Double
            Get
                ' Failed calls throw here too, before the amount is converted.
                Me.RaiseExceptionIfNecessary
                ' Slot 4 is converted to Double. A boxed Double 100.5 reads as 100.5, a boxed
                ' Decimal 100.5D converts to 100.5, and Nothing reads as 0.0, so a missing amount
                ' looks like zero.
                Return CType(Me.results(4),Double)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property TransTASH() As Integer
            Get
                ' Same guard before slot 5.
                Me.RaiseExceptionIfNecessary
                ' Slot 5 is converted to Integer. A boxed Integer 3 reads as 3. A fractional value
                ' would be rounded half to even, so 2.5 gives 2 and 3.5 gives 4.
                Return CType(Me.results(5),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property TransREF() As String
            Get
                ' The guard repeats for slot 6.
                Me.RaiseExceptionIfNecessary
                ' TransREF is read from slot 6 as a String, with no conversion beyond the cast.
                Return CType(Me.results(6),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property TransCurrency() As Integer
            Get
                ' Same check before slot 7.
                Me.RaiseExceptionIfNecessary
                ' Slot 7 is converted to Integer. Nothing gives 0, which cannot be told apart from
                ' a real 0 here.
                Return CType(Me.results(7),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property CreditType() As Integer
            Get
                ' Same check before slot 8.
                Me.RaiseExceptionIfNecessary
                ' Slot 8 is converted to Integer by the same runtime conversion as the other
                ' Integer slots.
                Return CType(Me.results(8),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property CustomerEmail() As String
            Get
                ' Same check before slot 9.
                Me.RaiseExceptionIfNecessary
                ' Slot 9 is cast to String. Nothing and "" compare equal under Visual Basic's =
                ' operator.
                Return CType(Me.results(9),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property ReturnURL() As String
            Get
                ' The guard repeats for slot 10.
                Me.RaiseExceptionIfNecessary
                ' Slot 10 is returned as a plain String, with no parsing or checking of its form
                ' here.
                Return CType(Me.results(10),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Header_1() As String
            Get
                ' Each header and footer getter carries its own guard.
                Me.RaiseExceptionIfNecessary
                ' Slot 11 is read as a String.
                Return CType(Me.results(11),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Header_2() As String
            Get
                ' The same guard applies before slot 12.
                Me.RaiseExceptionIfNecessary
                ' Slot 12 is the second header line. Its index sits right after Header_1, so
                ' inserting a slot between them would shift every later property.
                Return CType(Me.results(12),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Footer_1() As String
            Get
                ' Same check before slot 13.
                Me.RaiseExceptionIfNecessary
                ' Slot 13 is read as a String.
                Return CType(Me.results(13),String)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property Language() As String
            Get
                ' The last guarded getter, reading the highest slot.
                Me.RaiseExceptionIfNecessary
                ' Slot 14 is the final index. An array of exactly fifteen values is the smallest
                ' one for which every property of this class can be read without
                ' IndexOutOfRangeException.
                Return CType(Me.results(14),String)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class OBMENO_Redirect_GetTransIDCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Three slots: 0 for Result, 1 for TransSUM and 2 for TransID. TransSUM's slot is 1 here
        ''' but 4 in the class above, because each class's indexes stand on their own.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same shape: exception, cancel flag and user state go to the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Base state is set before the array.
            MyBase.New(exception, cancelled, userState)
            ' Array kept by reference, as in the other classes.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                ' Throws for a failed or cancelled call before the code in slot 0 is read.
                Me.RaiseExceptionIfNecessary
                ' Slot 0 is converted to Integer, and Nothing gives 0.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property TransSUM() As Double
            Get
                ' The guard repeats for the amount.
                Me.RaiseExceptionIfNecessary
                ' Slot 1 is converted to Double. A boxed Integer 50 widens to 50.0.
                Return CType(Me.results(1),Double)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property TransID() As String
            Get
                ' The same guard comes before the identifier.
                Me.RaiseExceptionIfNecessary
                ' TransID is kept as a String from slot 2, so its characters pass through
                ' unchanged.
                Return CType(Me.results(2),String)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class OBMENO_Redirect_GetTransResultCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two slots are read: 0 for Result and 1 for TransResult.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same constructor as the others, with base state and the output array.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Base constructor runs first.
            MyBase.New(exception, cancelled, userState)
            ' Array stored as given.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                ' Raises the stored error or the cancellation before converting slot 0.
                Me.RaiseExceptionIfNecessary
                ' Slot 0 is converted to Integer. Result and TransResult are independent reads of
                ' the same array.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property TransResult() As String
            Get
                ' TransResult has its own guard, so reading it alone on a failed call throws too.
                Me.RaiseExceptionIfNecessary
                ' Slot 1 is returned as a String. Any interpretation of its text is left to the
                ' caller.
                Return CType(Me.results(1),String)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class OBMENO_Redirect_SetTransStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Only slot 0 is exposed, through Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The exception and cancel state passed here are all that decide whether Result throws.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Base values are set first.
            MyBase.New(exception, cancelled, userState)
            ' The array reference is kept. Only its first element is ever read.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                ' Cancelled raises InvalidOperationException and Error raises
                ' TargetInvocationException, both before any read.
                Me.RaiseExceptionIfNecessary
                ' Slot 0 is converted to Integer, and Nothing or a boxed 0 both read as 0.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class OBMENO_TokenHandlerCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Two slots: 0 for the Integer Result and 1 for the TokenSTR string.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same shape as every class above.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Base state is set before the array is stored.
            MyBase.New(exception, cancelled, userState)
            ' Stores the same array the caller passed in.
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Integer
            Get
                ' Throws for a failed or cancelled call before slot 0 is read.
                Me.RaiseExceptionIfNecessary
                ' Slot 0 is converted to Integer by the runtime conversion.
                Return CType(Me.results(0),Integer)
            End Get
        End Property
        
        '''<remarks/>
        Public ReadOnly Property TokenSTR() As String
            Get
                ' The token getter repeats the check, so a failed call never hands back a token.
                Me.RaiseExceptionIfNecessary
                ' Slot 1 is cast to String. Nothing stays Nothing, so callers should test for both
                ' Nothing and "" before using the token.
                Return CType(Me.results(1),String)
            End Get
        End Property
        
    End Class
    
End Namespace
