Option Strict Off
Option Explicit On

Imports System
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Collections.Generic
Imports System.Linq
Imports System.Linq.Expressions

Partial Class CompanyDataDataContext
    Inherits System.Data.Linq.DataContext

    Public Function getPayablesDtlWork(ByVal nBatchNumber As String, ByVal nInvoiceNumber As String) As IEnumerable(Of SOLRONOR_Payables_DTL_WORK)
        Dim results = From r In SOLRONOR_Payables_DTL_WORKs _
                Where r.BACHNUMB = nBatchNumber.Trim _
                And r.INVCNMBR = nInvoiceNumber.Trim _
                Select r
        Return results
    End Function

    Public Function existsCaseLineSeq(ByVal nProjectNumber As String, ByVal nSeqNumber As Long) As Boolean
        Try
            Dim n As Integer
            Dim results = From c In SOLRONOR_Payables_DTL_WORKs _
                    Where c.Case_Number = nProjectNumber.Trim _
                    And c.LNITMSEQ = nSeqNumber
            n = results.Take(1).Count
            If n > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function getCaseLineSeqInvNumber(ByVal nProjectNumber As String, ByVal nSeqNumber As Long) As String
        Try
            Dim nInvoiceNumber As String
            Dim results = From l In SOLRONOR_Payables_DTL_WORKs _
                    Where l.Case_Number = nProjectNumber.Trim _
                    And l.LNITMSEQ = nSeqNumber _
                    Select l.INVCNMBR
            nInvoiceNumber = results.SingleOrDefault
            Return nInvoiceNumber
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function existsVendorInvoice(ByVal nBatchNumber As String, ByVal nVendorID As String, ByVal nDocNumber As String) As Boolean
        Try
            Dim n As Long
            If String.IsNullOrEmpty(nDocNumber) Then
                Dim results = From result In SOLRONOR_Payables_HDR_WORKs _
                        Where ((result.VENDORID = nVendorID.Trim) _
                        And (result.BACHNUMB = nBatchNumber.Trim))
                n = results.Take(1).Count
            Else
                Dim results = From result In SOLRONOR_Payables_HDR_WORKs _
                        Where ((result.VENDORID = nVendorID.Trim) _
                        And (result.BACHNUMB = nBatchNumber.Trim) _
                        And (result.DOCNUMBR = nDocNumber.Trim))
                n = results.Take(1).Count
            End If
            If n > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function getVendorInvoiceNumber(ByVal nBatchNumber As String, ByVal nVendorID As String, ByVal nDocNumber As String) As String
        Try
            Dim nInvoiceNumber As String
            If String.IsNullOrEmpty(nDocNumber) Then
                Dim results = From l In SOLRONOR_Payables_HDR_WORKs _
                        Where l.BACHNUMB = nBatchNumber.Trim _
                        And l.VENDORID = nVendorID.Trim _
                        Select l.INVCNMBR
                nInvoiceNumber = results.FirstOrDefault
            Else
                Dim results = From l In SOLRONOR_Payables_HDR_WORKs _
                        Where l.BACHNUMB = nBatchNumber.Trim _
                        And l.VENDORID = nVendorID.Trim _
                        And l.DOCNUMBR = nDocNumber.Trim _
                        Select l.INVCNMBR
                nInvoiceNumber = results.SingleOrDefault
            End If
            Return nInvoiceNumber
        Catch ex As Exception
            Throw ex
        End Try
    End Function

End Class
