' Reads billing history and invoice header rows, and deletes voucher detail rows, through the LINQ
' to SQL context. Each getter first calls a matching exists check and throws an
' ApplicationException carrying EMPTY_RECORD_SET when no row matches. The queries it returns are
' deferred and run on the database each time they are enumerated. Each delete overload checks for
' voucher details by document number and control type, queues the matching rows, and submits them
' inside a transaction scope that is completed only after SubmitChanges returns.
Option Strict Off

Imports Microsoft.VisualBasic
Imports System.Data.Linq

Partial Friend Class CompanyDataDataContext
    Inherits System.Data.Linq.DataContext

#Region "Sub-Context"

#Region "DB Procedures"
    ''' <summary>
    ''' The case number is trimmed in both the exists check and the filter, so " C100 " and "C100"
    ''' select the same rows; a Nothing case number throws a NullReferenceException on Trim.
    ''' </summary>
    Public Function getJobHistory(ByVal nCaseNumber As String, ByVal nLineItemSeq As Integer) As IEnumerable(Of SOLRONOR_BillingHist)
        Try
            If Not Me.existsJobHistory(nCaseNumber.Trim, nLineItemSeq) Then
                Throw New ApplicationException(EMPTY_RECORD_SET)
            End If

            Dim qry = From h In Me.SOLRONOR_BillingHists _
                                            Select h _
                                            Where h.Case_Number = nCaseNumber.Trim _
                                            And h.LNITMSEQ = nLineItemSeq

            ' The query has not yet run here; rows are fetched on enumeration, so rows deleted
            ' after the exists check give an empty result, not the exception.
            Return qry

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Matches on line item sequence alone, across every case number.
    ''' </summary>
    Public Function getJobHistory(ByVal nLineItemSeq As Integer) As IEnumerable(Of SOLRONOR_BillingHist)
        Try
            If Not Me.existsJobHistory(nLineItemSeq) Then
                Throw New ApplicationException(EMPTY_RECORD_SET)
            End If

            Dim qry = From h In Me.SOLRONOR_BillingHists _
                                            Select h _
                                            Where h.LNITMSEQ = nLineItemSeq

            Return qry

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Sub deleteTALROTODistributions(ByVal nDocumentNumber As String, ByVal nContrlType As Integer)
        If Me.existsTALROTOVoucherDetails(nDocumentNumber, nContrlType) Then
            ' DeleteOnSubmit only queues each deletion, and SubmitChanges sends them all at once.
            ' If SubmitChanges throws, its own transaction rolls every deletion back.
            ' Suppress: Mono cannot finish a transaction that LINQ to SQL enlists in.
            Using ts As New System.Transactions.TransactionScope(System.Transactions.TransactionScopeOption.Suppress)
                For Each dtl In From ele In Me.TALROTO_Voucher_DTLs Where ele.VCHRNMBR = nDocumentNumber.Trim _
                                And ele.CNTRLTYP = nContrlType
                    Me.TALROTO_Voucher_DTLs.DeleteOnSubmit(dtl)
                Next
                Me.SubmitChanges()
                ts.Complete()
            End Using
        End If
    End Sub
    ''' <summary>
    ''' The exists check looks only at document and control type, so when no row has the given
    ''' sequence number nothing is queued and SubmitChanges sends no deletions.
    ''' </summary>
    Public Sub deleteTALROTODistributions(ByVal nDocumentNumber As String, ByVal nContrlType As Integer, ByVal nSequenceNumber As Integer)
        If Me.existsTALROTOVoucherDetails(nDocumentNumber, nContrlType) Then
            ' A default scope joins any ambient transaction or starts one; if an exception skips
            ' Complete, disposing the scope rolls the deletions back.
            Using ts As New System.Transactions.TransactionScope
                For Each dtl In From ele In Me.TALROTO_Voucher_DTLs Where ele.VCHRNMBR = nDocumentNumber.Trim _
                                And ele.CNTRLTYP = nContrlType _
                                And ele.SEQNUMBR = nSequenceNumber
                    Me.TALROTO_Voucher_DTLs.DeleteOnSubmit(dtl)
                Next
                Me.SubmitChanges()
                ts.Complete()
            End Using
        End If
    End Sub
    ''' <summary>
    ''' A Long argument such as 16384L binds to this overload, and an Integer argument binds to the
    ''' one above.
    ''' </summary>
    Public Sub deleteTALROTODistributions(ByVal nDocumentNumber As String, ByVal nContrlType As Integer, ByVal nDistSequenceNumber As Long)
        If Me.existsTALROTOVoucherDetails(nDocumentNumber, nContrlType) Then
            Using ts As New System.Transactions.TransactionScope
                For Each dtl In From ele In Me.TALROTO_Voucher_DTLs Where ele.VCHRNMBR = nDocumentNumber.Trim _
                                And ele.CNTRLTYP = nContrlType _
                                And ele.SEQNUMBR = nDistSequenceNumber
                    Me.TALROTO_Voucher_DTLs.DeleteOnSubmit(dtl)
                Next
                Me.SubmitChanges()
                ts.Complete()
            End Using
        End If
    End Sub
    Public Function existsSOLRONORInvoiceHeaders(ByVal nBatchNumber As String) As Boolean
        Try
            Dim qry = From h In Me.SOLRONOR_Invoice_HDR_WORKs _
                                            Where h.BACHNUMB = nBatchNumber.Trim _
                                            Select h.BACHNUMB
            ' Take(1) limits the query to at most one row, so the count tests existence without
            ' reading every matching header.
            If qry.Take(1).Count > 0 Then
                Return True
            End If
            Return False
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function getSOLRONORInvoiceHeaders(ByVal nBatchNumber As String) As IEnumerable(Of SOLRONOR_Invoice_HDR_WORK)
        Try
            If Not Me.existsSOLRONORInvoiceHeaders(nBatchNumber.Trim) Then
                Throw New ApplicationException(EMPTY_RECORD_SET)
            End If

            Dim qry = From h In Me.SOLRONOR_Invoice_HDR_WORKs _
                                            Select h _
                                            Where h.BACHNUMB = nBatchNumber.Trim

            Return qry

        Catch ex As Exception
            Throw ex
        End Try
    End Function

#End Region

#End Region

End Class
