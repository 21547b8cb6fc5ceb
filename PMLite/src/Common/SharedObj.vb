Namespace Common
Public Class SharedObj



#Region " Load data from SOLRONOR_BillingHist_OPEN to SOLRONOR_BillingHist for Billed records (on Completion) and clear SOLRONOR_BillingHist_OPEN"

    ''' <summary>
    '''Function assigns notes indx to cloned record in Billing Hist table.
    ''' </summary>
    ''' <remarks></remarks>
    Friend Shared Function assignNoteIndexToPostedTALROTORecords(nListOfPostedRecords As System.Collections.Generic.List(Of Integer), nDB As CompanyDataDataContext) As Boolean

        ' Each matching row is saved by its own SubmitChanges, so an exception partway through
        ' leaves the rows before it already numbered and committed.
        Try
            Dim db As CompanyDataDataContext = nDB
            Dim lngIndex As Integer
            Dim vCase_Number As String
            ' Ids with no keys record, or with no job history for their case number, are skipped
            ' without error. An id listed twice draws two note indexes, and the later one
            ' overwrites the first.
            For Each lngIndex In nListOfPostedRecords
                If db.existsKeysRecord(lngIndex) Then

                    ' The existence check above means a keys row is present, but SingleOrDefault
                    ' still throws if more than one row comes back. That ends the whole loop.
                    vCase_Number = (From p In db.getKeysRecord(lngIndex) Select p.Case_Number.Trim).SingleOrDefault

                    If db.existsJobHistory(vCase_Number.Trim, lngIndex) Then
                        Dim vRec As SOLRONOR_BillingHist = (From p In db.getJobHistory(vCase_Number, lngIndex)).SingleOrDefault
                        ' Every record draws a fresh index from getNextNoteIndex, even if it
                        ' already held one.
                        vRec.NOTEINDX = db.getNextNoteIndex
                        db.SubmitChanges()
                    End If
                End If
            Next
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Notes index assigned to Unposted TALROTO Data. Tables Involved Table: TOP_PMliteTALROTOVoucherDtls_Open
    ''' </summary>
    ''' <param name="nListOfUnPostedRecords"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Shared Function assignNoteIndexToUnPostedTALROTORecords(nListOfUnPostedRecords As System.Collections.Generic.List(Of TALROTO_Voucher_DTL), nDB As CompanyDataDataContext) As Boolean

        Try
            Dim db As CompanyDataDataContext = nDB
            For Each line In nListOfUnPostedRecords
                ' The voucher line is matched on four parts: trimmed voucher number, control type,
                ' sequence number and line item sequence. The row is reloaded from the context, so
                ' the passed-in line object itself is not changed.
                If db.existsTALROTOVoucherDetails(line.VCHRNMBR.Trim, line.CNTRLTYP, line.SEQNUMBR, line.LNITMSEQ) Then
                    Dim vRec As TALROTO_Voucher_DTL = (From p In db.getTALROTOVoucherDetails(line.VCHRNMBR.Trim, line.CNTRLTYP, line.SEQNUMBR, line.LNITMSEQ)).SingleOrDefault
                    vRec.NOTEINDX = db.getNextNoteIndex
                    db.SubmitChanges()
                End If
            Next
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function


#End Region

#Region "JobCostLink Class"


    'Class to Hold the Parameters Required
    'To Create JC Transaction Link

    Friend Class TALROTOLinkClass
        Public Property PreBilled As Boolean
        Public Property Retainer As Boolean
        Public Property WELVOVEXTransaction As Boolean
        Public Property ComponentCode As String
        Public Property TaskCode As String
        Public Property Amount As Decimal
        Public Property LineSequence As Integer
        Public Property ProjectLineSeq As Integer
        Public Property ControlType As Short
        Public Property ControlNumber As String
        Public Property ProjectNumber As String
        Public Property Series As Short

        ''' <summary>
        ''' Only project and control number are checked here. ComponentCode and TaskCode must also
        ''' be set before createTALROTOLink, which calls Trim on them.
        ''' </summary>
        Public Sub New(nSeries As Short, nProjectID As String, nControlID As String, nControlType As Short)
            If String.IsNullOrEmpty(nProjectID) Then
                Throw New ArgumentException("Project ID cannot be null or empty", "nProjectID")
            End If
            If String.IsNullOrEmpty(nControlID) Then
                Throw New ArgumentException("Control Number cannot be null or empty", "nControlID")
            End If
            Me.Series = nSeries
            Me.ProjectNumber = nProjectID.Trim
            Me.ControlNumber = nControlID.Trim
            Me.ControlType = nControlType
        End Sub

    End Class
    Friend Shared Function createTALROTOLink(nTALROTOLinkClass As TALROTOLinkClass, nDB As CompanyDataDataContext) As Boolean

        Try
            Dim db As CompanyDataDataContext = nDB
            'Save the Temp Links in the Temp Link file
            If Not db.existsTALROTOTrxLink(nTALROTOLinkClass.ControlNumber.Trim, nTALROTOLinkClass.ControlType, nTALROTOLinkClass.Series, nTALROTOLinkClass.LineSequence, nTALROTOLinkClass.ProjectLineSeq) Then
                ' Links are keyed on control number, control type, series, line sequence and
                ' project line sequence. If one already exists, nothing is written, its amount and
                ' flags stay as they were, and True is still returned.
                Dim WELVOVEXLink As New TALROTO_Trx_Job_Link
                With WELVOVEXLink
                    .Case_Number = nTALROTOLinkClass.ProjectNumber.Trim
                    ' The flag columns are bytes: True is stored as 1 and False as 0.
                    .CB_WELVOVEX_Transaction = Convert.ToByte(nTALROTOLinkClass.WELVOVEXTransaction)
                    .CB_PreBilled_Trx = Convert.ToByte(nTALROTOLinkClass.PreBilled)
                    .CB_Retainer = Convert.ToByte(nTALROTOLinkClass.Retainer)
                    .CNTRLNUM = nTALROTOLinkClass.ControlNumber.Trim
                    .DOLRAMNT = nTALROTOLinkClass.Amount
                    .LNITMSEQ = nTALROTOLinkClass.LineSequence
                    .LNSEQNBR = nTALROTOLinkClass.ProjectLineSeq
                    .Project_Component = nTALROTOLinkClass.ComponentCode.Trim
                    .RCRDTYPE = nTALROTOLinkClass.ControlType
                    .SERIES = nTALROTOLinkClass.Series
                    .Task_Code = nTALROTOLinkClass.TaskCode.Trim
                End With
                db.TALROTO_Trx_Job_Links.InsertOnSubmit(WELVOVEXLink)
                db.SubmitChanges()
            End If
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region


    ''' <summary>
    ''' This changes the status fields of the WIP row in place but does not call SubmitChanges. The
    ''' caller must save it.
    ''' </summary>
    Friend Sub populateInvoiceKeyRecord(nBatchNumber As String, nKeysRecord As PMLite.PmliteHelper, nWipRecord As SOLRONOR_WorkInProcess_OPEN, nControlNumber As String, nControlType As Short)


        'Set Bit at Zero to turn off and Clear the import from WELVOVEX bit for this record, was set when WIP was created from WELVOVEX

        TWO.Shared.Common.BitClear(nWipRecord.PSTGSTUS, 5)
        'Set Account Index Array account clear bit for WELVOVEX import to turn off the WELVOVEX indicator
        TWO.Shared.Common.BitClear(nWipRecord.Account_Index_Array_14, 5)

        'Set bit at zero to turn on the WELVOVEX from PM batches entry program.
        TWO.Shared.Common.BitSet(nWipRecord.PSTGSTUS, 1)
        'Set Account Index Array account set bit for originated from import from PMLite bit for XX
        TWO.Shared.Common.BitSet(nWipRecord.Account_Index_Array_14, 1)

        'Populate PMLite Keys Record when originating is from WELVOVEX
        With nKeysRecord
            ' The one control number fills ControlNumber, VoucherNumber and DocumentNumber alike.
            .ControlNumber = nControlNumber.Trim
            .ControlType = nControlType
            .BatchNumber = nWipRecord.BACHNUMB.Trim
            .BatchSource = CStr(CType(PMLite.Helper.BatchSourceTypes.BatchSourceSOP, TWO.StringEnumeration.StringEnumeration(Of PMLite.Helper.BatchSourceTypes)))
            .ProjectNumber = nWipRecord.Case_Number.Trim
            .VendorID = nWipRecord.VENDORID
            .CustomerNumber = nWipRecord.CUSTNMBR.Trim
            .VoucherNumber = nControlNumber.Trim
            .BillingType = nWipRecord.Billing_Type
            .LineItemSequence = nWipRecord.LNITMSEQ
            .OriginationFromWELVOVEX = True
            .DocumentNumber = nControlNumber.Trim

            'Set Bit at Zero in the Keys Record Status to indicate this is in Activity form
            TWO.Shared.Common.BitSet(.RecordStatus, 1)
            .WipStatus = nWipRecord.WIP_Status
        End With
    End Sub
End Class
End Namespace
