Option Strict On
Option Explicit On

''' <summary>
''' The key record (SOLRONOR00500) writes of PmliteHelper. Both work on CompanyDataContext, which the
''' caller sets: KeysHelper gives a connected context of its own, processPayables the context of
''' its posting transaction.
''' </summary>
Partial Public Class PmliteHelper

	''' <summary>
	''' A key record ties a line's billing history to its GP document (getHistoryAttributes joins
	''' the two on the line sequence), so it may be removed only while its line has no history.
	''' </summary>
	Public Function isKeyRecordOkToRemove() As Boolean
		Try
			Return Not CompanyDataContext.existsJobHistory(CInt(LineItemSequence))
		Catch ex As Exception
			Throw ex
		End Try
	End Function

	''' <summary>
	''' Writes this record's values to the key row of its line sequence, adding the row when there
	''' is none, and submits the change.
	''' </summary>
	Public Function updateKeysRecord() As Boolean
		Try
			Dim row As SOLRONOR_KeysMstrs = (From k In CompanyDataContext.SOLRONOR_KeysMstrs Where k.LNITMSEQ = CInt(LineItemSequence) Select k).SingleOrDefault
			If row Is Nothing Then
				row = New SOLRONOR_KeysMstrs
				SharedCode.loadLinqTblDefaults(row)
				row.LNITMSEQ = CInt(LineItemSequence)
				CompanyDataContext.SOLRONOR_KeysMstrs.InsertOnSubmit(row)
			End If
			With row
				.CNTRLNUM = ControlNumber.Trim
				.CNTRLTYP = ControlType
				.BACHNUMB = BatchNumber
				.BCHSOURC = BatchSource
				.Billing_Type = CShort(BillingType)
				.CUSTNMBR = CustomerNumber
				.DOCNUMBR = DocumentNumber
				.EMPLOYID = EmployeeID
				.JRNENTRY = JournalID
				.Orinination_From_WELVOVEX = CByte(IIf(OriginationFromWELVOVEX, 1, 0))
				.PMNTNMBR = PaymentNumber
				.Case_Number = ProjectNumber
				.RCRDSTTS = CShort(RecordStatus)
				.VENDORID = VendorID
				.VCHRNMBR = VoucherNumber
				.WIP_Status = CShort(WipStatus)
			End With
			CompanyDataContext.SubmitChanges()
			Return True
		Catch ex As Exception
			Throw ex
		End Try
	End Function

End Class
