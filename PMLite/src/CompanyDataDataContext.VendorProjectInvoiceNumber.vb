' Looks up a vendor's invoice number for one batch and project by joining payables header work
' rows to their detail lines, optionally narrowed to one document number.
Option Strict Off
Option Explicit On

Imports System.Linq

Partial Friend Class CompanyDataDataContext
    Inherits System.Data.Linq.DataContext

    ''' <summary>
    ''' Returns the one distinct invoice number that matches, or Nothing when no row matches;
    ''' SingleOrDefault throws if two different invoice numbers match. The vendor, batch and project
    ''' arguments are trimmed before comparing, so a Nothing value fails there.
    ''' </summary>
    Public Function getVendorProjInvoiceNumber(ByVal nBatchNumber As String, _
                                               ByVal nVendorID As String, _
                                               ByVal nProjectID As String, _
                                               ByVal nDocumentNumber As String _
                                               ) As String
        Try
            ' An empty or Nothing document number drops that filter entirely instead of matching
            ' blank documents.
            If Not String.IsNullOrEmpty(nDocumentNumber) Then
                ' Distinct is needed because each matching detail line repeats its header; an
                ' invoice with three lines for the project yields three equal values, reduced to
                ' one.
                Return (From results In Me.SOLRONOR_Payables_HDR_WORKs
                       Join lines In Me.SOLRONOR_Payables_DTL_WORKs
                           On New With {.Key0 = results.BACHNUMB.Trim, .Key1 = results.INVCNMBR.Trim} Equals New With {.Key0 = lines.BACHNUMB.Trim, .Key1 = lines.INVCNMBR.Trim}
                       Where _
                      results.VENDORID = nVendorID.Trim _
                       And results.BACHNUMB = nBatchNumber.Trim _
                       And lines.Case_Number = nProjectID.Trim _
                       And results.DOCNUMBR = nDocumentNumber
                       Select results.INVCNMBR).Distinct.SingleOrDefault
            Else
                Return (From results In Me.SOLRONOR_Payables_HDR_WORKs
                       Join lines In Me.SOLRONOR_Payables_DTL_WORKs
                           On New With {.Key0 = results.BACHNUMB.Trim, .Key1 = results.INVCNMBR.Trim} Equals New With {.Key0 = lines.BACHNUMB.Trim, .Key1 = lines.INVCNMBR.Trim}
                       Where _
                      results.VENDORID = nVendorID.Trim _
                       And results.BACHNUMB = nBatchNumber.Trim _
                       And lines.Case_Number = nProjectID.Trim
                       Select results.INVCNMBR).Distinct.SingleOrDefault
            End If


        Catch ex As Exception
            Throw ex
        End Try
    End Function
End Class
