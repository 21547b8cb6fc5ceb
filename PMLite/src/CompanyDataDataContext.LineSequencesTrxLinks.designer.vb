Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


Partial Friend Class CompanyDataDataContext
	Inherits System.Data.Linq.DataContext
	

    Public Function existsLineSequenceInTable(nLineSequence As Integer, nTableName As String) As Boolean
        Select Case nTableName.ToUpper
            Case PMLite.myTypes.TableTypes.KEYS.ToString
                Dim _SOLRONOR_KeysMstr = From k In SOLRONOR_KeysMstrs
                 Where k.LNITMSEQ = nLineSequence
                 Select k.LNITMSEQ
                If _SOLRONOR_KeysMstr.Count > 0 Then Return (True)
            Case PMLite.myTypes.TableTypes.WORK.ToString
                Dim _SOLRONOR_TimeSheet_Work = From w In SOLRONOR_TimeSheet_Works
                     Where w.LNITMSEQ = nLineSequence
                     Select w.LNITMSEQ
                If _SOLRONOR_TimeSheet_Work.Count > 0 Then Return (True)
            Case PMLite.myTypes.TableTypes.OPEN.ToString
                Dim _SOLRONOR_WorkInProcess_OPEN = From w In SOLRONOR_WorkInProcess_OPENs
                     Where w.LNITMSEQ = nLineSequence
                     Select w.LNITMSEQ
                If _SOLRONOR_WorkInProcess_OPEN.Count > 0 Then Return (True)
            Case PMLite.myTypes.TableTypes.HIST.ToString
                Dim _SOLRONOR_BillingHist = From w In SOLRONOR_BillingHists
                     Where w.LNITMSEQ = nLineSequence
                     Select w.LNITMSEQ
                If _SOLRONOR_BillingHist.Count > 0 Then Return (True)
            Case Else
                Return (False)
        End Select
        Return (False)
    End Function

    Public Function getNextTALROTOVoucherDetailsLineSeqNumber(nVoucherNumber As String, nControlType As Integer) As Integer
        If existsTALROTOVoucherDetails(nVoucherNumber.Trim, nControlType) Then
            Return ((From r In TALROTO_Voucher_DTLs Where r.VCHRNMBR = nVoucherNumber.Trim And r.CNTRLTYP = nControlType Select r.LNITMSEQ).Max + SEQUENCE_NUMBER)
        Else
            Return (SEQUENCE_NUMBER)
        End If
    End Function

    Public Function existsTALROTOTrxLink(nControlNumber As String, nControlType As Integer, nSeries As Int16) As Boolean
        Dim _TALROTO_Trx_Job_Link = From r In TALROTO_Trx_Job_Links
                         Where r.CNTRLNUM = nControlNumber.Trim And r.RCRDTYPE = nControlType And r.SERIES = nSeries
                         Select r.CNTRLNUM
        If _TALROTO_Trx_Job_Link.Take(1).Count > 0 Then Return (True)
        Return (False)
    End Function

    Public Function existsTALROTOTrxLink(nControlNumber As String, nControlType As Integer, nSeries As Int16, nLineSequenceNumber As Decimal, nSequenceNumber As Decimal) As Boolean
        Dim _TALROTO_Trx_Job_Link = From r In TALROTO_Trx_Job_Links
                         Where r.CNTRLNUM = nControlNumber.Trim And r.RCRDTYPE = nControlType And r.SERIES = nSeries And r.LNITMSEQ = nLineSequenceNumber And r.LNSEQNBR = nSequenceNumber
                         Select r.CNTRLNUM
        If _TALROTO_Trx_Job_Link.Take(1).Count > 0 Then Return (True)
        Return (False)
    End Function

    Public Function getTALROTOTrxLink(nControlNumber As String, nControlType As Integer, nSeries As Int16) As IEnumerable(Of TALROTO_Trx_Job_Link)
        Try
            If Not existsTALROTOTrxLink(nControlNumber.Trim, nControlType, nSeries) Then Throw New Exception(EMPTY_RECORD_SET)
            Dim _TALROTO_Trx_Job_Link = From r In TALROTO_Trx_Job_Links
                             Where r.CNTRLNUM = nControlNumber.Trim And r.RCRDTYPE = nControlType And r.SERIES = nSeries
                             Select r
            Return (_TALROTO_Trx_Job_Link)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

End Class
