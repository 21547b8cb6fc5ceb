' Turns sales order records into voucher header and detail rows, and offers helpers that decide
' when a work-in-process row may be removed and that queue deletions of invoice work rows.
' CreateSOPRLJCTransactions opens a cloned connection and a fresh data context for each record,
' and commits each insert on its own as it goes. The removal helpers use the context in
' CompanyDataContext instead, and only queue deletes. The caller must set that property and later
' call SubmitChanges on it.
Imports TWO.Connection
Imports System.Transactions
Imports TWO.ErrHandler
Imports TWO.[Shared].Common
Imports PMLite.deferrals
Imports PMLite.myTypes

Namespace createInvoices
Friend Class processInvoices

    Private Const SEQUENCE_NUMBER As Integer = 16384
    Private _connclass As New Connection
    Private _db As CompanyDataDataContext
    ''' <summary>
    ''' Holds the connection template. CreateSOPRLJCTransactions never uses it directly and always
    ''' works through clones, both for each record and for the deferrals helper.
    ''' </summary>
    Public Property ConnCls() As Connection
        Get
            Return _connclass
        End Get
        Set(ByVal value As Connection)
            _connclass = value
        End Set
    End Property

    ''' <summary>
    ''' Must be assigned before removeWorkHdrRecords or removeWorkDetailRecords is called, because
    ''' both query and queue deletes through this context.
    ''' </summary>
    Public Property CompanyDataContext() As CompanyDataDataContext
        Get
            Return _db
        End Get
        Set(ByVal value As CompanyDataDataContext)
            _db = value
        End Set
    End Property

    ''' <summary>
    ''' Processing stops at the first record that throws. Rows already submitted for earlier records
    ''' stay committed, because each SubmitChanges runs on its own.
    ''' </summary>
    Friend Sub CreateSOPRLJCTransactions(ByVal nListOfSopRecords As List(Of SOP.SopRecord), _
                                         ByRef nMyErrCls As ErrHandler, _
                                         ByVal nCalledBy As myTypes.CalledByTypes, _
                                         ByVal nDestroyExisting As Boolean)
        Dim clsDeferrals As deferrals.Deferrals = Nothing
        Try

            ' One deferrals helper, on its own cloned connection, serves every record in the list,
            ' and the Finally block disposes of it.
            clsDeferrals = New deferrals.Deferrals(False) With {.ConnClass = ConnCls.Clone}

            For Each SopRecord In nListOfSopRecords
                Try
                    ' Each record gets a fresh clone and data context, so changes tracked for one
                    ' record never carry over into the next.
                    Using _connection As Connection = ConnCls.Clone
                        Using _CompanyDataContext As New CompanyDataDataContext()
                            _connection.dbConnect(_CompanyDataContext)

                            ' A record whose number and type are missing from the SOP work headers
                            ' throws, which ends the whole run.
                            If _CompanyDataContext.existsSOPWorkHeaders(SopRecord.SopNumber.Trim, SopRecord.SopType) Then

                                '2/7/2016 Replace existing bc PayablesDetails weren't being written
                                If _CompanyDataContext.existsTALROTOHeader(SopRecord.SopNumber.Trim, SopRecord.SopType) Then
                                    ' An existing voucher header is cleared through the deferrals
                                    ' helper only when the caller asks for it, so that the checks
                                    ' below can rebuild it.
                                    If nDestroyExisting Then
                                        clsDeferrals.talrotoDestoryItems(SopRecord.SopNumber.Trim, SopRecord.SopType)
                                    End If
                                End If

                                ' A record with no matching job WIP row for its line sequence and
                                ' project number adds nothing and raises no error.
                                If _CompanyDataContext.existsJobWIPRecords(SopRecord.LineSequence, SopRecord.ProjectNumber.Trim) Then
                                    ' SingleOrDefault throws if more than one WIP row matches.
                                    Dim JobWip = _CompanyDataContext.getJobWIPRecords(SopRecord.LineSequence, SopRecord.ProjectNumber.Trim).SingleOrDefault

                                    Dim TalrotoHDRRecord As New TALROTO_Voucher_HDR


                                    ' This check runs again after the optional destroy step, so a
                                    ' header that was just removed is recreated here from the WIP
                                    ' values.
                                    If _CompanyDataContext.existsTALROTOHeader(SopRecord.SopNumber.Trim, SopRecord.SopType) Then
                                        TalrotoHDRRecord = _CompanyDataContext.getTALROTOHeader(SopRecord.SopNumber.Trim, SopRecord.SopType).SingleOrDefault
                                    Else
                                        With TalrotoHDRRecord
                                            .CALLEDBY = nCalledBy
                                            .CNTRLTYP = SopRecord.SopType
                                            .VCHRNMBR = SopRecord.SopNumber.Trim
                                            .Billing_Code = JobWip.Billing_Code.Trim
                                            .DEPRTMNT = JobWip.DEPRTMNT.Trim
                                            .DOCNUMBR = JobWip.DOCNUMBR.Trim
                                            .PCS_Code = String.Empty
                                            .POSTEDDT = Now().Date
                                            .PSTGSTUS = PostingStatus.TALROTOPosted
                                            .State_Confirm_Number = String.Empty
                                            .Transmitted_Date = Now().Date
                                            .Transmitted_Status = PostingStatus.PMLite_Trsnaction_Not_Ready
                                            .VOIDDATE = #1/1/1900#
                                            .VOIDSTTS = PostingStatus.NoVoid
                                        End With

                                        _CompanyDataContext.TALROTO_Voucher_HDRs.InsertOnSubmit(TalrotoHDRRecord)
                                        ' The header is committed on its own, before any detail
                                        ' row for it is inserted.
                                        _CompanyDataContext.SubmitChanges()

                                    End If


                                    ' A detail row is added only when none exists for this number,
                                    ' type and line sequence. Running the same list again
                                    ' therefore adds no duplicate details.
                                    If Not _CompanyDataContext.existsTALROTOVoucherDetails(SopRecord.SopNumber.Trim, SopRecord.SopType, SopRecord.LineSequence) Then
                                        Dim TalrotoDTLRecord As New TALROTO_Voucher_DTL

                                        With TalrotoDTLRecord
                                            .ACTINDX = JobWip.Account_Index_Array_1
                                            .AMNTOPST = SopRecord.ExtendedPrice
                                            .Billing_Code = JobWip.Billing_Code.Trim
                                            .Billing_Type = JobWip.Billing_Type
                                            .CALLEDBY = nCalledBy
                                            .Case_Number = JobWip.Case_Number
                                            .CB_ShowVendorToggle = 0
                                            .CNTRLTYP = SopRecord.SopType
                                            .DEPRTMNT = JobWip.DEPRTMNT.Trim
                                            .DSCRIPTN = SopRecord.Description.Trim
                                            .DSTSQNUM = SopRecord.DistSequence
                                            .GLPOSTDT = SopRecord.GLPostDate
                                            ' The stored line item sequence comes from the next
                                            ' number for this voucher, not from the record's own
                                            ' LineSequence.
                                            .LNITMSEQ = _CompanyDataContext.getNextTALROTOVoucherDetailsLineSeqNumber(SopRecord.SopNumber.Trim, SopRecord.SopType)
                                            .NONINVEN = JobWip.NONINVEN
                                            .NOTEINDX = JobWip.NOTEINDX
                                            .Original_Line_Sequence = 0
                                            .PONUMBER = JobWip.PONUMBER.Trim
                                            .Project_Component = JobWip.Project_Component.Trim
                                            .QUANTITY = SopRecord.Quantity
                                            .SEQNUMBR = SopRecord.Sequence
                                            .Task_Code = JobWip.Task_Code.Trim
                                            .VCHRNMBR = SopRecord.SopNumber.Trim
                                            .VNDDOCNM = JobWip.DOCNUMBR.Trim
                                        End With

                                        _CompanyDataContext.TALROTO_Voucher_DTLs.InsertOnSubmit(TalrotoDTLRecord)
                                        _CompanyDataContext.SubmitChanges()
                                    End If
                                End If
                            Else
                                Throw New ApplicationException(SopRecord.SopNumber.Trim & " was not found in the sop work table.")
                            End If

                        ' The connection is closed explicitly before both Using blocks dispose of
                        ' the context and the clone.
                        _CompanyDataContext.Connection.Close()
                        End Using
                    End Using


                Catch ex As Exception
                    nMyErrCls.ErrNumber = 1
                    nMyErrCls.ErrMsg = ex.Message
                    Throw ex
                End Try
            Next

        Catch ex As Exception
            nMyErrCls.ErrNumber = 99
            nMyErrCls.ErrMsg = ex.Message
            Throw ex
        Finally
            If clsDeferrals IsNot Nothing Then clsDeferrals.Dispose()
        End Try


    End Sub

#Region " Other Needed Procedures "

    ''' <summary>
    ''' Returns False as soon as a required posting flag is missing from either PSTGSTUS or
    ''' Account_Index_Array_14. For example, Send_to_Payables is set and PSTGSTUS has the Payables
    ''' bit, but Account_Index_Array_14 lacks it, so the result is False.
    ''' </summary>
    Public Function isWipReadyToRemove(ByVal wip As SOLRONOR_WorkInProcess_OPEN) As Boolean
        Dim _status As Boolean = True
        ' When a condition is false, evaluation moves on to the next ElseIf. So every destination
        ' that applies is checked in turn until one fails.
        If Convert.ToBoolean(wip.Send_to_Payables) AndAlso (BitTest(wip.PSTGSTUS, PostingStatus.Payables) = False Or (BitTest(wip.Account_Index_Array_14, PostingStatus.Payables) = False)) Then
            _status = False
        ElseIf Convert.ToBoolean(wip.Send_to_Payroll) AndAlso (BitTest(wip.PSTGSTUS, PostingStatus.PayRoll) = False Or BitTest(wip.Account_Index_Array_14, PostingStatus.PayRoll) = False) Then
            _status = False
        ElseIf Convert.ToBoolean(wip.Send_to_Receivables) AndAlso (BitTest(wip.PSTGSTUS, PostingStatus.Receivables) = False Or BitTest(wip.Account_Index_Array_14, PostingStatus.Receivables) = False) Then
            _status = False
        ElseIf wip.Billing_Type = SOLRONORBillingType.Client_Trust_Funded AndAlso (Not BitTest(wip.PSTGSTUS, PostingStatus.Client_Trust_Funded) Or Not BitTest(wip.Account_Index_Array_14, PostingStatus.Client_Trust_Funded)) Then
            _status = False
        ElseIf wip.Billing_Type = SOLRONORBillingType.Dep_Lst_Cli_Pay AndAlso (Not BitTest(wip.PSTGSTUS, PostingStatus.Receivables) Or Not BitTest(wip.Account_Index_Array_14, PostingStatus.Receivables)) Then
            _status = False
        ElseIf Convert.ToBoolean(wip.Send_to_Payables) = False AndAlso wip.Send_to_Receivables = PostingStatus.NoSend AndAlso wip.Send_to_Payroll = PostingStatus.NoSend Then
            _status = True
        End If
        Return _status
    End Function

    ''' <summary>
    ''' Only queues the delete. Nothing leaves the database until the caller calls SubmitChanges on
    ''' CompanyDataContext. DeleteOnSubmit needs an entity that this context is tracking.
    ''' </summary>
    Public Sub removeWorkHdrRecords(ByVal nWorkHdrRecord As SOLRONOR_Invoice_HDR_WORK)
        Dim IVCHDRs = (From dtl In CompanyDataContext.SOLRONOR_Invoice_HDR_WORKs
                       Where dtl.BACHNUMB = nWorkHdrRecord.BACHNUMB _
                        AndAlso dtl.INVCNMBR = nWorkHdrRecord.INVCNMBR
                        Select dtl)

        ' The delete is queued only when a header with this batch and invoice number is found.
        If IVCHDRs.Count > 0 Then
            CompanyDataContext.SOLRONOR_Invoice_HDR_WORKs.DeleteOnSubmit(nWorkHdrRecord)
        End If
    End Sub

    ''' <summary>
    ''' Queues a delete for every detail work row that shares the given row's Case_Number and
    ''' LNITMSEQ, including the given row itself when it is stored. As with the header helper, the
    ''' caller must submit the changes.
    ''' </summary>
    Public Sub removeWorkDetailRecords(ByVal nWipRecord As SOLRONOR_Invoice_DTL_WORK)

        For Each QWork In (From w In CompanyDataContext.SOLRONOR_Invoice_DTL_WORKs
                           Where w.Case_Number = nWipRecord.Case_Number _
                           AndAlso w.LNITMSEQ = nWipRecord.LNITMSEQ)

            CompanyDataContext.SOLRONOR_Invoice_DTL_WORKs.DeleteOnSubmit(QWork)

        Next

    End Sub

#End Region

End Class
End Namespace
