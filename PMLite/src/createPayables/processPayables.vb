Imports Microsoft.Dynamics.GP.eConnect
Imports Microsoft.Dynamics.GP.eConnect.Serialization
Imports System.IO
Imports System.IO.Path
Imports TWO.ErrHandler
Imports TWO.Common
Imports TWO.Connection
Imports TWO.[Shared].Common
Imports PMLite.SharedCode
Imports PMLite.SharedCode.SharedObjects
Imports PMLite.Helper
Imports System.Data.Linq
Imports System.Data.Linq.SqlClient
Imports PMLite.CompanyData
Imports System.Xml
Imports System.Xml.Serialization

Namespace createPayables
Class processPayables


    ''' <summary>
    ''' Serves as both the first voucher line sequence and the step between lines in
    ''' moveWIPtoHistory, so successive lines are numbered 16384, 32768, 49152 and so on.
    ''' </summary>
    Private Const SEQUENCE_NUMBER = 16384
    Private _connclass As Connection = New Connection
    Private _db As CompanyDataDataContext


    Property ConnCls() As Connection
        Get
            Return _connclass
        End Get
        Set(value As Connection)
            _connclass = value
        End Set
    End Property

    ''' <summary>
    ''' Every query and SubmitChanges in this class goes through this context, so the caller must
    ''' assign it before calling processPayableTMTransactions; it starts out Nothing.
    ''' </summary>
    Property CompanyDataContext() As CompanyDataDataContext
        Get
            Return _db
        End Get
        Set(value As CompanyDataDataContext)
            _db = value
        End Set
    End Property

    ''' <summary>
    ''' This routine will process the work in process for the TM Billing module
    ''' </summary>
    ''' <param name="nBatchNumber"></param>
    ''' <param name="nPMLiteCls"></param>
    ''' <remarks></remarks>
    Public Sub processPayableTMTransactions(nBatchNumber As String, ByRef nMyErrCls As TWO.ErrHandler.ErrHandler, ByVal nPMLiteCls As PMLite)

        Dim mXMLDetailOuter As System.Xml.Linq.XDocument
        Dim eConn As Microsoft.Dynamics.GP.eConnect.eConnectMethods
        Dim payablesDetails As Table(Of SOLRONOR_Payables_DTL_WORK)
        Dim payablesHeaders As IQueryable(Of SOLRONOR_Payables_HDR_WORK)


        Dim mXmlRoot As XDocument
        Dim mSQLRowCnt As Integer
        Dim mSeqTypeNbr As Microsoft.Dynamics.GP.eConnect.Serialization.IVInventoryTransactionType
        Dim mConnStringProvider As eConnCls
        Dim eConnect As Microsoft.Dynamics.GP.eConnect.Serialization.eConnectType
        Dim Serializer As XmlSerializer
        Dim xmlResult As String
        Dim econnectPOFile As String
        Dim xmlDoc As XmlDocument
        Dim xsdResult As String

        'put data into the transaction environment buffer, and set the default
        'eConnect node name to root instead of eConnect, so that its consistent with
        'the 1451 interface file
        '-------------------------------------------------------------------------
        With nMyErrCls
            ' Runs before the Try, so it happens on every call, including calls that then fail
            ' argument validation.
            .GPInit()
        End With


        '
        'XmlRoot part
        '
        mXmlRoot = <?xml version="1.0"?><root></root>

        ' Any exception raised inside, including the dravonixErr thrown after a failed eConnect
        ' call, is caught below and rethrown as a new dravonixErr with category
        ' processPayableTMTransactions, so callers get the original message but lose the inner
        ' category.
        Try

            If String.IsNullOrEmpty(nBatchNumber) Then
                Throw New System.ArgumentException("Batch number for Payables was missing.")
            End If
            ' In VB, = Nothing compares against the default value of the property's type, so an
            ' unset date (the minimum value for a Date) is rejected here.
            If nPMLiteCls.DocDate = Nothing Then
                Throw New System.ArgumentException("Document date was empty.")
            End If
            If String.IsNullOrEmpty(nPMLiteCls.TrxDescription) Then
                Throw New System.ArgumentException("Trx Description is empty.")
            End If
            ' The Using block disposes eConn at its end, after eConnectProcess has used it through
            ' mConnStringProvider, so the provider must not be used past that point.
            eConn = New Microsoft.Dynamics.GP.eConnect.eConnectMethods

            Dim mSchemaDirectory As String
            Using eConn
                ' The directory is joined to the schema file name by plain concatenation, so it
                ' must end with a path separator.
                mSchemaDirectory = nPMLiteCls.EconnectSchemaDirectory

                Serializer = New XmlSerializer(GetType(Microsoft.Dynamics.GP.eConnect.Serialization.eConnectType))
                eConnect = New Microsoft.Dynamics.GP.eConnect.Serialization.eConnectType
                mConnStringProvider = New eConnCls
                xmlResult = Nothing
                xmlDoc = New XmlDocument
                xsdResult = Nothing
                econnectPOFile = My.Computer.FileSystem.SpecialDirectories.Temp & "\xmlProcessingFile.xml"
                mSeqTypeNbr = New Microsoft.Dynamics.GP.eConnect.Serialization.IVInventoryTransactionType()

                ' With no resolver, loading the schema does not fetch any external references it
                ' names; the loaded text is later passed to eConnectProcess as XsdSchema.
                xmlDoc.XmlResolver = Nothing
                xmlDoc.Load(mSchemaDirectory & "PMTransaction.xsd")
                xsdResult = xmlDoc.OuterXml



                'Select payables header record first
                payablesHeaders = (From h In CompanyDataContext.SOLRONOR_Payables_HDR_WORKs Where h.BACHNUMB = nBatchNumber.Trim).Select(Function(h) h)
                ' payablesHeaders is a deferred query, so this Count, the two Counts below and the
                ' For Each each go to the database separately.
                If payablesHeaders.Count = 0 Then
                    Throw New Exception("No Invoices found for the batch : " & nBatchNumber.Trim)
                End If
                'Select Payables Details 
                If (From d In CompanyDataContext.SOLRONOR_Payables_DTL_WORKs Where d.BACHNUMB = nBatchNumber.Trim Select d.BACHNUMB).Count = 0 Then
                    Throw New Exception("There were no invoice details found for batch : " & nBatchNumber.Trim)
                End If
                payablesDetails = CompanyDataContext.SOLRONOR_Payables_DTL_WORKs


                Dim txtResult As String
                Dim mSequenceNumber As Integer = SEQUENCE_NUMBER

                ' Saved as ProcessingLog.xml in the temp directory once the header loop ends.
                mXMLDetailOuter = <?xml version="1.0"?><root></root>


                ' Each SubmitChanges below enlists in this ambient transaction, so no local change
                ' becomes permanent until Complete is called and the scope ends; leaving the scope
                ' through an exception rolls all headers back together.
                Using ts As New Transactions.TransactionScope
                    ' Each header asks this tool for a fresh voucher number with Increment, so a
                    ' batch of three headers consumes three voucher numbers.
                    Dim nextPoNumberTool As New GetNextDocNumbers
                    Dim ndx As Integer = 0

                    ' A nonzero Integer converts to True here; the zero case has already thrown
                    ' above.
                    If payablesHeaders.Count Then
                        ' One slot per header, filled in enumeration order through ndx.
                        ReDim eConnect.PMTransactionType(0 To payablesHeaders.Count - 1)

                        For Each hRecord As SOLRONOR_Payables_HDR_WORK In payablesHeaders
                            Dim payableTMTrx As New taPMTransactionInsert
                            Dim PMTrxRcd As New Microsoft.Dynamics.GP.eConnect.Serialization.PMTransactionType
                            PMTrxRcd.taPMTransactionInsert = New Microsoft.Dynamics.GP.eConnect.Serialization.taPMTransactionInsert()
                            With payableTMTrx
                                .BACHNUMB = hRecord.BACHNUMB.Trim
                                ' The connection string is held secured on the PMLite object and
                                ' converted to plain text just for this lookup.
                                .VCHNUMWK = nextPoNumberTool.GetPMNextVoucherNumber(Microsoft.Dynamics.GP.eConnect.IncrementDecrement.Increment, eConnCls.econnConnection(TWO.Authentication.Security.ConvertToUnsecureString(nPMLiteCls.ConnectionString)))
                                .VENDORID = hRecord.VENDORID.Trim
                                .DOCNUMBR = hRecord.DOCNUMBR.Trim
                                .DOCTYPE = 1
                                .DOCAMNT = CompanyDataContext.getInvoiceTotal(hRecord.BACHNUMB.Trim, hRecord.INVCNMBR.Trim) 'This should be total of all the invoice line items
                                .DOCDATE = nPMLiteCls.DocDate
                                ' Purchase and charge amounts copy the document amount, so an
                                ' invoice total of 250.00 gives 250.00 in all three fields.
                                .PRCHAMNT = .DOCAMNT
                                .CHRGAMNT = .DOCAMNT
                                .TRXDSCRN = nPMLiteCls.TrxDescription
                                .PORDNMBR = hRecord.INVCNMBR.Trim
                                ' With CREATEDIST at 0, the distributions come from the
                                ' taPMDistribution_Items that populateDistributionRecords fills
                                ' below.
                                .CREATEDIST = 0

                            End With
                            ' The local payableTMTrx is what the distribution and history steps
                            ' read below; PMTrxRcd carries the copy that is serialized.
                            SharedObjects.cloneGPObj(nMyErrCls, payableTMTrx, PMTrxRcd.taPMTransactionInsert)

                            ' Must run before moveWIPtoHistory, which deletes the detail work rows
                            ' this call joins on; it also sets the Payables bit on each tracked
                            ' WIP row, and moveWIPtoHistory tests that bit before writing history.
                            populateDistributionRecords(nBatchNumber, hRecord, PMTrxRcd, payableTMTrx, nMyErrCls)
                            eConnect.PMTransactionType(ndx) = PMTrxRcd
                            ndx = ndx + 1

                            moveWIPtoHistory(hRecord, payableTMTrx)
                            ' The detail deletions were already submitted inside moveWIPtoHistory,
                            ' so the count in removeWorkHdrRecords sees them gone.
                            removeWorkHdrRecords(hRecord)
                            ' Submits the pending header deletion for this header inside the open
                            ' transaction.
                            CompanyDataContext.SubmitChanges()
                        Next
                    End If
                    ' The file write happens on disk and is not undone if the transaction later
                    ' rolls back.
                    mXMLDetailOuter.Save(System.IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, "ProcessingLog.xml"))

                    With mConnStringProvider
                        ' eConnectProcess receives the connection string in plain text, along with
                        ' the serializer, the temp file path and the schema text.
                        .ConnectionString = TWO.Authentication.Security.ConvertToUnsecureString(nPMLiteCls.ConnectionString)
                        .eConn = eConn
                        .Econnect = eConnect
                        .myErrCls = nMyErrCls
                        .Serializer = Serializer
                        .XmlTempFile = econnectPOFile
                        .XsdSchema = xsdResult
                    End With
                    ' A single call sends every collected transaction after all local changes are
                    ' already submitted; failure is read from nMyErrCls.ErrNumber rather than
                    ' raised as an exception.
                    SharedObjects.eConnectProcess(mConnStringProvider, SharedObjects.eConnTrxType.TrxRecordCreate)
                    If nMyErrCls.ErrNumber <> 0 Then
                        ' Disposing the scope without calling Complete rolls back every
                        ' SubmitChanges made for the batch before the error is thrown.
                        ts.Dispose() 'Failed without writing any data, abort
                        Throw New dravonixErr() With {.ErrMessage = nMyErrCls.ErrMsg, .ErrorCategory = "Exit From Econnect", .ErrNumber = 1}
                    End If
                    ' Only marks the transaction for commit; the commit itself happens when the
                    ' Using block ends.
                    ts.Complete()
                End Using

            End Using

        Catch ex As Exception
            Throw New dravonixErr() With {.ErrMessage = ex.Message, .ErrorCategory = "processPayableTMTransactions", .ErrNumber = 1}
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Populates the keys record
    ''' </summary>
    ''' <param name="nBatchNumber"></param>
    ''' <param name="nKeysRecord"></param>
    ''' <param name="nWipRecord"></param>
    ''' <remarks></remarks>
    Sub populatePayablesKeyRecord(nBatchNumber As String, ByVal nKeysRecord As PmliteHelper, ByVal nWipRecord As SOLRONOR_WorkInProcess_OPEN, ByVal nPMTransaction As Microsoft.Dynamics.GP.eConnect.Serialization.taPMTransactionInsert)

        'Clear the status
        BitClear(nWipRecord.PSTGSTUS, 6)
        BitClear(nWipRecord.Account_Index_Array_14, 6)

        ' PSTGSTUS and Account_Index_Array_14 are kept in step as bit fields; isWipReadyToRemove
        ' needs the Payables bit in both before a Send_to_Payables row can be deleted.
        BitSet(nWipRecord.PSTGSTUS, PostingStatus.Payables)
        BitSet(nWipRecord.Account_Index_Array_14, PostingStatus.Payables)

        With nKeysRecord
            .BatchNumber = nWipRecord.BACHNUMB.Trim
            ' The double CType turns the enum value into its string form through
            ' StringEnumeration.
            .BatchSource = CType(CType(BatchSourceTypes.BatchSourcePM, TWO.StringEnumeration.StringEnumeration(Of BatchSourceTypes)), String)
            ' ControlNumber, VoucherNumber and DocumentNumber all take the voucher number assigned
            ' in processPayableTMTransactions, which links each WIP line's keys record to that
            ' voucher.
            .ControlNumber = nPMTransaction.VCHNUMWK.Trim
            .ControlType = nPMTransaction.DOCTYPE
            .ProjectNumber = nWipRecord.Case_Number.Trim
            .VendorID = nWipRecord.VENDORID
            .CustomerNumber = nWipRecord.CUSTNMBR.Trim
            .VoucherNumber = nPMTransaction.VCHNUMWK
            .BillingType = nWipRecord.Billing_Type
            .LineItemSequence = nWipRecord.LNITMSEQ
            .OriginationFromWELVOVEX = True
            .DocumentNumber = nPMTransaction.VCHNUMWK.Trim
            BitSet(.RecordStatus, 2)
            .WipStatus = nWipRecord.WIP_Status
        End With
    End Sub

    ''' <summary>
    ''' Starts at True, and each of the first five branches sets False when a posting the row is
    ''' flagged for lacks its bit in either status field. Because it is an ElseIf chain, the result
    ''' is False as soon as any one pending posting is found. For example, a row with
    ''' Send_to_Payables True whose Payables bit is set in PSTGSTUS but not in
    ''' Account_Index_Array_14 returns False, while a row flagged for nothing, with a billing type
    ''' of neither Client_Trust_Funded nor Dep_Lst_Cli_Pay, returns True.
    ''' </summary>
    Function isWipReadyToRemove(wip As SOLRONOR_WorkInProcess_OPEN) As Boolean

        isWipReadyToRemove = True
        If wip.Send_to_Payables _
        AndAlso (BitTest(wip.PSTGSTUS, PostingStatus.Payables) = False Or BitTest(wip.Account_Index_Array_14, PostingStatus.Payables) = False) Then
            isWipReadyToRemove = False
        ElseIf wip.Send_to_Payroll _
        AndAlso (BitTest(wip.PSTGSTUS, PostingStatus.PayRoll) = False Or BitTest(wip.Account_Index_Array_14, PostingStatus.PayRoll) = False) Then
            isWipReadyToRemove = False
        ElseIf wip.Send_to_Receivables _
        AndAlso (BitTest(wip.PSTGSTUS, PostingStatus.Receivables) = False Or BitTest(wip.Account_Index_Array_14, PostingStatus.Receivables) = False) Then
            isWipReadyToRemove = False
        ElseIf wip.Billing_Type = SOLRONORBillingType.Client_Trust_Funded AndAlso (BitTest(wip.PSTGSTUS, PostingStatus.Client_Trust_Funded) = False Or BitTest(wip.Account_Index_Array_14, PostingStatus.Client_Trust_Funded) = False) Then
            isWipReadyToRemove = False
        ElseIf wip.Billing_Type = SOLRONORBillingType.Dep_Lst_Cli_Pay AndAlso (BitTest(wip.PSTGSTUS, PostingStatus.Receivables) = False Or BitTest(wip.Account_Index_Array_14, PostingStatus.Receivables) = False) Then
            isWipReadyToRemove = False
        ElseIf wip.Send_to_Payables = False AndAlso wip.Send_to_Receivables = PostingStatus.NoSend AndAlso wip.Send_to_Payroll = PostingStatus.NoSend Then
            isWipReadyToRemove = True
        End If
    End Function


    ''' <summary>
    ''' Deletes the work header record once its detail records have been removed
    ''' </summary>
    Sub removeWorkHdrRecords(ByVal nWorkHdrRecord As SOLRONOR_Payables_HDR_WORK)

        ' This query hits the database, so detail deletions must already be submitted for the
        ' count to reach zero; the header deletion itself stays pending until the caller's
        ' SubmitChanges.
        Dim details = (From dtl In CompanyDataContext.SOLRONOR_Payables_DTL_WORKs Where dtl.BACHNUMB = nWorkHdrRecord.BACHNUMB And dtl.INVCNMBR = nWorkHdrRecord.INVCNMBR).Select(Function(dtl) dtl)

        If details.Count = 0 Then
            CompanyDataContext.SOLRONOR_Payables_HDR_WORKs.DeleteOnSubmit(nWorkHdrRecord)
        End If
    End Sub

    ''' <summary>
    ''' Deletes from work details
    ''' </summary>
    ''' <param name="nWipRecord"></param>
    ''' <remarks></remarks>
    Sub removeWorkDetailRecords(ByVal nWipRecord As SOLRONOR_WorkInProcess_OPEN)

        ' Matches on case number and line sequence only, so every detail work row for that WIP
        ' line is marked for deletion, whatever its batch or invoice.
        For Each x In (From w In CompanyDataContext.SOLRONOR_Payables_DTL_WORKs Where w.Case_Number = nWipRecord.Case_Number And w.LNITMSEQ = nWipRecord.LNITMSEQ).Select(Function(w) w)
            CompanyDataContext.SOLRONOR_Payables_DTL_WORKs.DeleteOnSubmit(x)
        Next
    End Sub


    ''' <summary>
    ''' Performs the data move from wip to the billing history table
    ''' </summary>
    ''' <remarks></remarks>
    Sub moveWIPtoHistory(ByVal nWorkHdrRecord As SOLRONOR_Payables_HDR_WORK, ByVal GPTrxRecord As Microsoft.Dynamics.GP.eConnect.Serialization.taPMTransactionInsert)

        Dim wipBilling As IQueryable(Of SOLRONOR_WorkInProcess_OPEN)
        Dim billingHist As IQueryable(Of SOLRONOR_BillingHist)
        Dim billingHistRecord As SOLRONOR_BillingHist
        Dim billingHistRcd As SOLRONOR_BillingHist
        ' Integer arithmetic with VB's default overflow checking throws once the running value
        ' passes Integer.MaxValue, which is after 131071 joined lines.
        Dim sequenceNumber As Integer = SEQUENCE_NUMBER
        Dim talrotoVoucherHeader As TALROTO_Voucher_HDR

        ' One voucher header per work header, inserted as pending; the first SubmitChanges in the
        ' loop below writes it.
        talrotoVoucherHeader = createTALROTOVoucherPayablesHeader(GPTrxRecord)


        ' Every WIP row joined to a detail of this batch and invoice gets a voucher detail and has
        ' its work details removed; history and WIP deletion happen only when the Payables bit is
        ' set.
        For Each details In (From d In CompanyDataContext.SOLRONOR_Payables_DTL_WORKs Join o In CompanyDataContext.SOLRONOR_WorkInProcess_OPENs On d.Case_Number Equals o.Case_Number And d.LNITMSEQ Equals o.LNITMSEQ Where d.BACHNUMB = nWorkHdrRecord.BACHNUMB And d.INVCNMBR = nWorkHdrRecord.INVCNMBR Select o)

            If BitTest(details.PSTGSTUS, PostingStatus.Payables) Then

                billingHist = (From h In CompanyDataContext.SOLRONOR_BillingHists Where h.LNITMSEQ = details.LNITMSEQ _
                                    And h.Case_Number = details.Case_Number).Select(Function(h) h)
                billingHistRecord = New SOLRONOR_BillingHist
                ' History is keyed by line sequence and case number. With no row yet, a new one is
                ' cloned from the WIP row and then given its source, vendor document number and
                ' blank text fields; otherwise each existing row is refreshed from the WIP row and
                ' submitted one at a time.
                If billingHist.Count < 1 Then
                    cloneLinqTableCommonFields(details, billingHistRecord, Nothing)
                    With billingHistRecord
                        ' The transaction source is the string form of PMLTrxSources.TMPosting.
                        .TRXSORCE = CType(CType(PMLTrxSources.TMPosting, TWO.StringEnumeration.StringEnumeration(Of PMLTrxSources)), String)
                        .DSCRIPTN = String.Empty
                        .VNDDOCNM = nWorkHdrRecord.DOCNUMBR.Trim
                        .Wage_Code = String.Empty
                    End With
                    CompanyDataContext.SOLRONOR_BillingHists.InsertOnSubmit(billingHistRecord)
                Else

                    For Each detailHistory In (From h In CompanyDataContext.SOLRONOR_BillingHists Where h.LNITMSEQ = details.LNITMSEQ And h.Case_Number = details.Case_Number).Select(Function(h) h)
                        cloneLinqTableCommonFields(details, detailHistory, Nothing)
                        CompanyDataContext.SubmitChanges()
                    Next

                End If
                ' A WIP row still owed to payroll, receivables or a trust posting stays for those
                ' modules; only fully posted rows are deleted.
                If isWipReadyToRemove(details) Then
                    CompanyDataContext.SOLRONOR_WorkInProcess_OPENs.DeleteOnSubmit(details)
                End If


                'move back to the payables module for processing once the wip record has cleared everything
                CompanyDataContext.SubmitChanges()

            End If

            'Insert the payables detail line item record
            createTALROTOVoucherPayablesDetails(talrotoVoucherHeader, details, sequenceNumber)

            'completes PO ties, so we remove them from the work tbl
            removeWorkDetailRecords(details)

            'ship the data
            CompanyDataContext.SubmitChanges()
            ' Advances once per joined row, so the first three voucher detail lines get 16384,
            ' 32768 and 49152.
            sequenceNumber += SEQUENCE_NUMBER

        Next


    End Sub

    ''' <summary>
    ''' Builds the TALROTO voucher header from the eConnect transaction: the voucher number,
    ''' document type and trimmed document number; loadLinqTblDefaults runs first so fields not set
    ''' here keep their defaults.
    ''' </summary>
    Function createTALROTOVoucherPayablesHeader(ByVal nGPTrxRecord As Microsoft.Dynamics.GP.eConnect.Serialization.taPMTransactionInsert) As TALROTO_Voucher_HDR

        Dim talrotoVoucherHdr As New TALROTO_Voucher_HDR


        loadLinqTblDefaults(talrotoVoucherHdr)

        With talrotoVoucherHdr
            .VCHRNMBR = nGPTrxRecord.VCHNUMWK
            .CALLEDBY = 2  'PaymentProcessing (intercompany)
            .CNTRLTYP = nGPTrxRecord.DOCTYPE
            .DOCNUMBR = nGPTrxRecord.DOCNUMBR.Trim
        End With

        CompanyDataContext.TALROTO_Voucher_HDRs.InsertOnSubmit(talrotoVoucherHdr)

        Return talrotoVoucherHdr

    End Function

    Sub createTALROTOVoucherPayablesDetails(ByVal nTALROTOVoucherHeader As TALROTO_Voucher_HDR, ByVal nWipRecord As SOLRONOR_WorkInProcess_OPEN, ByVal nSequenceNumber As Long)

        Dim talrotoVoucherDetail As New TALROTO_Voucher_DTL
        Dim sequnceNumber As Integer = SEQUENCE_NUMBER


        ' Defaults are loaded first, then common fields are cloned from the WIP row, and then the
        ' assignments below override them, so a cloned LNITMSEQ is replaced by the caller's
        ' sequence number.
        loadLinqTblDefaults(talrotoVoucherDetail)

        'Load the common fields
        '-----------------------
        cloneLinqTableCommonFields(nWipRecord, talrotoVoucherDetail, Nothing)

        'Load the unique pieces
        '----------------------
        With talrotoVoucherDetail
            .VCHRNMBR = nTALROTOVoucherHeader.VCHRNMBR
            .VNDDOCNM = nTALROTOVoucherHeader.DOCNUMBR
            .CNTRLTYP = nTALROTOVoucherHeader.CNTRLTYP
            .CB_ShowVendorToggle = 1
            .LNITMSEQ = CType(nSequenceNumber, Integer)
            .ACTINDX = nWipRecord.Account_Index_Array_4
            ' Uses the same rounding as the debit distribution, so the voucher line and its debit
            ' agree; for example, 3 units at 0.835 give 2.505, which becomes 2.51.
            .AMNTOPST = Math.Round(nWipRecord.UNITCOST * nWipRecord.UNTSTOPY, 2, MidpointRounding.AwayFromZero)
            .QUANTITY = nWipRecord.UNTSTOPY
            .SEQNUMBR = TalrotoSequenceTypes.PMPurchase
        End With

        CompanyDataContext.TALROTO_Voucher_DTLs.InsertOnSubmit(talrotoVoucherDetail)

    End Sub

    ''' <summary>
    ''' Fills the distribution array with one debit per joined WIP line and then one credit per
    ''' distinct credit account. For example, three lines of 10.00 and 5.50 on credit account A and
    ''' 2.25 on account B give debits of 10.00, 5.50 and 2.25, then credits of 15.50 to A and 2.25
    ''' to B, in an array of length 5. Debits and credits balance because each line is rounded the
    ''' same way before summing.
    ''' </summary>
    Sub populateDistributionRecords(nBatchNumber As String, nWorkHeaderRecord As SOLRONOR_Payables_HDR_WORK, ByVal nMasterGPTrxType As Microsoft.Dynamics.GP.eConnect.Serialization.PMTransactionType, nGPTrxRecord As Microsoft.Dynamics.GP.eConnect.Serialization.taPMTransactionInsert, ByVal nMyErrCls As TWO.ErrHandler.ErrHandler)

        Dim countDebitDistribution As Integer = 0
        Dim creditDistributionRecords As Integer                                        'Holds the count of the # of credit distribution records
        Dim distributionRecords As Integer                                              'Holds the count of the # of distribution records
        Dim wipBilling As IQueryable(Of SOLRONOR_WorkInProcess_OPEN)                         'Linq data from the SOLRONOR_WorkInProcess_OPEN table
        Dim wipRecordofIteration As SOLRONOR_WorkInProcess_OPEN                              'a single wip record reference from the wipBilling record set
        Dim pmlHelperKeyRecord As PmliteHelper                                          'Payable module lite keys record tbl used to hold the posting pair for facilating reverse post processing
        Dim creditAccountTot As Decimal                                                 'Used to summarize the breakdown of the distribution entries for the credit distribution amount

        Dim debitDistributionRcd As Microsoft.Dynamics.GP.eConnect.Serialization.taPMDistribution_ItemsTaPMDistribution 'eConnect PMTransactionType distribution directives node
        Dim creditDistributionRcd As Microsoft.Dynamics.GP.eConnect.Serialization.taPMDistribution_ItemsTaPMDistribution

        'Step 1: Records out the distribution records (Debit distributions)
        '------------------------------------------------------------------

        wipBilling = From d In CompanyDataContext.SOLRONOR_Payables_DTL_WORKs Join o In CompanyDataContext.SOLRONOR_WorkInProcess_OPENs On d.Case_Number Equals o.Case_Number And d.LNITMSEQ Equals o.LNITMSEQ Where d.BACHNUMB = nWorkHeaderRecord.BACHNUMB And d.INVCNMBR = nWorkHeaderRecord.INVCNMBR Select o
        ' With no joined lines, the ReDim below becomes 0 To -1, which in VB yields an empty
        ' array.
        distributionRecords = wipBilling.Count
        ReDim nMasterGPTrxType.taPMDistribution_Items(0 To distributionRecords - 1)

        'Total the Debit distribution accounts that get reverse posted to the CIP/WIP account
        '------------------------------------------------------------------------------------
        For Each wipRecordofIteration In wipBilling

            debitDistributionRcd = New Microsoft.Dynamics.GP.eConnect.Serialization.taPMDistribution_ItemsTaPMDistribution        'SOLRONOR_WorkInProcess_OPEN.Account_Index_Array_4
            ' countDebitDistribution serves as the overall slot index: debits take slots 0 to n-1,
            ' and the credit loop keeps counting from n.
            nMasterGPTrxType.taPMDistribution_Items(countDebitDistribution) = New Microsoft.Dynamics.GP.eConnect.Serialization.taPMDistribution_ItemsTaPMDistribution

            With debitDistributionRcd
                .ACTINDX = wipRecordofIteration.Account_Index_Array_4
                .DISTTYPE = 6
                ' Rounds away from zero, so 2.345 gives 2.35, the same as the credit total and the
                ' voucher detail amount.
                .DEBITAMT = Math.Round(wipRecordofIteration.UNITCOST * wipRecordofIteration.UNTSTOPY, 2, MidpointRounding.AwayFromZero)
                .VCHRNMBR = nGPTrxRecord.VCHNUMWK
                .VENDORID = nGPTrxRecord.VENDORID
                .DOCTYPE = nGPTrxRecord.DOCTYPE
            End With
            cloneGPObj(nMyErrCls, debitDistributionRcd, nMasterGPTrxType.taPMDistribution_Items(countDebitDistribution))
            countDebitDistribution += 1

            'Load the payables key
            '---------------------
            pmlHelperKeyRecord = New PmliteHelper

            ' Besides filling the keys record, this sets the Payables bits on the tracked WIP row,
            ' which moveWIPtoHistory reads later in the same header pass.
            populatePayablesKeyRecord(nBatchNumber, pmlHelperKeyRecord, wipRecordofIteration, nGPTrxRecord)

            'add data context and write record here
            pmlHelperKeyRecord.CompanyDataContext = CompanyDataContext

            'write the keys record out
            pmlHelperKeyRecord.updateKeysRecord()

        Next

        'Prepare to create a credit distribution from the work lines item.
        'eConnect doesn't offer the ability to create a distribution from the line
        'items of a transaction, so we need to get the credit account from the transaction
        'and the corresponding reverse account to offset against the debit distribution account
        'reverse account numbers.
        '-----------------------------------------------------------------------------------------
        Dim creditDistribution = From d In CompanyDataContext.SOLRONOR_Payables_DTL_WORKs Join o In CompanyDataContext.SOLRONOR_WorkInProcess_OPENs On d.Case_Number Equals o.Case_Number And d.LNITMSEQ Equals o.LNITMSEQ Where d.BACHNUMB = nWorkHeaderRecord.BACHNUMB And d.INVCNMBR = nWorkHeaderRecord.INVCNMBR Select d.BACHNUMB, d.INVCNMBR, o.Account_Index_Array_5 Distinct
        ' Batch and invoice are fixed by the filter, so Distinct yields one row per distinct
        ' credit account.
        creditDistributionRecords = creditDistribution.Count
        With nMasterGPTrxType
            ' Preserve keeps the debit entries already placed and extends the array to hold the
            ' credits; three debits and two credits give indices 0 to 4.
            ReDim Preserve .taPMDistribution_Items(creditDistributionRecords + distributionRecords - 1)
        End With


        'Now to create the distribution record for the 2nd key that is built
        '-------------------------------------------------------------------
        For Each crd In creditDistribution

            ' Each line is rounded before summing, so the credit equals the sum of the matching
            ' debits; lines of 10.00 and 5.50 on one account give 15.50.
            creditAccountTot = (From d In CompanyDataContext.SOLRONOR_Payables_DTL_WORKs Join o In CompanyDataContext.SOLRONOR_WorkInProcess_OPENs On d.Case_Number Equals o.Case_Number And d.LNITMSEQ Equals o.LNITMSEQ Where d.BACHNUMB = crd.BACHNUMB And d.INVCNMBR = crd.INVCNMBR And o.Account_Index_Array_5 = crd.Account_Index_Array_5 Select Math.Round(o.UNTSTOPY * o.UNITCOST, 2, MidpointRounding.AwayFromZero)).Sum()
            creditDistributionRcd = New Microsoft.Dynamics.GP.eConnect.Serialization.taPMDistribution_ItemsTaPMDistribution        'SOLRONOR_WorkInProcess_OPEN.Account_Index_Array_5
            nMasterGPTrxType.taPMDistribution_Items(countDebitDistribution) = New Microsoft.Dynamics.GP.eConnect.Serialization.taPMDistribution_ItemsTaPMDistribution

            With creditDistributionRcd
                .ACTINDX = crd.Account_Index_Array_5
                .DISTTYPE = 2
                .CRDTAMNT = creditAccountTot
                .VCHRNMBR = nGPTrxRecord.VCHNUMWK
                .VENDORID = nGPTrxRecord.VENDORID
                .DOCTYPE = nGPTrxRecord.DOCTYPE
            End With
            cloneGPObj(nMyErrCls, creditDistributionRcd, nMasterGPTrxType.taPMDistribution_Items(countDebitDistribution))
            countDebitDistribution += 1

        Next

    End Sub


End Class
End Namespace
