' Adds query helpers to a LINQ to SQL data context for voucher detail rows and billing history
' rows. The get overloads return deferred queries over TALROTO_Voucher_DTLs, each matching a
' trimmed voucher number and a control type plus a different set of key columns. The exists
' functions fetch at most one matching row and report whether one came back.
Option Strict Off
Option Explicit On

Imports System.Data.Linq

Partial Friend Class CompanyDataDataContext
	Inherits System.Data.Linq.DataContext

    ''' <summary>
    ''' The query runs only when the caller enumerates it. Only the document number is trimmed; the
    ''' other keys must match exactly.
    ''' </summary>
    Public Function getTALROTOVoucherDetails(ByVal nDocumentNumber As String, ByVal nControlType As Integer, ByVal nSequenceNumber As Integer) As System.Collections.Generic.IEnumerable(Of TALROTO_Voucher_DTL)
        Return Me.TALROTO_Voucher_DTLs.Where(Function(d) d.VCHRNMBR = nDocumentNumber.Trim And d.CNTRLTYP = nControlType And d.SEQNUMBR = nSequenceNumber).Select(Function(d) d)
    End Function


    ''' <summary>
    ''' With the same first three types, passing a Long fourth argument picks this overload
    ''' (distribution sequence), while an Integer picks the line-sequence overload below.
    ''' </summary>
    Public Function getTALROTOVoucherDetails(ByVal nDocumentNumber As String, ByVal nControlType As Integer, ByVal nSequenceNumber As Integer, ByVal nDistSeqNumber As Long) As System.Collections.Generic.IEnumerable(Of TALROTO_Voucher_DTL)
        Return Me.TALROTO_Voucher_DTLs.Where(Function(d) d.VCHRNMBR = nDocumentNumber.Trim And d.CNTRLTYP = nControlType And d.SEQNUMBR = nSequenceNumber And d.DSTSQNUM = nDistSeqNumber).Select(Function(d) d)
    End Function


    ''' <summary>
    ''' An Integer third argument resolves to the sequence-number overload above, so the
    ''' distribution sequence must be passed as a Long to reach this one.
    ''' </summary>
    Public Function getTALROTOVoucherDetails(ByVal nDocumentNumber As String, ByVal nControlType As Integer, ByVal nDistSeqNumber As Long) As System.Collections.Generic.IEnumerable(Of TALROTO_Voucher_DTL)
        Return Me.TALROTO_Voucher_DTLs.Where(Function(d) d.VCHRNMBR = nDocumentNumber.Trim And d.CNTRLTYP = nControlType And d.DSTSQNUM = nDistSeqNumber).Select(Function(d) d)
    End Function


    Public Function existsTALROTOVoucherDetails(ByVal nDocumentNumber As String, ByVal nControlType As Integer, ByVal nSequenceNumber As Integer, ByVal nLineSequence As Integer) As Boolean
        ' Take(1) limits the database read to one row, so Count is only ever 0 or 1.
        If Me.TALROTO_Voucher_DTLs.Where(Function(d) d.VCHRNMBR = nDocumentNumber.Trim And d.CNTRLTYP = nControlType And d.SEQNUMBR = nSequenceNumber And d.LNITMSEQ = nLineSequence).Select(Function(d) d.VCHRNMBR).Take(1).Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function


    Public Function getTALROTOVoucherDetails(ByVal nDocumentNumber As String, ByVal nControlType As Integer, ByVal nSequenceNumber As Integer, ByVal nLineSequence As Integer) As System.Collections.Generic.IEnumerable(Of TALROTO_Voucher_DTL)
        Return Me.TALROTO_Voucher_DTLs.Where(Function(d) d.VCHRNMBR = nDocumentNumber.Trim And d.CNTRLTYP = nControlType And d.SEQNUMBR = nSequenceNumber And d.LNITMSEQ = nLineSequence).Select(Function(d) d)
    End Function


    Public Function existsJobHistory(ByVal nCaseNumber As String, ByVal nLineItemSeq As Integer) As Boolean
        If Me.SOLRONOR_BillingHists.Where(Function(h) h.Case_Number = nCaseNumber.Trim And h.LNITMSEQ = nLineItemSeq).Select(Function(h) h.Case_Number).Take(1).Count > 0 Then Return True
        Return False
    End Function


    ''' <summary>
    ''' Matches on the line sequence alone, so a row under any case number counts.
    ''' </summary>
    Public Function existsJobHistory(ByVal nLineItemSeq As Integer) As Boolean
        Try
            If Me.SOLRONOR_BillingHists.Where(Function(r) r.LNITMSEQ = nLineItemSeq).Select(Function(r) r.LNITMSEQ).Take(1).Count > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function

End Class
