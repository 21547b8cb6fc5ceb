' Moves a sales document's TALROTO voucher into billing history and then removes the voucher.
' postSOPRLJCTransactions first reads the SOP history header and lines under a read-uncommitted
' scope. Inside a second transaction it then either writes history through
' moveRLJCSOPTransactionsToHistory and createJobHistoryRecord and deletes the voucher with
' deleteTALROTOTransaction, or, for a voided document, only deletes it. The helper methods take no
' context argument and read the CompanyDataContext property, so the caller must assign that
' property before calling them. The line sequence numbers that createJobHistoryRecord returns are
' passed to a separate transaction that assigns note indexes.
Option Explicit On

Imports TWO.Connection
Imports PMLite.SharedCode
Imports PMLite.Common
Imports TWO.ErrHandler
Imports Microsoft.Dynamics.GP.eConnect
Imports Microsoft.Dynamics.GP.eConnect.Serialization
Imports System.Xml
Imports System.Xml.Linq


Namespace SOP
    ''' <summary>
    ''' All methods share one Connection and one data context. Each step clones the connection and
    ''' disposes the clone, while postSOPRLJCTransactions replaces and disposes the data context
    ''' object itself.
    ''' </summary>
    Friend Class SOPTransactions
        Const SEQUENCE_NUMBER As Integer = 16384

        ''' <summary>
        ''' Starts as a fresh Connection. Callers can replace it through ConnCls before posting, and
        ''' every method works on a clone of it rather than on this instance.
        ''' </summary>
        Private _connclass As New Connection
        Private _db As CompanyDataDataContext
        Public Property ConnCls() As Connection
            Get
                Return _connclass
            End Get
            Set(ByVal value As Connection)
                _connclass = value
            End Set
        End Property
        ''' <summary>
        ''' The helper methods work on whatever context this property holds when they run, so their
        ''' inserts and deletes share one change tracker with the caller.
        ''' </summary>
        Public Property CompanyDataContext As CompanyDataDataContext
            Get
                Return _db
            End Get
            Set(value As CompanyDataDataContext)
                _db = value
            End Set
        End Property
        ''' <summary>
        ''' Posts one SOP document's voucher. Every exception raised inside, including the
        ''' empty-number check, leaves through the outer handler. nMyErrCls is only initialised with
        ''' GPInit here.
        ''' </summary>
        Friend Sub postSOPRLJCTransactions(ByVal nSopNumber As String, ByVal nSopType As GPSOPTypes, ByRef nMyErrCls As TWO.ErrHandler.ErrHandler)
            With nMyErrCls
                .GPInit()
            End With
            Dim _xDoc As XDocument = <?xml version="1.0"?><root></root>
            Dim lCaptureWELVOVEXSeqNumbers As List(Of Integer)
            Try
                ' Null or empty numbers are rejected before any database work. A whitespace-only
                ' number passes this check and is trimmed to an empty key in the queries below.
                If String.IsNullOrEmpty(nSopNumber) Then
                    Throw New ArgumentException("Sop number for transaction was missing.")
                End If
                Try
                    ' ** capture a list of all the sequence numers we have sucessfully added...
                    lCaptureWELVOVEXSeqNumbers = New List(Of Integer)

                    ' *********************************************************************************************
                    ' ******** Request all the transactions for this record
                    ' *********************************************************************************************
                    CompanyDataContext = New CompanyDataDataContext

                    ' The clone lives until both transactions below have finished, so it serves
                    ' the history write and the note index step alike.
                    Using lTwoConnection As TWO.Connection.Connection = ConnCls.Clone

                        ' Assigning the property before the Using makes the helper methods, which
                        ' read CompanyDataContext, work on the same context that this Using
                        ' disposes.
                        CompanyDataContext = New CompanyDataDataContext
                        Using lCompanyDataContext = CompanyDataContext
                            lTwoConnection.dbConnect(lCompanyDataContext)
                            Dim hdr As IEnumerable(Of SOP30200)
                            Dim lines As IEnumerable(Of SOP30300)
                            ' Header and lines are turned into lists inside this read-uncommitted
                            ' scope, so the queries run here. Everything after works on these
                            ' in-memory lists.
                            Using scope As New Transactions.TransactionScope(Transactions.TransactionScopeOption.Required, New Transactions.TransactionOptions With {
                                                                             .IsolationLevel = Transactions.IsolationLevel.ReadUncommitted})
                                hdr =
                                           (From p In lCompanyDataContext.getSOPHistHeaders(
                                             nSopNumber.Trim, nSopType)).ToList
                                lines =
                                    (From p In lCompanyDataContext.getSOPHistLineItem(
                                      nSopNumber.Trim, nSopType)).ToList
                            End Using
                            ' A TransactionScope with default options (serializable isolation)
                            ' groups the history inserts and the voucher delete. If any step
                            ' throws before Complete, the work done on the shared context is not
                            ' committed.
                            Using tscope As New Transactions.TransactionScope

                                ' There are three outcomes. A voucher whose header has VOIDSTTS 0
                                ' is copied to history and then deleted. A voucher on a voided
                                ' header (any non-zero VOIDSTTS) is deleted without history. No
                                ' voucher header means nothing is written. SingleOrDefault allows
                                ' at most one SOP30200 row for the number and type; a second row
                                ' raises an exception.
                                If lCompanyDataContext.existsTALROTOHeader(nSopNumber.Trim, nSopType) AndAlso
                                        hdr.SingleOrDefault.VOIDSTTS = 0 Then
                                    ' The header and line lists passed here are the ones read
                                    ' above, not fresh queries, so history is built from data read
                                    ' under read-uncommitted isolation.
                                    lCaptureWELVOVEXSeqNumbers =
                                        moveRLJCSOPTransactionsToHistory(nSopNumber.Trim, nSopType,
                                        myTypes.CalledByTypes.SalesOrderProcessing, hdr,
                                        lines)
                                    '**** if there is something in the capturecount then delete the records
                                    '**** after they have been transfered to history.
                                    If lCaptureWELVOVEXSeqNumbers.Count <> 0 Then
                                        ' The delete runs only when at least one history row was
                                        ' created. A voucher whose detail rows produced no
                                        ' history, for example because there were no SOP lines to
                                        ' match, stays in place.
                                        deleteTALROTOTransaction(nSopNumber.Trim, nSopType)
                                    End If
                                ElseIf lCompanyDataContext.existsTALROTOHeader(nSopNumber.Trim, nSopType) AndAlso
                                        hdr.SingleOrDefault.VOIDSTTS <> 0 Then
                                    deleteTALROTOTransaction(nSopNumber.Trim, nSopType)
                                Else
                                End If
                                ' Complete commits the history rows, key records and voucher
                                ' delete made on the shared context when the scope is disposed.
                                tscope.Complete()
                            End Using
                        End Using

                        '****** we now have all the history records written...this is out of band of the commitment transacation because there was a different controt type that could
                        '****** be used
                        CompanyDataContext = New CompanyDataDataContext
                        Using bd = CompanyDataContext
                            ' RequiresNew makes this a transaction of its own. It runs only after
                            ' the history transaction has committed, so a failure here does not
                            ' undo the history rows.
                            Using scope As New Transactions.TransactionScope(Transactions.TransactionScopeOption.RequiresNew, New Transactions.TransactionOptions With {
                                                                             .IsolationLevel = Transactions.IsolationLevel.ReadUncommitted})
                                lTwoConnection.dbConnect(bd)
                                ' Receives the LNITMSEQ values of the new billing history rows,
                                ' which is an empty list when no history was written. The
                                ' CompanyDataContext property passed here is the same object as
                                ' bd.
                                If Not SharedObj.assignNoteIndexToPostedTALROTORecords(lCaptureWELVOVEXSeqNumbers, CompanyDataContext) Then
                                    Throw New ApplicationException("Error when attempting to assign note indexes to the history records")
                                Else
                                End If
                                bd.Connection.Close()
                                scope.Complete()
                            End Using
                        End Using
                    End Using
                Catch ex As Exception
                    ' Passes the exception on to the outer handler, which wraps it.
                    Throw ex
                End Try
            Catch ex As Exception
                ' Every failure reaches the caller as a dravonixErr with error number 1. Only the
                ' message of the original exception is carried over.
                Dim clserr As New dravonixErr
                With clserr
                    .ErrMessage = ex.Message
                    .ErrorCategory = "postSOPRLJCTransactions"
                    .ErrNumber = 1
                End With
                Throw clserr
            Finally

            End Try
        End Sub
        ''' <summary>
        ''' Checks the shared context's connection through a cloned Connection, then hands all the
        ''' work to createJobHistoryRecord and returns its list of new billing history line sequence
        ''' numbers. nControlNumber must not be Nothing, because it is trimmed.
        ''' </summary>
        Friend Function moveRLJCSOPTransactionsToHistory(ByVal nControlNumber As String,
                                                      ByVal nControlType As Integer,
                                                      ByVal nCalledBy As CalledByTypes,
                                                      ByVal nSopHeaders As IEnumerable(Of SOP30200),
                                                      ByVal nSopLines As IEnumerable(Of SOP30300)) As List(Of Integer)
            Try
                Dim lCompanyDataContext = CompanyDataContext
                Using lTwoConnection As TWO.Connection.Connection = ConnCls.Clone
                    ' CheckConnection receives the CompanyDataContext the caller assigned. The
                    ' clone is disposed when the Using ends, on the Return path as well.
                    lTwoConnection.CheckConnection(lCompanyDataContext)
                    Return createJobHistoryRecord(nControlNumber.Trim, nControlType, nCalledBy, nSopHeaders, nSopLines)
                End Using
            Catch ex As Exception
                Throw ex
            End Try
        End Function
        ''' <summary>
        ''' Based on the job cost transaction generate billing history records based on the parameters passed in.nControlNumber, nControlType, nCalledyBy
        ''' </summary>
        ''' <param name="nControlNumber"></param>
        ''' <param name="nControlType"></param>
        ''' <param name="nCalledBy"></param>
        ''' <param name="nSopHeaders"></param>
        ''' <param name="nSopLines"></param>
        ''' <returns></returns>
        ''' <remarks>This will also create the key master records attached to the given billing history set, that will later
        ''' by consumed by the posting reconciliation.</remarks>
        Friend Function createJobHistoryRecord(ByVal nControlNumber As String,
                                               ByVal nControlType As Integer,
                                               ByVal nCalledBy As CalledByTypes,
                                               ByVal nSopHeaders As IEnumerable(Of SOP30200),
                                               ByVal nSopLines As IEnumerable(Of SOP30300)) As List(Of Integer)
            Try
                ' Collects the LNITMSEQ given to each new billing history row, in the order the
                ' voucher details are read. The caller uses this list to decide whether to delete
                ' the voucher and to assign note indexes.
                Dim lCaptureSeqNumbers As New List(Of Integer)

                ' *******************************
                ' **** 25202   'will pull materials (they have sop30300...TRXLOCTN will = swboth (it should have a item number) XTNDPRCE will be in dollars...the other type of charge that comes from our system will bring swDept value inside
                ' ***** the extended price (item sales price x quantity would be the same value here as it is on the rlh)
                ' *********************************
                ' ***** 25203 has sop30300..UNITCOST will have our current billing rate for the selected biller id EXTPRICE will have the rate expressed in dollars
                ' *********************************************************************************************************************************
                Dim lCompanyDataContext = CompanyDataContext
                ' Same cloned-connection check as in moveRLJCSOPTransactionsToHistory, so when
                ' called through that method the check runs twice on the same context.
                Using lTwoConnection As TWO.Connection.Connection = ConnCls.Clone
                    lTwoConnection.CheckConnection(lCompanyDataContext)

                    ' When the voucher has no detail rows, an empty list is returned and nCalledBy
                    ' is never examined.
                    If lCompanyDataContext.existsTALROTOVoucherDetails(nControlNumber.Trim, nControlType) Then
                        ' Only SalesOrderProcessing is handled. Any other caller type throws, and
                        ' this only happens once details were found.
                        Select Case nCalledBy
                            Case myTypes.CalledByTypes.SalesOrderProcessing
                                Dim emultiplyer As Short = 1
                                ' Each voucher detail row yields at most one billing history row,
                                ' one link and one key record.
                                For Each r In lCompanyDataContext.getTALROTOVoucherDetails(nControlNumber.Trim, nControlType)
                                    Dim pc As New SOLRONOR_BillingHist
                                    ' Control type 4 flips the sign of amounts and rates; every
                                    ' other type keeps it. For example, AMNTOPST 150 with QUANTITY
                                    ' 3 gives Actual_Total -150 and Billing_Rate -50 for type 4,
                                    ' and 150 and 50 otherwise.
                                    If nControlType = 4 Then
                                        emultiplyer = -1
                                    Else
                                        emultiplyer = 1
                                    End If
                                    ' loadLinqTblDefaults runs before the assignments below, so
                                    ' every field set there replaces what it placed.
                                    SharedObjects.loadLinqTblDefaults(pc)
                                    Select Case r.SEQNUMBR
                                        ' Sequence numbers 9001 to 9004 have no matching sales
                                        ' line. For these rows the second and third account
                                        ' indexes are zero, both decimal places are fixed at 3,
                                        ' and the voucher sequence is kept in
                                        ' TALROTO_PO_Line_Item_Seq while ORD stays 0.
                                        Case 9001, 9002, 9003, 9004
                                            ' The header supplies batch, batch source, customer,
                                            ' transaction source and document date for the row.
                                            Dim hdr As SOP30200 = nSopHeaders.SingleOrDefault
                                            With pc
                                                .RCRDTYPE = nControlType
                                                .Account_Index_Array_1 = r.ACTINDX
                                                .Account_Index_Array_2 = 0
                                                .Account_Index_Array_3 = 0
                                                .Actual_Billing_Rate = (r.AMNTOPST * emultiplyer) / r.QUANTITY
                                                ' Hours are recorded only for Billing_Type 1; all
                                                ' other types get 0. HOURSWKD stores hours times
                                                ' 100, so a QUANTITY of 2.5 on type 1 gives 250.
                                                .Actual_Hours = IIf(r.Billing_Type = 1, r.QUANTITY, 0)
                                                .Actual_Total = r.AMNTOPST * emultiplyer
                                                .AUCTRLCD = hdr.TRXSORCE.Trim
                                                .BACHNUMB = hdr.BACHNUMB.Trim
                                                .BCHSOURC = hdr.BCHSOURC.Trim
                                                .Billing_Code = r.Billing_Code.Trim
                                                .Billing_Rate = (r.AMNTOPST * emultiplyer) / r.QUANTITY
                                                .Billing_Type = r.Billing_Type
                                                .Case_Number = r.Case_Number.Trim
                                                .CUSTNMBR = hdr.CUSTNMBR.Trim
                                                .DECPLCUR = 3
                                                .DECPLQTY = 3
                                                .DEPRTMNT = r.DEPRTMNT.Trim
                                                .DOCNUMBR = r.VCHRNMBR.Trim
                                                .DSCRIPTN = r.DSCRIPTN.Trim
                                                .GLPOSTDT = r.GLPOSTDT
                                                .HOURSWKD = .Actual_Hours * 100
                                                ' Each row takes a fresh key line sequence from the
                                                ' context. That one number ties together the billing
                                                ' row, the link's ProjectLineSeq, the key record and
                                                ' the returned list.
                                                .LNITMSEQ = lCompanyDataContext.getNextKeyLineSequenceNumber
                                                .NONINVEN = r.NONINVEN
                                                .NOTEINDX = 0
                                                .PONUMBER = r.PONUMBER.Trim
                                                .Project_Component = r.Project_Component.Trim
                                                .PSTGSTUS = 1
                                                .Send_to_Receivables = Convert.ToByte(True)
                                                .Task_Code = r.Task_Code.Trim
                                                .Transaction_Date = hdr.DOCDATE
                                                .TRXSORCE = hdr.TRXSORCE
                                                .UNTSTOPY = r.QUANTITY
                                                .VNDDOCNM = r.VNDDOCNM.Trim
                                                .WIP_Status = 1
                                                .TALROTO_PO_Line_Item_Seq = r.SEQNUMBR
                                                .ORD = 0
                                            End With
                                            ' The insert is only queued here. It goes to the
                                            ' database together with the key record at the
                                            ' SubmitChanges at the end of this case.
                                            lCompanyDataContext.SOLRONOR_BillingHists.InsertOnSubmit(pc)
                                            '**** we created a row so now we need to update the link table to sh ow that we add this --- if a field entry..not sure how to verify the insert..only thing
                                            '**** I can think of it veryfi the oinserted iten and if it is in the table then yes or we can include the verifiaation inside the insert method
                                            ' ****** all records written to billing hist come from job cost modules job cost transaction screen...so all recoreds are welvovex flag 1 and be typ 3
                                            ' ******
                                            ' ****** create the link record to billing hist table
                                            Dim mylink As New SharedObj.TALROTOLinkClass(3, pc.Case_Number.Trim, pc.DOCNUMBR.Trim, nControlType)
                                            ' The link copies amount, component and task from the
                                            ' billing row. LineSequence keeps the voucher detail's
                                            ' SEQNUMBR, while ProjectLineSeq holds the newly
                                            ' assigned LNITMSEQ.
                                            With mylink
                                                .Amount = pc.Actual_Total
                                                .ComponentCode = pc.Project_Component.Trim
                                                .WELVOVEXTransaction = True
                                                .LineSequence = r.SEQNUMBR
                                                .ProjectLineSeq = pc.LNITMSEQ
                                                .PreBilled = False
                                                .Retainer = False
                                                .TaskCode = pc.Task_Code.Trim
                                            End With
                                            ' A False result aborts the whole call with an
                                            ' ApplicationException, so the caller's transaction is
                                            ' not completed.
                                            If Not SharedObj.createTALROTOLink(mylink, lCompanyDataContext) Then
                                                Throw New ApplicationException("Error while attempting to create job trx link record for:" & pc.Case_Number.Trim)
                                            Else

                                            End If

                                            ' The sequence is recorded only after the link has
                                            ' been created.
                                            lCaptureSeqNumbers.Add(pc.LNITMSEQ)
                                            ' ********************************************************************************************************  
                                            ' ********* create a RL_Keys record to track this billhist record once it passes through the permanent posting process
                                            Dim lKeyRec As New SOLRONOR_KeysMstrs
                                            ' The key record copies the billing row's batch,
                                            ' customer, document, billing type and line sequence.
                                            ' It starts with status 1 and JRNENTRY 0, with
                                            ' payment, voucher and vendor fields empty.
                                            With lKeyRec
                                                .CNTRLNUM = nControlNumber.Trim
                                                .CNTRLTYP = nControlType
                                                .BACHNUMB = pc.BACHNUMB.Trim
                                                .BCHSOURC = pc.BCHSOURC.Trim
                                                .Billing_Type = pc.Billing_Type
                                                .Case_Number = pc.Case_Number.Trim
                                                .CUSTNMBR = pc.CUSTNMBR.Trim
                                                .DOCNUMBR = pc.DOCNUMBR.Trim
                                                .EMPLOYID = pc.EMPLOYID.Trim
                                                .JRNENTRY = 0
                                                .LNITMSEQ = pc.LNITMSEQ
                                                .Orinination_From_WELVOVEX = Convert.ToByte(False)
                                                .PMNTNMBR = String.Empty
                                                .RCRDSTTS = 1 'cnstActive
                                                .VCHRNMBR = String.Empty
                                                .VENDORID = String.Empty
                                                .WIP_Status = pc.WIP_Status
                                            End With
                                            lCompanyDataContext.SOLRONOR_KeysMstrs.InsertOnSubmit(lKeyRec)
                                            ' SubmitChanges runs once per voucher detail row, so
                                            ' each row's billing history and key record are sent
                                            ' before the next row is processed.
                                            lCompanyDataContext.SubmitChanges()
                                        Case Else
                                            ' Without any SOP lines, a voucher row outside 9001 to
                                            ' 9004 is skipped: no history, link or key is written,
                                            ' and nothing is added to the returned list.
                                            If nSopLines.Count > 0 Then
                                                Try

                                                    Dim hdr As SOP30200 = nSopHeaders.SingleOrDefault
                                                    ' The voucher detail's SEQNUMBR is matched to the
                                                    ' SOP line's LNITMSEQ, limited to CMPNTSEQ 0. If no
                                                    ' line matches, line is Nothing and the first field
                                                    ' read from it raises an exception that ends the
                                                    ' call.
                                                    Dim line As SOP30300 = nSopLines.Where(Function(l) l.LNITMSEQ = r.SEQNUMBR And l.CMPNTSEQ = 0).SingleOrDefault
                                                    Dim mymatter As SOLRONOR_Case_MSTR = lCompanyDataContext.getCaseNumber(r.Case_Number.Trim).SingleOrDefault()
                                                    With pc
                                                        .RCRDTYPE = nControlType
                                                        .Account_Index_Array_1 = r.ACTINDX
                                                        ' Unlike the 9001 to 9004 rows, the second and third
                                                        ' account indexes come from the matched SOP line's
                                                        ' CSLSINDX and INVINDX.
                                                        .Account_Index_Array_2 = line.CSLSINDX
                                                        .Account_Index_Array_3 = line.INVINDX
                                                        .Actual_Billing_Rate = (r.AMNTOPST * emultiplyer) / r.QUANTITY
                                                        .Actual_Hours = IIf(r.Billing_Type = 1, r.QUANTITY, 0)
                                                        .Actual_Total = r.AMNTOPST * emultiplyer
                                                        .AUCTRLCD = hdr.TRXSORCE.Trim
                                                        .BACHNUMB = hdr.BACHNUMB.Trim
                                                        .BCHSOURC = hdr.BCHSOURC.Trim
                                                        .Billing_Code = r.Billing_Code.Trim
                                                        .Billing_Rate = (r.AMNTOPST * emultiplyer) / r.QUANTITY
                                                        .Billing_Type = r.Billing_Type
                                                        .Case_Number = r.Case_Number.Trim
                                                        .CUSTNMBR = hdr.CUSTNMBR.Trim
                                                        ' Decimal places come from the matched SOP line
                                                        ' instead of the fixed 3 used for the 9001 to 9004
                                                        ' rows.
                                                        .DECPLCUR = line.DECPLCUR
                                                        .DECPLQTY = line.DECPLQTY
                                                        .DEPRTMNT = r.DEPRTMNT.Trim
                                                        .DOCNUMBR = r.VCHRNMBR.Trim
                                                        .DSCRIPTN = r.DSCRIPTN.Trim
                                                        .GLPOSTDT = r.GLPOSTDT
                                                        .HOURSWKD = .Actual_Hours * 100
                                                        .LNITMSEQ = lCompanyDataContext.getNextKeyLineSequenceNumber
                                                        .NONINVEN = r.NONINVEN
                                                        .NOTEINDX = 0
                                                        .PONUMBER = r.PONUMBER.Trim
                                                        .Project_Component = r.Project_Component.Trim
                                                        .PSTGSTUS = 1
                                                        .Send_to_Receivables = Convert.ToByte(True)
                                                        .Task_Code = r.Task_Code.Trim
                                                        .Transaction_Date = hdr.DOCDATE
                                                        .TRXSORCE = hdr.TRXSORCE
                                                        .UNTSTOPY = r.QUANTITY
                                                        .VNDDOCNM = r.VNDDOCNM.Trim
                                                        .WIP_Status = 1
                                                        ' This case leaves TALROTO_PO_Line_Item_Seq at 0 and
                                                        ' records the SOP line number in ORD, the reverse of
                                                        ' the 9001 to 9004 case.
                                                        .TALROTO_PO_Line_Item_Seq = 0
                                                        .ORD = line.LNITMSEQ
                                                    End With
                                                    lCompanyDataContext.SOLRONOR_BillingHists.InsertOnSubmit(pc)
                                                    '**** we created a row so now we need to update the link table to sh ow that we add this --- if a field entry..not sure how to verify the insert..only thing
                                                    '**** I can think of it veryfi the oinserted iten and if it is in the table then yes or we can include the verifiaation inside the insert method
                                                    ' ****** all records written to billing hist come from job cost modules job cost transaction screen...so all recoreds are welvovex flag 1 and be typ 3
                                                    ' ******
                                                    ' ****** create the link record to billing hist table
                                                    Dim mylink As New SharedObj.TALROTOLinkClass(3, pc.Case_Number.Trim, pc.DOCNUMBR.Trim, nControlType)
                                                    ' Same link values as the 9001 to 9004 case. Here
                                                    ' LineSequence also equals the matched SOP line's
                                                    ' LNITMSEQ, since the lookup matched on it.
                                                    With mylink
                                                        .Amount = pc.Actual_Total
                                                        .ComponentCode = pc.Project_Component.Trim
                                                        .WELVOVEXTransaction = True
                                                        .LineSequence = r.SEQNUMBR
                                                        .ProjectLineSeq = pc.LNITMSEQ
                                                        .PreBilled = False
                                                        .Retainer = False
                                                        .TaskCode = pc.Task_Code.Trim
                                                    End With
                                                    ' A False result throws, and the row's pending
                                                    ' inserts are never submitted by this method.
                                                    If Not SharedObj.createTALROTOLink(mylink, lCompanyDataContext) Then
                                                        Throw New ApplicationException("Error while attempting to create job trx link record for:" & pc.Case_Number.Trim)
                                                    Else

                                                    End If

                                                    lCaptureSeqNumbers.Add(pc.LNITMSEQ)
                                                    ' ********************************************************************************************************
                                                    ' ********* create a RL_Keys record to track this billhist record once it passes through the permanent posting process
                                                    Dim lKeyRec As New SOLRONOR_KeysMstrs
                                                    ' Built the same way as the key record of the 9001
                                                    ' to 9004 case, from the billing row just queued.
                                                    With lKeyRec
                                                        .CNTRLNUM = nControlNumber.Trim
                                                        .CNTRLTYP = nControlType
                                                        .BACHNUMB = pc.BACHNUMB.Trim
                                                        .BCHSOURC = pc.BCHSOURC.Trim
                                                        .Billing_Type = pc.Billing_Type
                                                        .Case_Number = pc.Case_Number.Trim
                                                        .CUSTNMBR = pc.CUSTNMBR.Trim
                                                        .DOCNUMBR = pc.DOCNUMBR.Trim
                                                        .EMPLOYID = pc.EMPLOYID.Trim
                                                        .JRNENTRY = 0
                                                        .LNITMSEQ = pc.LNITMSEQ
                                                        .Orinination_From_WELVOVEX = Convert.ToByte(False)
                                                        .PMNTNMBR = String.Empty
                                                        .RCRDSTTS = 1 'cnstActive
                                                        .VCHRNMBR = String.Empty
                                                        .VENDORID = String.Empty
                                                        .WIP_Status = pc.WIP_Status
                                                    End With
                                                    lCompanyDataContext.SOLRONOR_KeysMstrs.InsertOnSubmit(lKeyRec)
                                                    lCompanyDataContext.SubmitChanges()
                                                Catch ex As Exception
                                                    ' Rethrown unchanged. The outer handler does the
                                                    ' same, and postSOPRLJCTransactions finally wraps
                                                    ' it.
                                                    Throw ex
                                                End Try
                                            End If
                                    End Select


                                Next
                            Case Else
                                Throw New ApplicationException("Unknow called by type in moveTALROTOTransactionsToHistory.")
                        End Select
                    End If
                End Using
                ' Empty when the voucher has no details or every detail row was skipped.
                Return lCaptureSeqNumbers
            Catch ex As Exception
                Throw ex
            End Try

        End Function
        ''' <summary>
        ''' Deletes the voucher header and its detail rows on the shared context in one
        ''' SubmitChanges. It returns True whether or not a header existed; failures leave as
        ''' exceptions rather than as False.
        ''' </summary>
        Friend Function deleteTALROTOTransaction(ByVal nControlNumber As String, ByVal nControyType As Integer) As Boolean
            Try
                Dim lCompanyDataContext = CompanyDataContext
                Using lTwoConnection As TWO.Connection.Connection = ConnCls.Clone
                    lTwoConnection.CheckConnection(lCompanyDataContext)
                    If lCompanyDataContext.existsTALROTOHeader(nControlNumber.Trim, nControyType) Then
                        ' The header delete is queued first and the detail deletes second, and
                        ' both go out in the single SubmitChanges below. Details are looked up
                        ' only when a header exists, so details without a header are left alone.
                        lCompanyDataContext.TALROTO_Voucher_HDRs.DeleteOnSubmit(lCompanyDataContext.getTALROTOHeader(nControlNumber.Trim, nControyType).SingleOrDefault)
                        If lCompanyDataContext.existsTALROTOVoucherDetails(nControlNumber.Trim, nControyType) Then
                            lCompanyDataContext.TALROTO_Voucher_DTLs.DeleteAllOnSubmit(lCompanyDataContext.getTALROTOVoucherDetails(nControlNumber.Trim, nControyType))
                        Else

                        End If
                        lCompanyDataContext.SubmitChanges()
                    Else

                    End If

                End Using
                Return True
            Catch ex As Exception
                Throw ex
            End Try

        End Function

    End Class
End Namespace
