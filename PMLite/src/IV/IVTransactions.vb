' Posts the history side of one inventory document line: the header and line are loaded, and a
' billing history row, a link record and a keys row are written for each matching TALROTO voucher
' detail line. Afterwards the line's distributions are deleted, and the TALROTO header is deleted
' once no voucher details remain for it. postIVRLJCTransactions opens the data context and stores
' it in CompanyDataContext, then calls moveRLJCIVTransactionsToHistory, which hands off to
' createJobHistoryRecord. createJobHistoryRecord reuses that stored context, so it only works
' while the posting method still has it open. All writes share one TransactionScope, so a failure
' on any voucher line undoes every insert and delete for the document.
Option Explicit On
Imports TWO.Connection
Imports Microsoft.Dynamics.GP.eConnect
Imports System.Transactions
Imports System.Xml.Serialization
Imports TWO.ErrHandler
Imports PMLite.SharedCode
Imports System.Reflection
Imports PMLite.Common.SharedObj
Namespace IV
Friend Class IVTransactions
    Const SEQUENCE_NUMBER As Int32 = 16384
    ''' <summary>
    ''' Template connection; each method works on a Clone of it that is disposed when the method
    ''' ends, so this instance is never connected directly.
    ''' </summary>
    Private _connclass As New Connection
    ''' <summary>
    ''' Context shared between postIVRLJCTransactions, which creates and disposes it, and
    ''' createJobHistoryRecord, which reads it without opening its own.
    ''' </summary>
    Private _db As CompanyDataDataContext
    Property ConnCls() As Connection
        Get
            Return _connclass
        End Get
        Set(ByVal value As Connection)
            _connclass = value
        End Set
    End Property
    Property CompanyDataContext() As CompanyDataDataContext
        Get
            Return _db
        End Get
        Set(value As CompanyDataDataContext)
            _db = value
        End Set
    End Property
    ''' <summary>
    ''' Carries the document key, caller kind, transaction source and the already loaded IV10000
    ''' header and IV10001 line into createJobHistoryRecord, so history building works from those
    ''' rows without reading them again.
    ''' </summary>
    Public Class IVPostingObj
        Private _controlnumber As String
        Private _contoltype As Int16
        Private _calledby As myTypes.CalledByTypes
        Private _trxsource As String
        Private _ivheader As IV10000
        Private _ivline As IV10001
        Property IVLine() As IV10001
            Get
                Return _ivline
            End Get
            Set(ByVal value As IV10001)
                _ivline = value
            End Set
        End Property
        Property IVHeader() As IV10000
            Get
                Return _ivheader
            End Get
            Set(ByVal value As IV10000)
                _ivheader = value
            End Set
        End Property
        Property TrxSource() As String
            Get
                Return _trxsource
            End Get
            Set(ByVal value As String)
                _trxsource = value
            End Set
        End Property
        Property [ControlType]() As Int16
            Get
                Return _contoltype
            End Get
            Set(ByVal value As Int16)
                _contoltype = value
            End Set
        End Property
        Property [ControlNumber]() As String
            Get
                Return _controlnumber
            End Get
            Set(ByVal value As String)
                _controlnumber = value
            End Set
        End Property
        Property [CalledBy]() As myTypes.CalledByTypes
            Get
                Return _calledby
            End Get
            Set(ByVal value As myTypes.CalledByTypes)
                _calledby = value
            End Set
        End Property
    End Class
    ''' <summary>
    ''' nDocNumber must be non-empty. nLineSeq picks the single IV10001 line and its distributions.
    ''' Any failure leaves nothing committed and reaches the caller as a dravonixErr with ErrNumber
    ''' 1.
    ''' </summary>
    Friend Sub postIVRLJCTransactions(ByVal nTrxSource As String, ByVal nDocNumber As String, ByVal nDocType As myTypes.GPIVTypes, ByVal nLineSeq As Int32, ByRef nMyErrCls As ErrHandler)
        Dim ns As XNamespace = ""
        Dim sn As XName = ns.GetName("root")
        ' GPInit runs on the caller's error object before any validation or database work.
        With nMyErrCls
            .GPInit()
        End With
        Dim xmlDoc As New XDocument(New XDeclaration("1.0", Nothing, Nothing))
        xmlDoc.Add(New XElement(sn, ""))
        Try
            If (String.IsNullOrEmpty(nDocNumber)) Then
                Throw New ArgumentException("Document number for transaction was missing.")
            End If
            Try
                Dim mSolronor_Keysmstr_seq As New List(Of Int32)
                Me.CompanyDataContext = New CompanyDataDataContext
                Using nclone As Connection = CType(Me.ConnCls.Clone, Connection)
                    Me.CompanyDataContext = New CompanyDataDataContext
                    Using nDbContext As CompanyDataDataContext = Me.CompanyDataContext
                        With nDbContext
                            nclone.dbConnect(nDbContext)
                            Dim thisIVHeader As IV10000
                            Dim thisIVLine As IV10001
                            ' The header and line are read under ReadUncommitted so the lookup
                            ' does not wait on other writers' locks. SingleOrDefault gives Nothing
                            ' when no row matches and throws if more than one does.
                            Using scope As TransactionScope = New TransactionScope(TransactionScopeOption.Required, New TransactionOptions() With {.IsolationLevel = System.Transactions.IsolationLevel.ReadUncommitted})
                                thisIVHeader = (From nivh In .getIVDocHeader(nDocNumber.Trim, nDocType) Select nivh).SingleOrDefault
                                thisIVLine = (From nivl In .getIVDocLines(nDocNumber.Trim, CShort(nDocType), nLineSeq) Select nivl).SingleOrDefault
                            End Using
                            ' Default scope options apply (Required, Serializable). The
                            ' SubmitChanges calls here and in createJobHistoryRecord commit only
                            ' if scope.Complete is reached. Any exception disposes the scope
                            ' uncompleted, which rolls back all history rows, links and deletes.
                            Using scope As TransactionScope = New TransactionScope
                                ' Without a TALROTO header the scope completes with no changes,
                                ' and the document is treated as having nothing to move.
                                If .existsTALROTOHeader(nDocNumber.Trim, nDocType) Then
                                    Dim ivPostHD As IVPostingObj
                                    ivPostHD = New IVPostingObj With {.ControlNumber = nDocNumber.Trim, .ControlType = nDocType, .CalledBy = PMLite.myTypes.CalledByTypes.InventoryTransactions, .IVHeader = thisIVHeader, .IVLine = thisIVLine, .TrxSource = nTrxSource}
                                    mSolronor_Keysmstr_seq = moveRLJCIVTransactionsToHistory(ivPostHD)
                                    ' Count converts implicitly to Boolean: zero skips the delete,
                                    ' any nonzero count runs it. Distributions are deleted only
                                    ' when at least one history row was created.
                                    If mSolronor_Keysmstr_seq.Count Then
                                        Me.CompanyDataContext.deleteTALROTODistributions(nDocNumber.Trim, nDocType, nLineSeq)
                                    End If
                                    ' Checked after the distribution delete. The empty Then branch
                                    ' keeps the header while voucher details still exist, and the
                                    ' Else removes every matching header row once none are left.
                                    If .existsTALROTOHeader(nDocNumber.Trim, nDocType) = True AndAlso .existsTALROTOVoucherDetails(nDocNumber.Trim, nDocType) = True Then
                                    Else
                                        Dim md As IEnumerable(Of TALROTO_Voucher_HDR)
                                        md = From vdl In .getTALROTOHeader(nDocNumber.Trim, nDocType) Select vdl
                                        .TALROTO_Voucher_HDRs.DeleteAllOnSubmit(md)
                                        .SubmitChanges()
                                    End If
                                End If
                                scope.Complete()
                            End Using
                        End With
                    End Using
                End Using
            Catch ex As Exception
                Throw ex
            End Try
        Catch ex As Exception
            ' Every failure, including the missing document number, is rethrown as dravonixErr
            ' carrying only the original message. The original exception object is not kept.
            Dim myErr As New PMLite.SharedCode.dravonixErr
            myErr.ErrMessage = ex.Message
            myErr.ErrorCategory = "postSOPRLJCTransactions"
            myErr.ErrNumber = 1
            Throw myErr
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Delegates to createJobHistoryRecord and returns its list of new LNITMSEQ values, which the
    ''' caller uses to decide whether to delete distributions.
    ''' </summary>
    Friend Function moveRLJCIVTransactionsToHistory(ByVal nIvPostObj As IVPostingObj) As List(Of Int32)
        Try
            Return createJobHistoryRecord(nIvPostObj)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Needs CompanyDataContext to be set and open and nIvPostObj.IVLine to be non-null, because
    ''' LNSEQNBR selects the voucher detail lines. Returns an empty list when no voucher details
    ''' exist for the document.
    ''' </summary>
    Friend Function createJobHistoryRecord(ByVal nIvPostObj As IVPostingObj) As List(Of Int32)
        Try
            Dim mListOfSolronor_Keymstr_seqnumbers As New List(Of Int32)
            Dim nDBCntxt As CompanyDataDataContext = Me.CompanyDataContext

            Using nclone As Connection = CType(Me.ConnCls.Clone, Connection)
                With nDBCntxt
                    ' The shared context is checked through a throwaway clone; the context itself
                    ' stays owned by the caller.
                    nclone.CheckConnection(nDBCntxt)
                    If .existsTALROTOVoucherDetails(nIvPostObj.ControlNumber.Trim, nIvPostObj.ControlType) = True Then
                        ' InventoryTransactions is the only CalledBy value handled. Any other
                        ' value throws, and the caller's scope then rolls back.
                        Select Case nIvPostObj.CalledBy
                            Case myTypes.CalledByTypes.InventoryTransactions
                                Dim nRCRDTYPE As Int16 = 1
                                For Each nVoucherLine As TALROTO_Voucher_DTL In .getTALROTOVoucherDetails(nIvPostObj.ControlNumber.Trim, nIvPostObj.ControlType, Convert.ToInt32(nIvPostObj.IVLine.LNSEQNBR))
                                    Dim thisIVBillHist As New SOLRONOR_BillingHist
                                    ' Runs before the assignments below, so each field set in the
                                    ' With block overrides whatever default this leaves.
                                    loadLinqTblDefaults(thisIVBillHist)
                                    Try
                                        Dim thisIVHDR As IV10000 = nIvPostObj.IVHeader
                                        Dim thisIVLine As IV10001 = nIvPostObj.IVLine

                                        Dim nCaseNumber As SOLRONOR_Case_MSTR = (From jd In .getCaseNumber(nVoucherLine.Case_Number.Trim) Select jd).SingleOrDefault
                                        With thisIVBillHist
                                            .RCRDTYPE = nIvPostObj.ControlType
                                            .Account_Index_Array_4 = nVoucherLine.ACTINDX
                                            .Account_Index_Array_5 = thisIVLine.IVIVOFIX
                                            ' Billing_Type 1 stores rate, hours and total, and
                                            ' UNITCOST is 0. Example: AMNTOPST 150 and QUANTITY 3
                                            ' give Actual_Billing_Rate 50, Actual_Hours 3,
                                            ' Actual_Total 150, and HOURSWKD 300.
                                            .Actual_Billing_Rate = IIf(nVoucherLine.Billing_Type = 1, Decimal.Divide(nVoucherLine.AMNTOPST, nVoucherLine.QUANTITY), 0)
                                            .Actual_Hours = IIf(nVoucherLine.Billing_Type = 1, nVoucherLine.QUANTITY, 0)
                                            .Actual_Total = IIf(nVoucherLine.Billing_Type = 1, nVoucherLine.AMNTOPST, 0)
                                            .AUCTRLCD = nIvPostObj.TrxSource.Trim
                                            .BACHNUMB = thisIVHDR.BACHNUMB.Trim
                                            .BCHSOURC = thisIVHDR.BCHSOURC.Trim
                                            .Billing_Code = nVoucherLine.Billing_Code.Trim
                                            .Billing_Rate = IIf(nVoucherLine.Billing_Type = 1, Decimal.Divide(nVoucherLine.AMNTOPST, nVoucherLine.QUANTITY), 0)
                                            .Billing_Type = nVoucherLine.Billing_Type
                                            .Case_Number = nVoucherLine.Case_Number.Trim
                                            .CUSTNMBR = nCaseNumber.CUSTNMBR.Trim
                                            .DECPLCUR = thisIVLine.DECPLCUR
                                            .DECPLQTY = thisIVLine.DECPLQTY
                                            .DEPRTMNT = nVoucherLine.DEPRTMNT.Trim
                                            .DOCNUMBR = nVoucherLine.VCHRNMBR.Trim
                                            .DSCRIPTN = nVoucherLine.DSCRIPTN.Trim
                                            .GLPOSTDT = nVoucherLine.GLPOSTDT
                                            ' Hours are stored as hundredths in an integer, so 2.5
                                            ' hours becomes 250. It reads Actual_Hours assigned
                                            ' above, so the order of these two lines matters.
                                            .HOURSWKD = Convert.ToInt32(Decimal.Multiply(.Actual_Hours, 100))
                                            ' A new sequence number is drawn per voucher line. It
                                            ' ties together this history row, the link's
                                            ' ProjectLineSeq, the keys row and the returned list.
                                            .LNITMSEQ = nDBCntxt.getNextKeyLineSequenceNumber
                                            .NONINVEN = nVoucherLine.NONINVEN
                                            .NOTEINDX = nVoucherLine.NOTEINDX
                                            .PONUMBER = nVoucherLine.PONUMBER.Trim
                                            .Print_on_Invoice = Convert.ToByte(True)
                                            .Project_Component = nVoucherLine.Project_Component.Trim
                                            .PSTGSTUS = 5 ' dont post.
                                            .Send_to_Receivables = Convert.ToByte(False)
                                            .Task_Code = nVoucherLine.Task_Code.Trim
                                            .Transaction_Date = thisIVHDR.DOCDATE
                                            .TRXSORCE = nIvPostObj.TrxSource.Trim
                                            .UNTSTOPY = nVoucherLine.QUANTITY
                                            ' For other billing types the cost per unit is rounded
                                            ' to DECPLCUR - 1 decimals, half away from zero.
                                            ' Example: AMNTOPST 100, QUANTITY 3, DECPLCUR 3 gives
                                            ' round(33.333…, 2) = 33.33.
                                            .UNITCOST = IIf(nVoucherLine.Billing_Type = 1, 0, Math.Round(Decimal.Divide(nVoucherLine.AMNTOPST, nVoucherLine.QUANTITY), nVoucherLine.DECPLCUR - 1, MidpointRounding.AwayFromZero))
                                            .VNDDOCNM = nVoucherLine.VNDDOCNM.Trim
                                            .WIP_Status = 1
                                            .TALROTO_PO_Line_Item_Seq = 0
                                            .ORD = 0
                                        End With
                                        .SOLRONOR_BillingHists.InsertOnSubmit(thisIVBillHist)
                                        ' Amount is UNITCOST × UNTSTOPY, so Billing_Type 1 lines
                                        ' link with amount 0. For the 33.33 example, the amount is
                                        ' 33.33 × 3 = 99.99, not the original 100.
                                        Dim BHLink As New TALROTOLinkClass(5, thisIVBillHist.Case_Number.Trim, thisIVBillHist.DOCNUMBR.Trim, nIvPostObj.ControlType) With {.Amount = Decimal.Multiply(thisIVBillHist.UNITCOST, thisIVBillHist.UNTSTOPY), .ComponentCode = thisIVBillHist.Project_Component.Trim, .WELVOVEXTransaction = True, .LineSequence = nVoucherLine.SEQNUMBR, .ProjectLineSeq = thisIVBillHist.LNITMSEQ, .PreBilled = False, .Retainer = False, .TaskCode = thisIVBillHist.Task_Code.Trim}
                                        ' createTALROTOLink reports failure by returning False,
                                        ' which is turned into an exception so the whole document
                                        ' rolls back.
                                        If Not createTALROTOLink(BHLink, nDBCntxt) Then
                                            Throw New ApplicationException("Error while attempting to create job trx link record for:" & thisIVBillHist.Case_Number.Trim)
                                        End If
                                        mListOfSolronor_Keymstr_seqnumbers.Add(thisIVBillHist.LNITMSEQ)
                                        ' EMPLOYID is not assigned in the With block above, so it
                                        ' carries whatever value the history row holds after
                                        ' loadLinqTblDefaults.
                                        Dim thisTALROTOKey As New SOLRONOR_KeysMstrs With {.CNTRLNUM = nIvPostObj.ControlNumber.Trim, .CNTRLTYP = nIvPostObj.ControlType, .BACHNUMB = thisIVBillHist.BACHNUMB.Trim, .BCHSOURC = thisIVBillHist.BCHSOURC.Trim, .Billing_Type = thisIVBillHist.Billing_Type, .Case_Number = thisIVBillHist.Case_Number.Trim, .CUSTNMBR = thisIVBillHist.CUSTNMBR.Trim, .DOCNUMBR = thisIVBillHist.DOCNUMBR.Trim, .EMPLOYID = thisIVBillHist.EMPLOYID.Trim, .JRNENTRY = 0, .LNITMSEQ = thisIVBillHist.LNITMSEQ, .Orinination_From_WELVOVEX = Convert.ToByte(False), .PMNTNMBR = String.Empty, .RCRDSTTS = 1, .VCHRNMBR = String.Empty, .VENDORID = String.Empty, .WIP_Status = thisIVBillHist.WIP_Status}
                                        .SOLRONOR_KeysMstrs.InsertOnSubmit(thisTALROTOKey)
                                        ' Changes are submitted per voucher line. They still
                                        ' commit together because they enlist in the caller's
                                        ' TransactionScope.
                                        .SubmitChanges()
                                    Catch ex As Exception
                                        Throw ex
                                    End Try
                                Next
                            Case Else
                                Throw New ApplicationException("Unknow called by type in moveTALROTOTransactionsToHistory.")
                        End Select
                    End If
                End With
            End Using
            ' Holds one LNITMSEQ per voucher line processed, in processing order.
            Return mListOfSolronor_Keymstr_seqnumbers
        Catch ex As Exception
            Throw ex
        End Try
    End Function
End Class
End Namespace
