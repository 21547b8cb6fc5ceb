' Adds lookup queries to the LINQ to SQL context for two tables: job-link rows matched on a
' five-part key, and voucher detail rows matched on voucher number and control type plus optional
' sequence fields. Each exists overload limits its query to one row with Take(1) before counting.
' The get methods return deferred queries that run only when enumerated.
Imports System.Data.Linq

Partial Friend Class CompanyDataDataContext
    Inherits System.Data.Linq.DataContext


#Region "   TALROTO_Trx_Job_Link Tables "

    Public Function getTALROTOTrxLink(ByVal nControlNumber As String, ByVal nControlType As Integer, ByVal nSeries As Short, ByVal nLineSequenceNumber As Decimal, ByVal nSequenceNumber As Decimal) As IEnumerable(Of TALROTO_Trx_Job_Link)
        Try

            ' The trimmed control number is checked here so this test matches the same rows the
            ' query below filters on. When nothing matches, it throws EMPTY_RECORD_SET rather than
            ' returning an empty sequence.
            If Not existsTALROTOTrxLink(nControlNumber.Trim, nControlType, nSeries, nLineSequenceNumber, nSequenceNumber) Then Throw New Exception(EMPTY_RECORD_SET)
            Return From r In TALROTO_Trx_Job_Links Where r.CNTRLNUM = nControlNumber.Trim And r.RCRDTYPE = nControlType And r.SERIES = nSeries And r.LNITMSEQ = nLineSequenceNumber And r.LNSEQNBR = nSequenceNumber Select r
        Catch ex As Exception
            Throw ex
        End Try
    End Function

#End Region

#Region "   TALROTO_Voucher_DTL Table "

    Public Function existsTALROTOVoucherDetails(ByVal nDocumentNumber As String, ByVal nControlType As Integer) As Boolean
        Return (From d In Me.TALROTO_Voucher_DTLs Where d.VCHRNMBR = nDocumentNumber.Trim And d.CNTRLTYP = nControlType Select d.VCHRNMBR).Take(1).Count > 0
    End Function

    Public Function existsTALROTOVoucherDetails(ByVal nDocumentNumber As String, ByVal nControlType As Integer, ByVal nSequenceNumber As Integer) As Boolean
        Return (From d In Me.TALROTO_Voucher_DTLs Where d.VCHRNMBR = nDocumentNumber.Trim And d.CNTRLTYP = nControlType And d.SEQNUMBR = nSequenceNumber Select d.VCHRNMBR).Take(1).Count > 0
    End Function

    Public Function existsTALROTOVoucherDetails(ByVal nDocumentNumber As String, ByVal nControlType As Integer, ByVal nSequenceNumber As Integer, ByVal nDistSeqNumber As Long) As Boolean
        Return (From d In Me.TALROTO_Voucher_DTLs Where d.VCHRNMBR = nDocumentNumber.Trim And d.CNTRLTYP = nControlType And d.SEQNUMBR = nSequenceNumber And d.DSTSQNUM = nDistSeqNumber Select d.VCHRNMBR).Take(1).Count > 0
    End Function

    ''' <summary>
    ''' This overload differs from the three-argument sequence-number overload only by its third
    ''' parameter's type. A Long argument selects this one, and an Integer selects SEQNUMBR.
    ''' </summary>
    Public Function existsTALROTOVoucherDetails(ByVal nDocumentNumber As String, ByVal nControlType As Integer, ByVal nDistSeqNumber As Long) As Boolean
        Return (From d In Me.TALROTO_Voucher_DTLs Where d.VCHRNMBR = nDocumentNumber.Trim And d.CNTRLTYP = nControlType And d.DSTSQNUM = nDistSeqNumber Select d.VCHRNMBR).Take(1).Count > 0
    End Function

    Public Function getTALROTOVoucherDetails(ByVal nDocumentNumber As String, ByVal nControlType As Integer) As IEnumerable(Of TALROTO_Voucher_DTL)
        ' This method has no existence check, so a missing voucher yields an empty sequence. The
        ' context must still be alive when the result is enumerated.
        Return From d In TALROTO_Voucher_DTLs Where d.VCHRNMBR = nDocumentNumber.Trim And d.CNTRLTYP = nControlType Select d
    End Function

#End Region

End Class
