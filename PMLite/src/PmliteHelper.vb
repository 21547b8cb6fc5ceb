' Exposes, to COM callers, keys-record lookups and upkeep of TALROTO voucher headers and details,
' working through LINQ to SQL data contexts. The connection object is set through ConnectionCls,
' and most methods clone it, connect a fresh CompanyDataDataContext, do their query or change, and
' let Using dispose both. The two getKeysRecord methods instead copy the matched row into the
' inherited KeysRecord properties and use LastDBError to show whether a row was found.
' getInquiryData builds voucher detail rows from keys and billing-history records, and
' getHistoryAttributes returns a HistoryAttributes object built from the job history and keys
' rows.
Option Strict On
Option Explicit On

Imports PMLHelper.queryHelper
Imports PMLiteMyTypes = PMLite.myTypes
Imports PMLite.Helper
Imports PMLite.Data

<Microsoft.VisualBasic.ComClass()> Partial Public Class PmliteHelper
	Inherits PMLite.Helper.KeysRecord

#Region "COM Overrides"
	'--- Communication Control for the Helper Modules --------------------
	'
	Public Overloads Property ConnectionCls() As TWO.Connection.Connection
		Get
			' Passes through to the inherited ConnCls; the data methods below clone that object
			' rather than connecting it directly.
			Return MyBase.ConnCls
		End Get
		Set(ByVal Value As TWO.Connection.Connection)
			MyBase.ConnCls = Value
		End Set
	End Property

#End Region

#Region "SOLRONOR_KeysMstr Methods"
	Public Overloads Sub getKeysRecord(ByVal nLineItemSequence As Integer)
		'--- Reset error number
		MyBase.LastDBError = 18
		Dim recordkey As SOLRONOR_KeysMstrs
		Try
			Using cn As TWO.Connection.Connection = DirectCast(ConnCls.Clone, TWO.Connection.Connection)
				cn.dbConnect(CompanyDataContext)

				Try
					' If several rows share the sequence, each pass overwrites the properties, so
					' the last row read is what the caller sees.
					For Each recordkey In (From r In CompanyDataContext.SOLRONOR_KeysMstrs Where r.LNITMSEQ = nLineItemSequence Select r)
						ControlNumber = recordkey.CNTRLNUM.Trim
						ControlType = recordkey.CNTRLTYP
						MyBase.LastDBError = 0
						BatchNumber = recordkey.BACHNUMB.Trim
						BatchSource = recordkey.BCHSOURC.Trim
						BillingType = recordkey.Billing_Type
						ProjectNumber = recordkey.Case_Number.Trim
						DocumentNumber = recordkey.DOCNUMBR.Trim
						EmployeeID = recordkey.EMPLOYID.Trim
						JournalID = recordkey.JRNENTRY
						OriginationFromWELVOVEX = CBool(recordkey.Orinination_From_WELVOVEX)
						PaymentNumber = recordkey.PMNTNMBR.Trim
						RecordStatus = recordkey.RCRDSTTS
						VendorID = recordkey.VENDORID.Trim
						WipStatus = recordkey.WIP_Status
						VoucherNumber = recordkey.VCHRNMBR.Trim
						' Set from the parameter, not the row, since the query already matched on
						' it.
						LineItemSequence = nLineItemSequence
					Next
				Finally

				End Try
			End Using
		Catch ex As Exception
			Throw ex
		End Try

	End Sub
	Public Overloads Sub getKeysRecordByVendorVoucher(ByVal nVendorID As String, ByVal nVoucherNumber As String)
		'--- Reset error number
		MyBase.LastDBError = 18
		Dim recordkey As SOLRONOR_KeysMstrs
		Try
			' Connects this instance itself rather than a clone; the outer Finally calls dbDispose
			' whether the query succeeds or throws.
			Me.dbConnect()

			Try
				' The arguments are trimmed but the stored columns are compared as they are.
				For Each recordkey In (From r In Me.CompanyDataContext.SOLRONOR_KeysMstrs Where r.VENDORID = nVendorID.Trim And r.VCHRNMBR = nVoucherNumber.Trim Select r)
					ControlNumber = recordkey.CNTRLNUM.Trim
					ControlType = recordkey.CNTRLTYP
					MyBase.LastDBError = 0
					BatchNumber = recordkey.BACHNUMB.Trim
					BatchSource = recordkey.BCHSOURC.Trim
					BillingType = recordkey.Billing_Type
					ProjectNumber = recordkey.Case_Number.Trim
					DocumentNumber = recordkey.DOCNUMBR.Trim
					EmployeeID = recordkey.EMPLOYID.Trim
					JournalID = recordkey.JRNENTRY
					OriginationFromWELVOVEX = CBool(recordkey.Orinination_From_WELVOVEX)
					PaymentNumber = recordkey.PMNTNMBR.Trim
					RecordStatus = recordkey.RCRDSTTS
					VendorID = recordkey.VENDORID.Trim
					WipStatus = recordkey.WIP_Status
					VoucherNumber = recordkey.VCHRNMBR.Trim
					' Here the sequence comes from the row, because the lookup was by vendor and
					' voucher.
					LineItemSequence = recordkey.LNITMSEQ
				Next
			Finally

			End Try
		Catch ex As Exception
			Throw ex
		Finally
			'--- Turn off database connection
			Me.dbDispose()
		End Try

	End Sub
#End Region

#Region "TALROTOHeader Methods"
	''' <summary>
	''' Deletes the header and all of its details in one SubmitChanges, so LINQ to SQL applies both
	''' deletions together. Returns True whether or not a header existed; errors are rethrown.
	''' </summary>
	Public Function deleteTALROTOTransaction(ByVal nControlNumber As String, ByVal nControyType As Integer) As Boolean
		Try
			Using cn As TWO.Connection.Connection = DirectCast(ConnCls.Clone, TWO.Connection.Connection)
				'--- Initialize data context parameters---
				cn.Init()

				'--- Connect to the database
				Using dc As New CompanyDataDataContext
					' Called only after cn.Init, which prepares the context parameters.
					cn.dbConnect(dc)
					If dc.existsTALROTOHeader(nControlNumber.Trim, nControyType) Then
						'--- Locate the TALROTO Header
						dc.TALROTO_Voucher_HDRs.DeleteOnSubmit(dc.getTALROTOHeader(nControlNumber.Trim, nControyType).SingleOrDefault)

						' Details are removed only when a header exists; details without a header
						' are left alone.
						If dc.existsTALROTOVoucherDetails(nControlNumber.Trim, nControyType) Then
							'--- Delete all details.
							dc.TALROTO_Voucher_DTLs.DeleteAllOnSubmit(dc.getTALROTOVoucherDetails(nControlNumber.Trim, nControyType))
						End If
						dc.SubmitChanges()
					End If
					dc.Connection.Close()
				End Using
			End Using

			Return True
		Catch ex As Exception
			Throw ex
		End Try
	End Function
	Public Function existsTALROTOTransactions(ByVal nControlNumber As String, ByVal nControlType As Integer) As Boolean
		Try
			Using cn As TWO.Connection.Connection = DirectCast(ConnCls.Clone, TWO.Connection.Connection)
				Using dc As New CompanyDataDataContext
					cn.dbConnect(dc)
					Return dc.existsTALROTOHeader(nControlNumber.Trim, nControlType)
				End Using
			End Using
		Catch ex As Exception
			Throw ex
		End Try

	End Function
	Public Function existsTALROTOTrxLink(ByVal nControlNumber As String, ByVal nControlType As Integer, ByVal nSeries As Integer) As Boolean
		Try
			Using cn As TWO.Connection.Connection = DirectCast(ConnCls.Clone, TWO.Connection.Connection)
				Using dc As New CompanyDataDataContext
					cn.dbConnect(dc)
					' CType to Short throws OverflowException for a series outside -32768 to
					' 32767.
					Return dc.existsTALROTOTrxLink(nControlNumber.Trim, nControlType, CType(nSeries, Short))
				End Using
			End Using
		Catch ex As Exception
			Throw ex
		End Try

	End Function
	Public Function existsTALROTOTransactionsSequence(ByVal nControlNumber As String, ByVal nControlType As Integer, ByVal nSequenceNumber As Integer) As Boolean
		Try
			Using cn As TWO.Connection.Connection = DirectCast(ConnCls.Clone, TWO.Connection.Connection)
				Using dc As New CompanyDataDataContext
					cn.dbConnect(dc)
					' Unlike existsTALROTOTransactions, this also matches on the detail sequence
					' number.
					Return dc.existsTALROTOVoucherDetails(nControlNumber.Trim, nControlType, nSequenceNumber)
				End Using
			End Using
		Catch ex As Exception
			Throw ex
		End Try

	End Function
	Public Function deleteTALROTOTransactionSequence(ByVal nControlNumber As String, ByVal nControyType As Integer, ByVal nSequenceNumber As Integer) As Boolean
		Try
			Using cn As TWO.Connection.Connection = DirectCast(ConnCls.Clone, TWO.Connection.Connection)
				Using dc As New CompanyDataDataContext
					cn.dbConnect(dc)
					' Deletes only the detail rows with this sequence; the header stays.
					If dc.existsTALROTOVoucherDetails(nControlNumber.Trim, nControyType, nSequenceNumber) Then
						'--- Delete all details.
						dc.TALROTO_Voucher_DTLs.DeleteAllOnSubmit(dc.getTALROTOVoucherDetails(nControlNumber.Trim, nControyType, nSequenceNumber))
						dc.SubmitChanges()
					End If
					dc.Connection.Close()
				End Using
			End Using

			Return True
		Catch ex As Exception
			Throw ex
		End Try
	End Function
	Public Function getTALROTOTransactionJobCount(ByVal nControlNumber As String, ByVal nControlType As Integer) As Integer
		Try
			Using cn As TWO.Connection.Connection = DirectCast(ConnCls.Clone, TWO.Connection.Connection)
				Using dc As New CompanyDataDataContext
					cn.dbConnect(dc)

					If dc.existsTALROTOVoucherDetails(nControlNumber.Trim, nControlType) Then
						' Counts distinct case numbers across the details, e.g. details for jobs
						' A, A and B give 2.
						Return (dc.getTALROTOVoucherDetails(nControlNumber.Trim, nControlType).Select(Function(v) v.Case_Number).Distinct.Count)
					Else
						Return 0
					End If
				End Using
			End Using
		Catch ex As Exception
			Throw ex
		End Try

	End Function
	Public Function getTALROTOTransactionJobNumber(ByVal nControlNumber As String, ByVal nControlType As Integer) As String
		Try
			Using cn As TWO.Connection.Connection = DirectCast(ConnCls.Clone, TWO.Connection.Connection)
				Using dc As New CompanyDataDataContext
					cn.dbConnect(dc)

					If dc.existsTALROTOVoucherDetails(nControlNumber.Trim, nControlType) Then
						' SingleOrDefault throws when the details hold more than one distinct case
						' number, that is, when getTALROTOTransactionJobCount would return more
						' than 1.
						Return (dc.getTALROTOVoucherDetails(nControlNumber.Trim, nControlType).Select(Function(c) c.Case_Number.Trim).Distinct.SingleOrDefault)
					Else
						' This branch returns nothing, so the function ends by returning Nothing.
						dc.Connection.Close()
					End If
				End Using
			End Using
		Catch ex As Exception
			Throw ex
		End Try
	End Function
	Public Function updateRLJCSOPTransactionSequence(ByVal nControlNumber As String, ByVal nControlType As Integer, ByVal nSequenceNumber As Integer, ByVal nQty As Decimal, ByVal nXtendedPrice As Decimal) As Boolean

		Try
			Using cn As TWO.Connection.Connection = DirectCast(ConnCls.Clone, TWO.Connection.Connection)
				Using dc As New CompanyDataDataContext
					cn.dbConnect(dc)
					' The gate checks for a SOP line item, with the control type narrowed to Short
					' and 0 as the last argument, but the rows updated are TALROTO voucher
					' details.
					If dc.existsSOPLineItem(nControlNumber.Trim, CType(nControlType, Short), nSequenceNumber, 0) Then
						' Each detail row with this control number, type and sequence gets the
						' same quantity and extended price.
						For Each v In dc.getTALROTOVoucherDetails(nControlNumber.Trim, nControlType, nSequenceNumber)
							v.QUANTITY = nQty
							v.AMNTOPST = nXtendedPrice
						Next
						dc.SubmitChanges()
					End If
					dc.Connection.Close()
				End Using
			End Using
			' Returns True even when no line item matched and nothing changed.
			Return True
		Catch ex As Exception
			Throw ex
		End Try

	End Function

#End Region

	''' <summary>
	''' Returns a set of attributes necessary to create a history record usually from a job number selected through the 
	''' TALROTO screen.
	''' </summary>
	''' <param name="nLineItemSequence">Line Item Sequence Billing History and Keys Records</param>
	''' <returns></returns>
	Public Function getHistoryAttributes(ByVal nLineItemSequence As Integer) As HistoryAttributes
		Try
			Dim ha As New HistoryAttributes
			Using cn As TWO.Connection.Connection = DirectCast(ConnCls.Clone, TWO.Connection.Connection)
				Using dc As New CompanyDataDataContext
					cn.dbConnect(dc)
					If dc.existsJobHistory(nLineItemSequence) Then
						' The query is deferred, so each SingleOrDefault below runs it again. If a
						' history row has no joined keys row, SingleOrDefault returns Nothing and
						' the member access throws.
						Dim holder = (From h In dc.getJobHistory(nLineItemSequence) Join k In dc.getKeysRecord(nLineItemSequence) On h.LNITMSEQ Equals k.LNITMSEQ Select k, h)
						With ha
							.AuditControlCode = holder.SingleOrDefault.h.AUCTRLCD.Trim
							.BatchNumber = holder.SingleOrDefault.h.BACHNUMB.Trim
							.BatchSource = holder.SingleOrDefault.h.BCHSOURC.Trim
							.CaseNumber = holder.SingleOrDefault.h.Case_Number.Trim
							.TransactionDate = holder.SingleOrDefault.h.Transaction_Date
							.TransactionSource = holder.SingleOrDefault.h.TRXSORCE.Trim

							.DocumentNumber = holder.SingleOrDefault.k.CNTRLNUM.Trim
							.DocumentType = holder.SingleOrDefault.k.CNTRLTYP
						End With
						'--- Manipulate data fields based upon Batch Source.
						'
						Select Case holder.SingleOrDefault.h.BCHSOURC.Trim
							Case "*Sales Entry", "Sales Entry", PMLiteMyTypes.SourceTypes.SOP_TrxInquiry.ToString, "*" & PMLiteMyTypes.SourceTypes.SOP_TrxInquiry.ToString
								ha.ControlID = holder.SingleOrDefault.k.CUSTNMBR.Trim
							' CStr on an enum gives its numeric value, while ToString gives its
							' name, so the last case matches only the number as text.
							Case "PM_Trxent", PMLiteMyTypes.SourceTypes.PM_TrxInquiry.ToString, CStr(PMLiteMyTypes.SourceTypes.PayablesInquiry)
								ha.ControlID = holder.SingleOrDefault.k.VENDORID.Trim
							Case PMLiteMyTypes.SourceTypes.TM_Entry.ToString
								ha.ControlID = holder.SingleOrDefault.k.CUSTNMBR.Trim
							Case CStr(PMLiteMyTypes.SourceTypes.NonLegalBilling)
								ha.ControlID = holder.SingleOrDefault.k.CUSTNMBR.Trim
						End Select
					End If
					dc.Connection.Close()
				End Using
			End Using

			' When no job history exists, the object comes back with every property at its
			' default.
			Return ha
		Catch ex As Exception
			Throw ex
		End Try
	End Function
	''' <summary>
	''' For each keys record with this control number and type, inserts one TALROTO voucher detail
	''' built from the matching billing-history row. nCalledBy chooses the account index, sequence
	''' and amount rules.
	''' </summary>
	Public Sub getInquiryData(ByVal nControlNumber As String, ByVal nControlType As Short, ByVal nCalledBy As PMLiteMyTypes.CalledByTypes)

		Try


			Using cn As TWO.Connection.Connection = DirectCast(ConnCls.Clone, TWO.Connection.Connection)
				Using dc As New CompanyDataDataContext
					cn.dbConnect(dc)

					' The existence check trims the control number and passes the type as a
					' string, but the query below compares the untrimmed number.
					If dc.existsKeysRecord(nControlNumber.Trim, CStr(nControlType)) Then
						Dim rlk = (From k In dc.SOLRONOR_KeysMstrs Where k.CNTRLNUM = nControlNumber And k.CNTRLTYP = nControlType Select k)
						For Each r In rlk
							' Requires exactly one billing-history row per key with the same
							' sequence and trimmed case number; none gives Nothing and the field
							' reads throw, and more than one makes SingleOrDefault throw.
							Dim holder = (From hist In dc.SOLRONOR_BillingHists Where hist.LNITMSEQ = r.LNITMSEQ And hist.Case_Number.Trim = r.Case_Number.Trim Select hist).SingleOrDefault
							Dim v As New TALROTO_Voucher_DTL
							With v
								.Billing_Code = holder.Billing_Code.Trim
								.Billing_Type = holder.Billing_Type
								.CALLEDBY = CType(nCalledBy, Short)
								.Case_Number = holder.Case_Number.Trim
								.CB_ShowVendorToggle = 0
								.CNTRLTYP = nControlType
								.DEPRTMNT = holder.DEPRTMNT.Trim
								.DSCRIPTN = holder.DSCRIPTN.Trim
								.DSTSQNUM = 0
								.GLPOSTDT = holder.GLPOSTDT
								.LNITMSEQ = holder.LNITMSEQ
								.NONINVEN = holder.NONINVEN
								'--- Bits are packed into an integer
								.Original_Line_Sequence = TWO.Shared.Common.BitSet(.Original_Line_Sequence, 3)
								.OverRideGLPostDate = 1
								.PONUMBER = holder.PONUMBER.Trim
								.Project_Component = holder.Project_Component.Trim
								.Task_Code = holder.Task_Code.Trim
								.VCHRNMBR = r.VCHRNMBR.Trim
								.VNDDOCNM = holder.VNDDOCNM.Trim

								Select Case nCalledBy
									Case PMLiteMyTypes.CalledByTypes.PayablesInquiry
										.ACTINDX = holder.Account_Index_Array_4
										' A zero PO line sequence falls back to the PMPurchase
										' sequence type.
										.SEQNUMBR = CInt(IIf(holder.TALROTO_PO_Line_Item_Seq = 0, PMLiteMyTypes.TalrotoSequenceTypes.PMPurchase, holder.TALROTO_PO_Line_Item_Seq))
										.QUANTITY = CDec(IIf(holder.UNTSTOPY = 0, 1, holder.UNTSTOPY))
										' A zero unit count is treated as 1. For example, quantity
										' 3 at unit cost 2.5067 with 2 currency decimals gives
										' 7.52.
										.AMNTOPST = Math.Round(.QUANTITY * holder.UNITCOST, CInt(holder.DECPLCUR))
									Case PMLiteMyTypes.CalledByTypes.SopInquiry
										' Full reversal and any other type than NoReversal use
										' account index 1; NoReversal uses index 2. IIf evaluates
										' both branches before choosing.
										.ACTINDX = CInt(IIf(r.RCRDTYPE = PMLiteMyTypes.ReversalRecordTypes.FullReversal, holder.Account_Index_Array_1, IIf(r.RCRDTYPE = PMLiteMyTypes.ReversalRecordTypes.NoReversal, holder.Account_Index_Array_2, holder.Account_Index_Array_1)))
										.SEQNUMBR = CInt(IIf(holder.TALROTO_PO_Line_Item_Seq = 0, holder.ORD, holder.TALROTO_PO_Line_Item_Seq))
										.QUANTITY = CDec(IIf(holder.UNTSTOPY = 0, 1, holder.UNTSTOPY))
										' Priced from the actual billing rate instead of the unit
										' cost.
										.AMNTOPST = Math.Round(.QUANTITY * holder.Actual_Billing_Rate, CInt(holder.DECPLCUR))
										' Replaces the voucher number and control type set above
										' with those of the keys record.
										.VCHRNMBR = r.CNTRLNUM.Trim
										.CNTRLTYP = r.CNTRLTYP
									Case Else
										' Thrown before the insert, so this row is not added, but
										' rows submitted on earlier passes stay.
										Throw New ApplicationException("Case out of range in getInquiryData.")
								End Select
							End With
							dc.TALROTO_Voucher_DTLs.InsertOnSubmit(v)
							' Submitting inside the loop commits each detail row on its own pass.
							dc.SubmitChanges()
						Next
					End If
				End Using
			End Using
		Catch ex As Exception
			Throw ex
		End Try

	End Sub
	Public Sub New()
		MyBase.New()
	End Sub
	''' <summary>
	''' Plain data holder filled by getHistoryAttributes; ControlID holds either a customer number
	''' or a vendor ID, depending on the batch source.
	''' </summary>
	<Microsoft.VisualBasic.ComClass()> Public Class HistoryAttributes

		Public Property CaseNumber As String
		Public Property TransactionSource As String
		Public Property AuditControlCode As String
		Public Property ControlID As String
		Public Property TransactionDate As Date
		Public Property BatchNumber As String
		Public Property BatchSource As String
		Public Property DocumentType As Short
		Public Property DocumentNumber As String
	End Class
End Class
