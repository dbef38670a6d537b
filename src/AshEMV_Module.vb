' Drives card payments through the EmvInterface and TransEMV libraries. AshEMV_GetPinPadInfo finds
' a supported PIN pad among the Windows Plug and Play devices and stores its port and type in the
' module fields, which AshEMV_Get_Shva_PinPadType, AshEMV_Init_PinPad and the PinPad path of
' AshEMV_CC_Transaction then read, so detection must run first. Transactions and batch
' transmission switch the process-wide current directory to a terminal folder for each library
' call and restore it to CurrentWorkingPath afterwards, so two such calls running at once would
' disturb each other. Result XML from the library is read through AshEMV_XML_GetNodeValue,
' indented by AshEMV_XML_formatXML, and can be turned into a fixed-width record by
' AshEMV_IntOT_2_OLD_IntOT, and after a successful batch the library's dump.txt is drawn into a
' JPEG report. Option Compare Text makes =, <> and Select Case on strings in this module ignore
' case.
Option Compare Text

Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Xml

Module AshEMV_Module

#Region "AshTerm Details"
    ''' <summary>
    ''' Results of AshEMV_GetPinPadInfo. All four are cleared at the start of each detection and
    ''' stay empty when no device matches or detection fails.
    ''' </summary>
    Public EMV_PinPad_ComPort As String = ""
    Public EMV_PinPad_Type As String = ""
    Public EMV_PinPad_Signature As String = ""
    Public EMV_PinPad_Manufacturer As String = ""

    ''' <summary>
    ''' Captured when the module is first used. Every method that changes the current directory sets
    ''' it back to this path, so later calls start from the same folder.
    ''' </summary>
    Public CurrentWorkingPath As String = Directory.GetCurrentDirectory()

    ''' <summary>
    ''' The three lists are parallel: index i of each describes one supported device, giving its
    ''' type name, the text that must appear in the device's Manufacturer and the text that must
    ''' appear in its Caption. Lower indexes are searched first, and the type names are the keys
    ''' matched in AshEMV_Get_Shva_PinPadType.
    ''' </summary>
    Public EMV_PinPad_Type_List As String() = {"Verifone", "UIC (Dangot)", "PAX (XIC-Modularity)"}
    Public EMV_PinPad_Manufacturer_List As String() = {"Verifone", "Uniform Ind Corp.", "PAX Technology Co. Ltd"}
    Public EMV_PinPad_Signature_List As String() = {"VX 805 Terminal", "PIN Pad 791", "USB Serial Port"}

    ''' <summary>
    ''' Returns True and fills the EMV_PinPad fields for the first match. The outer loop runs over
    ''' the lists, so a device at a lower index wins even if another supported device is enumerated
    ''' first, and the Win32_PnPEntity query is run again for each list entry.
    ''' </summary>
    Public Function AshEMV_GetPinPadInfo() As Boolean
        Dim spSignatureName As String = ""
        Dim spManufacturer As String = ""
        Dim foundIt As Boolean = False

        Dim CurrSerialDeviceSignature As String = ""
        Dim CurrSerialDeviceManufacturer As String = ""
        Dim CurrComPort As String = ""

        Dim iter As Integer = 0

        EMV_PinPad_Signature = ""
        EMV_PinPad_Type = ""
        EMV_PinPad_Manufacturer = ""
        EMV_PinPad_ComPort = ""

        Try
            iter = 0
            For iter = 0 To EMV_PinPad_Signature_List.Length - 1
                CurrSerialDeviceSignature = EMV_PinPad_Signature_List(iter)
                CurrSerialDeviceManufacturer = EMV_PinPad_Manufacturer_List(iter)
                Dim searcher As System.Management.ManagementObjectSearcher = New System.Management.ManagementObjectSearcher("SELECT * From Win32_PnPEntity")

                For Each QueryObj As System.Management.ManagementObject In searcher.Get()
                    spSignatureName = QueryObj("Caption")
                    ' Comparing a String with Nothing in VB treats Nothing as empty, so devices
                    ' with no caption or an empty one are skipped.
                    If spSignatureName <> Nothing Then
                        If spSignatureName.ToLower.Contains(CurrSerialDeviceSignature.ToLower) Then
                            ' If a device matches by caption but its Manufacturer is null, the
                            ' ToLower call throws. That lands in the Catch and ends the whole
                            ' search with False.
                            spManufacturer = QueryObj("Manufacturer")
                            If spManufacturer.ToLower.Contains(CurrSerialDeviceManufacturer.ToLower) Then
                                ' Trace for the caption in the comment below: removing the
                                ' signature leaves " (COM10)", and removing brackets and trimming
                                ' leaves "COM10", which sanitizing keeps as is.
                                CurrComPort = spSignatureName
                                'spSignatureName is like: VX 805 Terminal (COM10)
                                CurrComPort = CurrComPort.Replace(CurrSerialDeviceSignature, "")
                                CurrComPort = CurrComPort.Replace("(", "")
                                CurrComPort = CurrComPort.Replace(")", "")
                                CurrComPort = CurrComPort.Trim
                                EMV_PinPad_ComPort = AshEMV_WhiteListSanitate(CurrComPort, "")
                                EMV_PinPad_Manufacturer = spManufacturer
                                EMV_PinPad_Signature = spSignatureName
                                EMV_PinPad_Type = EMV_PinPad_Type_List(iter)
                                AshEMV_GetPinPadInfo = True
                                ' The GoTo skips the reset block below, so the fields keep the
                                ' found values.
                                GoTo ExFunc
                            End If

                        End If
                    End If
                Next
            Next
        Catch ex As Exception
            ' Builds a report of the fields and the error and shows it in a modal message box. It
            ' then clears the fields, so callers see the same empty state as when nothing was
            ' found.
            CurrComPort = "PP_Signature-" & EMV_PinPad_Signature & vbCrLf &
                            "PP_Type-" & EMV_PinPad_Type & vbCrLf &
                                "PP_Manufactorer-" & EMV_PinPad_Manufacturer & vbCrLf &
                                    "PP_ComPort-" & EMV_PinPad_ComPort & vbCrLf &
                                        "ErrMsg-" & ex.Message
            MsgBox(CurrComPort, MsgBoxStyle.Critical, "שגיאה בזיהוי מסופון")
            EMV_PinPad_Signature = ""
            EMV_PinPad_Type = ""
            EMV_PinPad_Manufacturer = ""
            EMV_PinPad_ComPort = ""
            Return False
        End Try

        ' Reached only when no list entry matched any device.
        EMV_PinPad_Signature = ""
        EMV_PinPad_Type = ""
        EMV_PinPad_Manufacturer = ""
        EMV_PinPad_ComPort = ""
        AshEMV_GetPinPadInfo = False
ExFunc:
        Return AshEMV_GetPinPadInfo
    End Function

    ''' <summary>
    ''' Sends a transaction with fixed entry mode, currency, credit terms and type, unlike
    ''' AshEMV_CC_Transaction, which takes these as arguments. Returns 0 on success, the library's
    ''' non-zero status otherwise, or -1 when an exception is raised. IntOTxml and EMV_TranRecord
    ''' come from the library's output object.
    ''' </summary>
    Public Function AshEMV_Batch_Transaction(ByVal TerminalFolder As String, ByVal PrmJ As Integer, ByVal PAN As String, ByVal Expiry As String, ByVal TransSum As Double, ByVal CVV2 As String, ByVal ID As String, ByVal ApprovalCode As String, ByVal Addendum1Settl As String, ByRef IntOTxml As String, ByRef ErrorDesc As String, ByRef EMV_TranRecord As String) As Integer
        Dim oReq As New EmvInterface.clsRequestTreatment
        Dim oInput As New EmvInterface.clsInput
        Dim oGlobal As New EmvInterface.clsGlobal

        Dim ErrStr As String = ""
        Dim iRet As Integer = 0
        Dim InternalsRet As Integer = -1
        Dim TranSumInt As String = ""
        Dim i As Integer = 0

        IntOTxml = ""
        ErrorDesc = ""
        EMV_TranRecord = ""

        Try
            oInput.clientInputPan = PAN.Trim
            oInput.cvv2 = CVV2.Trim
            oInput.id = ID.Trim
            ' With an approval code, the request is marked with code 7 and given the original
            ' amount. With an empty code, these three fields are left unset here.
            If ApprovalCode <> "" Then
                oInput.authorizationNo = ApprovalCode.Trim
                oInput.authorizationCodeManpik = "7"
                oInput.originalAmount = TransSum
            End If
            oInput.expirationDate = Expiry.Trim
            oInput.panEntryMode = "50"
            oInput.currency = "376"
            oInput.creditTerms = "1"
            oInput.addendum1Settl = Addendum1Settl.Trim
            oInput.parameterJ = PrmJ

            ' The amount is sent in hundredths: 12.34 becomes 1234, and the Abs call turns -12.34
            ' into 1234 as well. Assigning the Double to an Integer rounds, and a sum beyond the
            ' Integer range throws, giving -1 from the Catch.
            InternalsRet = TransSum * 100
            InternalsRet = System.Math.Abs(InternalsRet)
            oInput.amount = InternalsRet
            oInput.tranType = "01"

            oReq.path.workingDirectory = TerminalFolder.Trim

            ' The current directory is switched for the AshGen call and restored after the Try, so
            ' it is also restored when the call throws.
            Directory.SetCurrentDirectory(TerminalFolder)
            InternalsRet = oReq.AshGen(oInput, oGlobal)

            '------------------------
            IntOTxml = oGlobal.outputObj.xmlStr.valueTag
            EMV_TranRecord = oGlobal.outputObj.tranRecord.valueTag
            '------------------------

            ErrStr = AshEMV_GetAshStatusDesc(InternalsRet)

            ' Only a successful result is indented; if that XML does not parse,
            ' AshEMV_XML_formatXML gives an empty string. On failure, ErrorDesc has the form
            ' "status - description".
            If InternalsRet = 0 Then
                'Trans OK
                ErrorDesc = ""
                IntOTxml = AshEMV_XML_formatXML(IntOTxml)
            Else
                'Trans NOK
                ErrStr = InternalsRet.ToString & " - " & ErrStr
                ErrorDesc = ErrStr
            End If
        Catch ex As Exception
            ' An exception gives -1 with an empty IntOTxml, while ErrorDesc keeps the empty value
            ' set at the start.
            ErrStr = ex.Message
            InternalsRet = -1
            IntOTxml = ""
        End Try

        Directory.SetCurrentDirectory(CurrentWorkingPath)

        Return InternalsRet
    End Function

    ''' <summary>
    ''' Full transaction request. Amounts given as Doubles are converted to hundredths, PinPad entry
    ''' mode reads the card through the detected device, and installment fields are derived from
    ''' Payments. Returns 0 on success, 701 when PinPad mode has no known device type, the library's
    ''' status on a declined or failed request, and -1 on an exception. cNote and mNote carry
    ''' receipt text only on success.
    ''' </summary>
    Public Function AshEMV_CC_Transaction(ByVal TerminalFolder As String, ByVal PrmJ As Integer, ByVal PAN As String, ByVal Expiry As String, ByVal TransSum As Double, ByVal CVV2 As String, ByVal ID As String, ByVal ApprovalCode As String, ByVal PosNum As Integer, ByVal CashBackSum As Double, ByVal EntryMode As String, ByVal Currency As Integer, ByVal CreditTerms As Integer, ByVal TranType As String, ByVal Payments As Integer, ByVal Payment1 As Double, ByVal PaymentN As Double, ByVal Addendum1 As String, ByVal Addendum2 As String, ByVal Addendum1Settl As String, ByVal Addendum2Settl As String, ByVal Addendum3Settl As String, ByVal Addendum4Settl As String, ByVal Addendum5Settl As String, ByRef IntOTxml As String, ByRef mNote As String, ByRef cNote As String, ByRef ErrorDesc As String, ByRef EMV_TranRecord As String) As Integer
        Dim oReq As New EmvInterface.clsRequestTreatment
        Dim oInput As New EmvInterface.clsInput
        Dim oGlobal As New EmvInterface.clsGlobal
        Dim oPinPad As New EmvPinpad.clsPinPad

        Dim ErrStr As String = ""
        Dim iRet As Integer = 0
        Dim InternalsRet As Integer = -1
        Dim TranSumInt As String = ""
        Dim i As Integer = 0

        mNote = ""
        cNote = ""
        IntOTxml = ""
        ErrorDesc = ""
        EMV_TranRecord = ""

        Try
            ' In PinPad mode the PAN argument is ignored and the serial port comes from
            ' AshEMV_GetPinPadInfo, which must have run before.
            If EntryMode.ToUpper = "PinPad".ToUpper Then
                oInput.clientInputPan = "PinPad"
                oReq.serialCommPort = EMV_PinPad_ComPort.Trim
            Else
                oInput.clientInputPan = PAN.Trim
            End If
            oInput.cvv2 = CVV2.Trim
            oInput.id = ID.Trim
            If ApprovalCode <> "" Then
                oInput.authorizationNo = ApprovalCode.Trim
                oInput.authorizationCodeManpik = "5"
                '#########################
                '7 = Transfer Transaction
                '5 = EMV Force Transaction
                '0 = Regular EMV
            End If
            ' A PosNum of 0 leaves termNo as the library sets it.
            If PosNum <> 0 Then
                oInput.termNo = PosNum
            End If
            oInput.expirationDate = Expiry.Trim
            oInput.panEntryMode = EntryMode.ToString.Trim
            oInput.currency = Currency.ToString.Trim
            oInput.creditTerms = CreditTerms
            oInput.tranType = TranType

            oInput.addendum1 = Addendum1.Trim
            oInput.addendum2 = Addendum2.Trim

            oInput.addendum1Settl = Addendum1Settl.Trim
            oInput.addendum2Settl = Addendum2Settl.Trim
            oInput.addendum3Settl = Addendum3Settl.Trim
            oInput.addendum4Settl = Addendum4Settl.Trim
            oInput.addendum5Settl = Addendum5Settl.Trim

            ' The cashback amount is scaled by 100 without the Abs applied to the main amount.
            oInput.cashbackAmount = CashBackSum * 100

            oInput.parameterJ = PrmJ

            InternalsRet = TransSum * 100
            InternalsRet = System.Math.Abs(InternalsRet)
            oInput.amount = InternalsRet

            ' Installments apply only for more than one payment. With CreditTerms 6 the whole
            ' count is passed on; otherwise the count excludes the first payment, which gets its
            ' own amount field.
            If Payments > 1 Then
                If CreditTerms = 6 Then
                    oInput.noPayments = Payments
                Else
                    oInput.noPayments = Payments - 1
                    ' With no explicit payment amounts, the total is split evenly and the first
                    ' payment takes the rest. Example: an amount of 1000 with 6 payments gives
                    ' 1000/6 = 166.67, which is rounded to 167 for each of the 5 later payments,
                    ' leaving a first payment of 1000 - 5*167 = 165.
                    If Payment1 = 0 And PaymentN = 0 Then
                        InternalsRet = InternalsRet / Payments
                        oInput.notFirstPayment = InternalsRet
                        InternalsRet = oInput.amount - (oInput.noPayments * oInput.notFirstPayment)
                        oInput.firstPayment = InternalsRet
                    Else
                        ' Explicit payment amounts are scaled to hundredths and passed on as
                        ' given. Nothing here checks that they add up to the total.
                        InternalsRet = Payment1 * 100
                        oInput.firstPayment = InternalsRet

                        InternalsRet = PaymentN * 100
                        oInput.notFirstPayment = InternalsRet
                    End If
                End If
            End If

            oReq.path.workingDirectory = TerminalFolder.Trim
            Directory.SetCurrentDirectory(TerminalFolder)

            ' The driver type is resolved from EMV_PinPad_Type. For an unknown type, the directory
            ' is restored before the early Return, since that Return bypasses the restore at the
            ' end.
            If EntryMode.ToLower = "pinpad" Then
                oReq.pinpadDriverType = AshEMV_Get_Shva_PinPadType()
                If oReq.pinpadDriverType = EmvPinpad.clsPinPad.pinpadType.Unknown Then Directory.SetCurrentDirectory(CurrentWorkingPath) : Return 701
            End If
            'Just a few cleanup
            If File.Exists("receipt.txt") Then File.Delete("receipt.txt")
            ' Together with the deletes after the call, this keeps receipt.txt, receiptcl.txt and
            ' IntOT.xml from this or an earlier run from being left in the terminal folder.
            If File.Exists("receiptcl.txt") Then File.Delete("receiptcl.txt")
            If File.Exists("IntOT.xml") Then File.Delete("IntOT.xml")

            ' AshGen fills oGlobal. Its output object supplies the XML and transaction record, and
            ' its receipt object feeds the receipt text built below.
            InternalsRet = oReq.AshGen(oInput, oGlobal)
            '------------------------

            IntOTxml = oGlobal.outputObj.xmlStr.valueTag
            EMV_TranRecord = oGlobal.outputObj.tranRecord.valueTag

            ' Builds the receipt text into cNote and mNote from the receipt object. Both are
            ' cleared again below if the transaction did not succeed.
            oReq.BuildReceiptFromObj(oGlobal.receiptObj, False, cNote, mNote, "receipt", 1)
            '###########################################################

            'Check and Delete Any Receipt Files
            If File.Exists("receipt.txt") Then File.Delete("receipt.txt")
            If File.Exists("receiptcl.txt") Then File.Delete("receiptcl.txt")
            If File.Exists("IntOT.xml") Then File.Delete("IntOT.xml")
            '##################################
            ErrStr = AshEMV_GetAshStatusDesc(InternalsRet)
            ' Same outcome handling as AshEMV_Batch_Transaction, except that the receipt notes are
            ' also cleared on failure.
            If InternalsRet = 0 Then
                'Trans OK
                ErrorDesc = ""
                IntOTxml = AshEMV_XML_formatXML(IntOTxml)
            Else
                'Trans NOK
                ErrStr = InternalsRet.ToString & " - " & ErrStr
                ErrorDesc = ErrStr
                mNote = ""
                cNote = ""
            End If
        Catch ex As Exception
            ErrStr = ex.Message
            InternalsRet = -1
            mNote = ""
            cNote = ""
            IntOTxml = ""
        End Try

        Directory.SetCurrentDirectory(CurrentWorkingPath)

        Return InternalsRet
    End Function

    ''' <summary>
    ''' Looks up the library's text for a status code. Any exception during the lookup yields an
    ''' empty string.
    ''' </summary>
    Public Function AshEMV_GetAshStatusDesc(ByVal AshStatus As Integer) As String
        Dim iRet As String = ""
        Try
            iRet = EmvInterface.clsDescription.getAshStatusDescription(AshStatus)
        Catch ex As Exception
            iRet = ex.Message
            iRet = ""
        End Try

        Return iRet
    End Function

    ''' <summary>
    ''' Sends the terminal's stored transactions as a batch. Tran.txt is first renamed to a unique
    ''' name, then StartBatch is retried. On success TransReport holds the library's transactions
    ''' report and Asmachta the receipt number padded to 8 digits; otherwise TransReport holds an
    ''' error log. Returns 0 on success, -10 when the rename fails or an exception is raised, and
    ''' the last StartBatch status otherwise.
    ''' </summary>
    Public Function AshEMV_Transmit(ByVal TerminalFolder As String, ByRef TransReport As String, ByRef Asmachta As String, ByVal isLocalSystem As Boolean) As Integer
        Dim InternalsRet As Integer = -1
        Dim ErrStr As String = ""
        Dim iRet As Integer = 0
        Dim i As Integer = 0
        Dim TransReportStr As String = ""
        Dim TextReportStr As String = ""
        Dim ReceiptNum As String = ""
        Dim CopyTransFile As String = ""
        Dim ErrCounter As Integer = 0
        Dim sErr As String = ""
        Dim ErrLog As String = ""
        Dim ErrFile As String = ""
        Dim iFoundTransFile As Boolean = False

        Dim TerminalSerial As String = ""

        Try
            ' Doubled backslashes are collapsed so that the last segment after splitting is the
            ' folder's own name, used as the terminal serial and the report file name:
            ' "Terms\\0123" gives "0123". A trailing backslash makes that segment empty.
            TerminalFolder = TerminalFolder.Replace("\\", "\")

            Dim AllBranches As String() = TerminalFolder.Split("\")
            TerminalSerial = AllBranches(AllBranches.Length - 1)


            Dim myEMVDLL As New TransEMV.TransEMVDLL(TerminalFolder, False)
            Dim StartBatchOut As TransStructures.StartBatchOut = Nothing

            Directory.SetCurrentDirectory(TerminalFolder)

            'Just Simple Cleanup
            ErrFile = TerminalFolder & "\TransError.log"
            ' Removes leftovers of an earlier run. Tran.txt is removed only when isLocalSystem is
            ' False, so in that case the batch runs without it.
            If File.Exists(ErrFile) Then File.Delete(ErrFile)
            If Not isLocalSystem Then
                If File.Exists("Tran.txt") Then File.Delete("Tran.txt")
            End If
            If File.Exists("dump.txt") Then File.Delete("dump.txt")
            If File.Exists(TerminalSerial & ".JPG") Then File.Delete(TerminalSerial & ".JPG")
            '#######################


            CopyTransFile = "_" & System.Guid.NewGuid.ToString.Replace("-", "") & ".txt"
            If File.Exists("Tran.txt") Then
                ErrCounter = 0
                iFoundTransFile = False
                ' Makes up to 10 rename attempts, waiting 500 ms after each failure. Setting
                ' ErrCounter to 999 ends the loop on success.
                Do
                    Try
                        My.Computer.FileSystem.RenameFile("Tran.txt", CopyTransFile)
                        ErrCounter = 999
                        iFoundTransFile = True
                    Catch ex2 As Exception
                        ErrStr = ex2.Message
                        ErrCounter += 1
                        iFoundTransFile = False
                        System.Threading.Thread.Sleep(500)
                    End Try
                Loop Until ErrCounter >= 10

                If Not iFoundTransFile Then
                    InternalsRet = -10
                    ErrLog &= vbCrLf & New String("=", 100) & vbCrLf
                    ErrLog &= "OBMENO_EMV_TransmitError on " & Now().ToString
                    ErrLog &= "Terminal Folder = " & TerminalFolder & vbCrLf
                    ErrLog &= "Trans File = " & CopyTransFile & vbCrLf
                    ErrLog &= "Loops = " & ErrCounter.ToString & vbCrLf
                    ErrLog &= "iRet =" & InternalsRet.ToString & vbCrLf
                    ErrLog &= "Error =" & "Failed copy TRAN to " & CopyTransFile & vbCrLf
                    ErrLog &= vbCrLf & New String("=", 100) & vbCrLf

                    sErr &= ErrLog
                End If
            Else
                ' Without Tran.txt the batch still starts, using the generated name, which no file
                ' has.
                iFoundTransFile = True
            End If
            If iFoundTransFile Then
                InternalsRet = -1
                ErrCounter = 0
                ' StartBatch is called until it returns 0, at most 11 times, since the counter is
                ' checked after each call and the loop exits once it passes 10.
                Do While InternalsRet <> 0
                    InternalsRet = myEMVDLL.StartBatch(CopyTransFile, StartBatchOut)
                    ErrCounter += 1
                    If ErrCounter > 10 Then Exit Do
                Loop

                If InternalsRet = 0 Then
                    sErr = StartBatchOut.TransactionsReport
                    ReceiptNum = StartBatchOut.ReceiptNo

                    ' Left-pads the receipt number with zeros to 8 characters: "1234" becomes
                    ' "00001234". A number longer than 8 makes StrDup throw, which gives -10.
                    ReceiptNum = StrDup(8 - ReceiptNum.Length, "0") & ReceiptNum

                    ' The renamed file is deleted only after a successful batch; on failure it
                    ' stays in the folder.
                    If File.Exists(CopyTransFile) Then File.Delete(CopyTransFile)

                    ' Renders the library's dump.txt into a JPEG named after the terminal. Its
                    ' return value is not used here.
                    AshEMV_Dump2Image(TerminalSerial, TerminalFolder)
                Else
                    ErrLog &= vbCrLf & New String("=", 100) & vbCrLf
                    ErrLog &= "OBMENO_EMV_TransmitError on " & Now().ToString
                    ErrLog &= "Terminal Folder = " & TerminalFolder & vbCrLf
                    ErrLog &= "Trans File = " & CopyTransFile & vbCrLf
                    ErrLog &= "Loops = " & ErrCounter.ToString & vbCrLf
                    ErrLog &= "iRet =" & InternalsRet.ToString & vbCrLf
                    ErrLog &= vbCrLf & New String("=", 100) & vbCrLf

                    sErr &= ErrLog
                End If
            End If
        Catch ex As Exception
            ' Any exception, including a failed directory change or padding, replaces the report
            ' with its message and gives -10.
            sErr = ex.Message
            InternalsRet = -10
        End Try

        Directory.SetCurrentDirectory(CurrentWorkingPath)

        TransReport = sErr
        Asmachta = ReceiptNum

        Return InternalsRet
    End Function

    ''' <summary>
    ''' Select Case compares under Option Compare Text, so the stored type name matches its list
    ''' entry regardless of case. An empty EMV_PinPad_Type, as left by a failed detection, gives
    ''' Unknown.
    ''' </summary>
    Public Function AshEMV_Get_Shva_PinPadType() As EmvPinpad.clsPinPad.pinpadType
        Select Case EMV_PinPad_Type
            Case EMV_PinPad_Type_List(0)
                Return EmvPinpad.clsPinPad.pinpadType.VerifoneVX805
            Case EMV_PinPad_Type_List(1)
                Return EmvPinpad.clsPinPad.pinpadType.IdtechIdVx
            Case EMV_PinPad_Type_List(2)
                Return EmvPinpad.clsPinPad.pinpadType.PAXModularityPed
            Case Else
                Return EmvPinpad.clsPinPad.pinpadType.Unknown
        End Select
    End Function

    ''' <summary>
    ''' Initializes the detected PIN pad. With no known device type there is nothing to initialize
    ''' and the result is True. Exceptions are shown in a message box and give False.
    ''' </summary>
    Public Function AshEMV_Init_PinPad(ByVal TerminalFolder As String) As Boolean
        Dim iRet As Boolean = False
        Dim sErr As String = ""

        Dim CopyStr As String = ""
        Try
            Directory.SetCurrentDirectory(TerminalFolder)
            Dim oReq As New EmvInterface.clsRequestTreatment
            oReq.serialCommPort = EMV_PinPad_ComPort
            oReq.pinpadDriverType = AshEMV_Get_Shva_PinPadType()

            If oReq.pinpadDriverType = EmvPinpad.clsPinPad.pinpadType.Unknown Then
                Directory.SetCurrentDirectory(CurrentWorkingPath)
                Return True
            End If
            oReq.path.workingDirectory = TerminalFolder

            If oReq.PinPadDeviceInitialize(TerminalFolder, EMV_PinPad_ComPort) Then
                iRet = True
            Else
                iRet = False
            End If
        Catch ex As Exception
            sErr = ex.Message

            MsgBox(sErr, MsgBoxStyle.OkOnly, "Error")
            iRet = False
        End Try
        Directory.SetCurrentDirectory(CurrentWorkingPath)
        Return iRet
    End Function

    ''' <summary>
    ''' Runs the library's PIN pad download on the detected port with two empty arguments. Returns
    ''' its result, or False on an exception.
    ''' </summary>
    Public Function AshEMV_Update_PinPad(ByVal TerminalFolder As String) As Boolean
        Dim iRet As Boolean = False
        Dim sErr As String = ""

        Try
            Directory.SetCurrentDirectory(TerminalFolder)
            Dim oReq As New EmvInterface.clsRequestTreatment
            oReq.serialCommPort = EMV_PinPad_ComPort

            oReq.path.workingDirectory = TerminalFolder

            If oReq.PinPadDownload("", "") Then
                iRet = True
            Else
                iRet = False
            End If
        Catch ex As Exception
            sErr = ex.Message
            iRet = False
        End Try
        Directory.SetCurrentDirectory(CurrentWorkingPath)
        Return iRet
    End Function

    ''' <summary>
    ''' Returns False, the default of the unassigned Boolean, whatever the folder.
    ''' </summary>
    Public Function AshEMV_CheckPinPad_Update(ByVal TerminalFolder As String) As Boolean
        Dim iRet As Boolean

        Return iRet
    End Function

    ''' <summary>
    ''' Fills the details object through GetSolekDetails with the terminal folder as working
    ''' directory and returns its TermName, or "" when reading throws.
    ''' </summary>
    Public Function AshEMV_GetTerminalName(ByVal TerminalFolder As String) As String
        Dim iRet As String = ""
        Dim TranEmv_Ret As Integer = -1
        Dim oReq As New EmvInterface.clsRequestTreatment
        Dim iSolek As New EmvInterface.clsSolekDetails
        Try
            oReq.path.workingDirectory = TerminalFolder.Trim
            Directory.SetCurrentDirectory(TerminalFolder)
            oReq.GetSolekDetails(iSolek)

            iRet = iSolek.TermName
        Catch ex As Exception
            iRet = ""
        End Try
        Directory.SetCurrentDirectory(CurrentWorkingPath)
        Return iRet
    End Function

    ''' <summary>
    ''' Builds the older fixed-width record. Tag names are matched without regard to case, and
    ''' values keep their own. Empty input gives 139 "X"; status 447 or 120
    ''' gives the status followed by 136 "X". Other fields are appended as found, so widths hold
    ''' only when the library's values have their expected lengths.
    ''' </summary>
    Public Function AshEMV_IntOT_2_OLD_IntOT(ByVal tNum As String, ByVal tID As String, ByVal ResXML As String) As String
        ' The empty-input record has 139 characters, the same length as the error record built
        ' just below: 3 status digits plus 136.
        If ResXML = "" Then Return StrDup(139, "X")
        Dim FullIntOT As String = ""
        Dim iRes As String = ""
        Dim lenErr As Integer = 0

        Dim ErrDesc As String = ""
        Dim ErrArr As String() = {"447", "120"}
        Dim repParameterJ As String = ""
        Try
            iRes = AshEMV_XML_GetNodeValue("ashStatus".ToLower, ResXML)
            If ErrArr.Contains(iRes) Then
                'Here we know that we have an error
                FullIntOT = iRes & StrDup(136, "X")
                Return FullIntOT
            End If

            ' Status 777 is reported as success, and with ParameterJ 2 so are statuses 41 to 47.
            If iRes = "777" Then iRes = "0"
            repParameterJ = AshEMV_XML_GetNodeValue("ParameterJ".ToLower, ResXML)
            If repParameterJ = "2" Then
                If iRes = "41" Or iRes = "42" Or iRes = "43" Or iRes = "44" Or iRes = "45" Or iRes = "46" Or iRes = "47" Then
                    iRes = "0"
                End If
            End If

            ' The status is left-padded to 3 digits: "5" becomes "005". A longer status makes
            ' StrDup throw, and the Catch then returns what was built so far, here an empty
            ' string.
            FullIntOT = FullIntOT & StrDup(3 - Len(iRes), "0") & iRes
            FullIntOT = FullIntOT & "0"

            ' Only the last four PAN characters are kept, left-padded with 15 zeros to 19. A PAN
            ' shorter than four makes Mid throw, and the partial record is returned.
            iRes = AshEMV_XML_GetNodeValue("Pan".ToLower, ResXML)
            If iRes <> "" Then
                iRes = Mid(iRes, Len(iRes) - 3, 4)
                iRes = StrDup(15, "0") & iRes
            Else
                iRes = StrDup(19, "X")
            End If
            FullIntOT = FullIntOT & iRes
            FullIntOT = FullIntOT & AshEMV_XML_GetNodeValue("Brand".ToLower, ResXML)
            FullIntOT = FullIntOT & AshEMV_XML_GetNodeValue("Solek".ToLower, ResXML)
            FullIntOT = FullIntOT & "000"
            FullIntOT = FullIntOT & AshEMV_XML_GetNodeValue("ParameterJ".ToLower, ResXML)

            iRes = AshEMV_XML_GetNodeValue("ExpirationDate".ToLower, ResXML)
            ' Swaps the first two characters with the next two, as AshEMV_RotateExpiry does:
            ' "abcd" becomes "cdab".
            iRes = Mid(iRes, 3, 2) & Mid(iRes, 1, 2)
            FullIntOT = FullIntOT & iRes

            FullIntOT = FullIntOT & "0"
            FullIntOT = FullIntOT & "0"

            iRes = AshEMV_XML_GetNodeValue("Amount".ToLower, ResXML)
            ' The amount is padded to 8 digits with leading zeros. A longer value throws in StrDup
            ' and ends the record there.
            iRes = StrDup(8 - Len(iRes), "0") & iRes
            FullIntOT = FullIntOT & iRes

            FullIntOT = FullIntOT & StrDup(8, "0")

            FullIntOT = FullIntOT & StrDup(8, "0")

            iRes = AshEMV_XML_GetNodeValue("Manpik".ToLower, ResXML)
            FullIntOT = FullIntOT & iRes

            iRes = AshEMV_XML_GetNodeValue("TranType".ToLower, ResXML)
            FullIntOT = FullIntOT & iRes

            iRes = AshEMV_XML_GetNodeValue("CreditTerms".ToLower, ResXML)
            FullIntOT = FullIntOT & iRes

            FullIntOT = FullIntOT & "0"

            iRes = AshEMV_XML_GetNodeValue("Currency".ToLower, ResXML)
            ' Adds one flag character: "1" for currency 376, "0" for any other value, including a
            ' missing one.
            If iRes = "376" Then FullIntOT = FullIntOT & "1" Else FullIntOT = FullIntOT & "0"

            iRes = AshEMV_XML_GetNodeValue("PANEntryMode".ToLower, ResXML)
            ' Keeps at most two characters and pads a single one: "5" becomes "05". A missing
            ' value adds nothing.
            iRes = Mid(iRes, 1, 2)
            If iRes.Length = 1 Then iRes = "0" & iRes
            FullIntOT = FullIntOT & iRes

            FullIntOT = FullIntOT & "0"

            FullIntOT = FullIntOT & " "
            FullIntOT = FullIntOT & " "

            iRes = AshEMV_XML_GetNodeValue("AuthManpikNo".ToLower, ResXML)
            ' A blank authorization number is replaced by seven zeros. Any other value is appended
            ' at its own length.
            If iRes.Trim = "" Then iRes = "0000000"
            FullIntOT = FullIntOT & iRes

            Dim FirstPaymentStr As String = AshEMV_XML_GetNodeValue("FirstPayment".ToLower, ResXML).Trim
            ' Both payment amounts are left-padded with zeros to 8 characters and the payment
            ' count to 2, so a missing value becomes all zeros.
            FirstPaymentStr = StrDup(8 - FirstPaymentStr.Length, "0") & FirstPaymentStr
            FullIntOT = FullIntOT & FirstPaymentStr

            Dim NotFirstPaymentStr As String = AshEMV_XML_GetNodeValue("NotFirstPayment".ToLower, ResXML).Trim
            NotFirstPaymentStr = StrDup(8 - NotFirstPaymentStr.Length, "0") & NotFirstPaymentStr
            FullIntOT = FullIntOT & NotFirstPaymentStr

            iRes = AshEMV_XML_GetNodeValue("NoPayments".ToLower, ResXML).Trim
            iRes = StrDup(2 - iRes.Length, "0") & iRes
            FullIntOT = FullIntOT & iRes

            FullIntOT = FullIntOT & AshEMV_XML_GetNodeValue("FileNo".ToLower, ResXML)
            FullIntOT = FullIntOT & AshEMV_XML_GetNodeValue("TermNo".ToLower, ResXML)
            FullIntOT = FullIntOT & AshEMV_XML_GetNodeValue("TermSeq".ToLower, ResXML)

            iRes = AshEMV_XML_GetNodeValue("CardName".ToLower, ResXML)
            ' Right-aligns the card name in 15 characters. After prefixing 15 spaces the last 15
            ' are kept, so "ABC" gets 12 leading spaces and a longer name loses its first
            ' characters.
            iRes = StrDup(15, " ") & iRes
            If iRes.Length > 15 Then iRes = Mid(iRes, iRes.Length - 15 + 1, 15)
            lenErr = iRes.Length
            FullIntOT = FullIntOT & iRes

            iRes = AshEMV_XML_GetNodeValue("spType".ToLower, ResXML)
            If iRes = "99" Then
                FullIntOT = FullIntOT & "1"     'GOOD.J4=TRUE
            Else
                FullIntOT = FullIntOT & "0"   'WRONG CARD 
            End If

            ' Removes every hyphen from the record built so far, for example from a negative
            ' value. The settlement addendum appended after this keeps its hyphens.
            FullIntOT = FullIntOT.Replace("-", "")

            'Get Addendum1Settl
            iRes = AshEMV_XML_GetNodeValue("Addendum1Settl".ToLower(), ResXML)
            ' The addendum is cut or right-padded with spaces to exactly 19 characters, so a
            ' missing tag adds 19 spaces.
            If iRes.Length > 19 Then iRes = Mid(iRes, 1, 19)
            If iRes.Length < 19 Then iRes = iRes & StrDup(19 - iRes.Length, " ")
            FullIntOT = FullIntOT & iRes

        Catch ex As Exception
            ErrDesc = ex.Message
        End Try
        iRes = ""

        Return FullIntOT
    End Function

    ''' <summary>
    ''' Returns the text of the first element with this tag name, matched without regard to case,
    ''' whose text is not empty. Returns "" for a missing tag, empty input or XML that does not
    ''' parse.
    ''' </summary>
    Public Function AshEMV_XML_GetNodeValue(ByVal Node2Search As String, ByVal strXML As String) As String
        Dim szXML As String = ""
        Dim ErrStr As String = ""
        Dim xNodeName As String = ""
        Dim xNodeInnerText As String = ""

        If strXML = "" Or Node2Search = "" Then Return ""
        Try
            ' The reader keeps all whitespace, so an element's InnerText includes any whitespace
            ' inside it, and a tag holding only whitespace counts as non-empty.
            Dim reader As New XmlTextReader(New StringReader(strXML))
            reader.WhitespaceHandling = WhitespaceHandling.All

            Dim doc As XmlDocument = New XmlDocument
            doc.Load(reader)

            reader.Close()

            ' GetElementsByTagName("*") lists all elements in document order, so the match nearest
            ' the top wins. InnerText of an element with children joins all their text, so
            ' matching a container tag returns that joined text.
            Dim elemList As XmlNodeList = doc.GetElementsByTagName("*")
            Dim CheckValue As String = ""

            For Each xNode As XmlNode In elemList

                xNodeName = xNode.Name()
                xNodeInnerText = xNode.InnerText()
                ErrStr = ""

                ' Names are lowered on both sides, though Option Compare Text would already make =
                ' ignore case. A matching element with empty text is skipped in favour of a later
                ' one.
                If xNodeName.ToLower = Node2Search.ToLower And Not xNodeInnerText = "" Then
                    CheckValue = xNodeInnerText
                    Exit For
                End If
            Next

            szXML = CheckValue
        Catch ex As Exception
            szXML = ""
            ErrStr = ex.Message
        End Try
        Return szXML
    End Function

    ''' <summary>
    ''' Re-serializes the XML with indentation. Returns "" when the input does not parse, so callers
    ''' lose the raw XML in that case.
    ''' </summary>
    Public Function AshEMV_XML_formatXML(ByVal zXML As String) As String
        Dim zxDoc As XmlDocument = New XmlDocument()
        Dim zResult As String = ""

        Try
            zxDoc.LoadXml(zXML)
            Using sw As StringWriter = New StringWriter()
                Using xw As XmlTextWriter = New XmlTextWriter(sw)
                    xw.Formatting = System.Xml.Formatting.Indented
                    zxDoc.WriteTo(xw)
                    xw.Flush()

                    zResult = sw.ToString()
                End Using
            End Using
        Catch ex As Exception
            zResult = ""
        End Try

        Return zResult
    End Function

    ''' <summary>
    ''' Returns the last four characters of the PAN, or "" for an empty one. A PAN of one to three
    ''' characters gives a start position below 1, which makes Mid throw to the caller.
    ''' </summary>
    Public Function AshEMV_TruncatePAN(ByVal fullPAN As String) As String
        Dim iRes As String = ""

        If Not fullPAN = "" Then iRes = Mid(fullPAN, fullPAN.Length - 3, 4)
        Return iRes
    End Function

    ''' <summary>
    ''' Swaps the two leading character pairs: "abcd" becomes "cdab". Mid returns "" past the end,
    ''' so "abc" becomes "cab" and "" stays "".
    ''' </summary>
    Public Function AshEMV_RotateExpiry(ByVal Expiry As String) As String
        Dim iRes As String = ""

        iRes = Mid(Expiry, 3, 2) & Mid(Expiry, 1, 2)
        Return iRes
    End Function

    ''' <summary>
    ''' Draws the lines of dump.txt in the terminal folder onto a white page image and saves it as
    ''' TerminalNum.jpg in that folder, replacing an old one. Returns the JPEG path, or "" when
    ''' there is no dump file or drawing or saving fails.
    ''' </summary>
    Public Function AshEMV_Dump2Image(ByVal TerminalNum As String, ByVal TerminalPath As String) As String
        Dim objBitmap As Bitmap = Nothing
        Dim objGraphics As Graphics = Nothing

        Dim emvDumpFile As String = ""
        Dim emvJPGFile As String = ""

        ' At the 300 dpi set below, 2480 by 3508 pixels is an A4 page in portrait.
        Dim imgWidth As Integer = 2480
        Dim imgHeight As Integer = 3508


        Dim LeftRightMargin As Integer = 50
        Dim TopMargin As Integer = 100
        Dim BottomMargin As Integer = 50

        Dim FontSize As Integer = 11
        Dim RowsOnSide As Integer = 55
        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        Dim GoodFont As String = "Courier New"

        ' The vertical divider runs at x 1240, from y 150 (MTop plus BottomMargin) down to y 3358.
        Dim MId As Integer = imgWidth / 2
        Dim MTop As Integer = TopMargin
        Dim MBottom As Integer = imgHeight - TopMargin - BottomMargin
        Dim Spaces As Integer = 20

        Dim Title As String = ""
        Dim Powered As String = ""

        Dim baseFont As New Font(GoodFont, FontSize, FontStyle.Bold)
        Dim TitleFont As New Font(GoodFont, FontSize + 3, FontStyle.Bold Or FontStyle.Underline)
        Dim PoweredFont As New Font(GoodFont, FontSize - 2, FontStyle.Regular)

        Dim sLine As String = ""
        Dim InnerLineCount As Integer = 0
        Dim FileLinesCount As Integer = 0
        Dim Left_Data As String = ""
        Dim Right_Data As String = ""

        Try
            Title = "דו'ח תקשורת למסוף " & TerminalNum & " הופק ב " & Format(Now, "dd/MM/yyyy") & " " & Format(Now, "HH:mm")
            Powered = "Powered by TELNERA"
            emvDumpFile = TerminalPath & "\dump.txt"
            emvJPGFile = TerminalPath & "\" & TerminalNum & ".jpg"

            If Not File.Exists(emvDumpFile) Then Return ""
            If File.Exists(emvJPGFile) Then File.Delete(emvJPGFile)

            Dim AllFileLines() As String = File.ReadAllLines(emvDumpFile, System.Text.Encoding.Default)
            FileLinesCount = AllFileLines.Length

            Dim EmptyTab As String = StrDup(Spaces, " ")

            ' Up to 55 lines fill one column. Beyond that, the first 55 go into Left_Data under
            ' its own heading and the rest, with no limit, into Right_Data under a second heading,
            ' each heading indented by 20 spaces.
            If FileLinesCount <= RowsOnSide Then
                Right_Data = ""
                For InnerLineCount = 0 To FileLinesCount - 1
                    Left_Data &= AllFileLines(InnerLineCount) & vbCrLf
                Next
            Else
                Left_Data = EmptyTab & "חלק 1" & vbCrLf & EmptyTab & "=====" & vbCrLf & vbCrLf
                For InnerLineCount = 0 To RowsOnSide - 1
                    Left_Data &= AllFileLines(InnerLineCount) & vbCrLf
                Next

                Right_Data = EmptyTab & "חלק 2" & vbCrLf & EmptyTab & "=====" & vbCrLf & vbCrLf
                For InnerLineCount = RowsOnSide To FileLinesCount - 1
                    Right_Data &= AllFileLines(InnerLineCount) & vbCrLf
                Next
            End If

            objBitmap = New Bitmap(imgWidth, imgHeight, PixelFormat.Format32bppArgb)

            objBitmap.SetResolution(300, 300)

            objGraphics = Graphics.FromImage(objBitmap)

            objGraphics.Clear(Color.White)
            Dim CurrSize As New SizeF
            CurrSize = objGraphics.MeasureString(Title, TitleFont)
            objGraphics.DrawString(Title, TitleFont, Brushes.Teal, imgWidth / 2 - CurrSize.Width / 2, 50)

            ' Right_Data is drawn in the left half at x 50 and Left_Data in the right half at x
            ' 1290, both from y 150. The first part therefore appears on the right.
            objGraphics.DrawString(Right_Data, baseFont, Brushes.Black, LeftRightMargin, TopMargin + BottomMargin)
            objGraphics.DrawString(Left_Data, baseFont, Brushes.Black, imgWidth / 2 + BottomMargin, TopMargin + BottomMargin)

            ' The divider is drawn only when there is a second part.
            If Right_Data <> "" Then objGraphics.DrawLine(Pens.Black, MId, MTop + BottomMargin, MId, MBottom)

            CurrSize = objGraphics.MeasureString(Powered, PoweredFont)
            ' The footer is centred at y 3408, 100 pixels above the bottom edge.
            objGraphics.DrawString(Powered, PoweredFont, Brushes.OrangeRed, imgWidth / 2 - CurrSize.Width / 2, imgHeight - 100)

            ' The path is built with backslashes and converted to the platform separator before
            ' being saved as JPEG.
            objBitmap.Save(emvJPGFile.Replace("\", IO.Path.DirectorySeparatorChar), ImageFormat.Jpeg)
        Catch ex As Exception
            emvJPGFile = ""
        Finally
            ' The graphics object and bitmap are disposed whether or not saving succeeded.
            If objGraphics IsNot Nothing Then objGraphics.Dispose()
            If objBitmap IsNot Nothing Then objBitmap.Dispose()
        End Try
        Return emvJPGFile
    End Function

    ''' <summary>
    ''' Keeps only ASCII digits and letters plus any characters in ExtraWhiteListChars, in their
    ''' original order: "COM 10" becomes "COM10". Matching is case-sensitive, but both cases are
    ''' listed.
    ''' </summary>
    Private Function AshEMV_WhiteListSanitate(ByVal String2Test As String, ByVal ExtraWhiteListChars As String) As String
        Dim i As Integer = 0
        Dim ErrStr As String = ""
        Dim tStr As String = ""
        Dim WhiteList As String = "0123456789" & "ABCDEFGHIJKLMNOPQRSTUVWXYZ" & "abcdefghijklmnopqrstuvwxyz"
        Dim FullWhiteList As String = ""
        Try
            FullWhiteList = WhiteList & ExtraWhiteListChars
            For Each tChar In String2Test
                If FullWhiteList.Contains(tChar) Then tStr &= tChar
            Next
        Catch ex As Exception
            tStr = ""
        End Try

        Return tStr
    End Function

    ''' <summary>
    ''' Looks up the card name for a PAN through the library. Returns 997 with a message for an
    ''' empty PAN or an exception, and the library's return code otherwise. Unlike the other library
    ''' calls, it leaves the current directory unchanged.
    ''' </summary>
    Public Function GetCardNamt_by_PAN(ByVal PAN As String, ByRef CardName As String, ByRef sErr As String, ByVal TerminalPath As String) As Integer
        CardName = ""
        If PAN = "" Then
            sErr = "No PAN provided"
            Return 997
        End If
        Try
            ' Leading zeros are stripped before the lookup: "0045" becomes "45", and a PAN of only
            ' zeros becomes an empty string that is still passed on.
            PAN = PAN.TrimStart("0")
            Dim oReq As New EmvInterface.clsRequestTreatment

            oReq.path.workingDirectory = TerminalPath
            Dim iRet As Integer = oReq.GetCardName(PAN, CardName, sErr)
            Return iRet
        Catch ex As Exception
            CardName = ""
            sErr = ex.Message
            Return 997
        End Try
    End Function

#End Region

End Module
