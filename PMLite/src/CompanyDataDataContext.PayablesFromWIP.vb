' Turns open work-in-process rows into payables data. It groups open cases flagged for payables by
' vendor, either per vendor document or per vendor alone. It also issues the next zero-padded
' temporary invoice number in a batch, and totals a work invoice by joining its detail lines back
' to the work-in-process rows that carry the costs. The methods do not call one another; each
' queries the context's tables directly.
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq
Imports System.Linq.Expressions
Imports PMLite.SharedCode


Partial Friend Class CompanyDataDataContext
    Inherits System.Data.Linq.DataContext
    
    ''' <summary>
    ''' Each input tuple is (vendor ID, document number), and the result maps a key to trimmed case
    ''' numbers. Vendors with no qualifying cases get no entry. When duplicates are allowed the
    ''' key's second item is String.Empty, so two tuples with the same vendor ID produce the same
    ''' key and SortedDictionary.Add throws.
    ''' </summary>
    Public Function createDictOfVendorProjectsFromWIP(ByVal nListOfVendors As System.Collections.Generic.List(Of System.Tuple(Of String, String)), ByVal nAllowDuplicateInvoices As Boolean) As SortedDictionary(Of Tuple(Of String, String), List(Of String))
        Try

            ' An empty list raises an error instead of returning an empty dictionary.
            If nListOfVendors.Count = 0 Then Throw New Exception("The vendor list was empty")
            Dim filteredVendorWIPItems = Nothing
            Dim vendorProjectDictionary = New SortedDictionary(Of Tuple(Of String, String), List(Of String))

            'Sort the list of projects from WIP by the Vendor's ID, creating a dictionary with 
            'the vendor ID as the keys and the Cases as the values.
            For Each vendor In nListOfVendors
                Dim projectsForVendor As New List(Of String)()


                'Casting to Integer to avoid conversion errors
                If nAllowDuplicateInvoices = False Then
                    ' Distinct works over case, document and status together, so one case with
                    ' rows in two statuses can be yielded twice.
                    filteredVendorWIPItems = (From o In Me.SOLRONOR_WorkInProcess_OPENs
                                              Where CInt(o.Send_to_Payables) = 1 _
                                                And o.VENDORID = vendor.Item1.Trim _
                                                And o.DOCNUMBR = vendor.Item2.Trim
                                              Select New With {o.Case_Number, o.DOCNUMBR, o.PSTGSTUS}).Distinct
               Else
                    filteredVendorWIPItems = (From o In Me.SOLRONOR_WorkInProcess_OPENs
                                              Where CInt(o.Send_to_Payables) = 1 _
                                                And o.VENDORID = vendor.Item1.Trim
                                              Select New With {o.Case_Number, o.PSTGSTUS}).Distinct
                End If





                For Each row In filteredVendorWIPItems
                    ' A case is kept only when getPayablesPostingStatus returns False for its
                    ' status.
                    If getPayablesPostingStatus(row.PSTGSTUS) = False Then projectsForVendor.Add((row.Case_Number).Trim)
                Next

                If projectsForVendor.Count = 0 Then
                    'No valid projects for this vendor
                    Continue For
                Else
                    If nAllowDuplicateInvoices = False Then
                        'Not allowing same vendor having multiple invoices on a check
                        vendorProjectDictionary.Add(Tuple.Create(vendor.Item1.Trim, vendor.Item2.Trim), projectsForVendor)
                    Else
                        'Allowing same vendor having multiple invoices on a check
                        vendorProjectDictionary.Add(Tuple.Create(vendor.Item1.Trim, String.Empty), projectsForVendor)
                    End If

                End If
            Next

            Return vendorProjectDictionary

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Max compares the invoice numbers as strings, which matches numeric order only because every
    ''' number is padded to ten digits. For example, a highest value of "0000000041" gives 41 + 1 =
    ''' 42 and returns "0000000042".
    ''' </summary>
    Public Function getNextPayableTempNumber(ByVal nBatchNumber As String) As String
        Try
            Dim highestInvoice As String = (From i In Me.SOLRONOR_Payables_HDR_WORKs _
                                        Where i.BACHNUMB = nBatchNumber.Trim _
                                        Select i.INVCNMBR).Max

            ' A batch with no header rows starts at "0000000001".
            If highestInvoice Is Nothing Then
                Return ("1").PadLeft(10, CChar("0"))
            Else
                ' A highest invoice number that is not numeric makes CDec throw.
                Return CStr(CDec(highestInvoice) + 1).PadLeft(10, CChar("0"))
            End If


        Catch ex As Exception
            Throw ex
        End Try

    End Function


    ''' <summary>
    ''' Rows are matched on case number and line sequence. The total adds unit cost times units to
    ''' pay, so lines of 10.00×3 and 5.50×2 give 41.00.
    ''' </summary>
    Public Function getInvoiceTotal(ByVal nBatchNumber As String, ByVal nInvoiceNumber As String) As Decimal
        Try

            ' The cast to Decimal? lets a sum over no rows come back as Nothing, which
            ' GetValueOrDefault turns into 0.
            Dim invoiceTotal As Decimal = (From l In Me.SOLRONOR_Payables_DTL_WORKs Join o In Me.SOLRONOR_WorkInProcess_OPENs On _
                                           New With {Key .Key0 = l.Case_Number, .Key1 = l.LNITMSEQ} Equals New With {Key .Key0 = o.Case_Number, .Key1 = o.LNITMSEQ} _
                                           Where l.BACHNUMB = nBatchNumber.Trim And l.INVCNMBR = nInvoiceNumber.Trim _
                                           Select CType(o.UNITCOST * o.UNTSTOPY, Decimal?)).Sum.GetValueOrDefault()


            Return invoiceTotal
        Catch ex As Exception
            Throw ex
        End Try
    End Function

End Class
