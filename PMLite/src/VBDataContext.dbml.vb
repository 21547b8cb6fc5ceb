Option Strict Off
Option Explicit On

Partial Friend Class CompanyDataDataContext
	Inherits System.Data.Linq.DataContext
	
	REM BEGIN ACCPAC Methods

    ''' <summary>
    ''' PopulateVendorsDDL
    ''' </summary>
    Public Function createListOfVendorsFromWIP(ByVal nAllowDuplicateInvoices As Boolean) As List(Of Tuple(Of String, String))
        Try
            Dim mMyList As New List(Of Tuple(Of String, String))

            ' When duplicate invoices are disallowed, each vendor is paired with its document
            ' number, so unposted flagged rows for V1 with documents D1 and D2 yield (V1, D1) and
            ' (V1, D2).
            If Not nAllowDuplicateInvoices Then
                Dim myVendors = From results In SOLRONOR_WorkInProcess_OPENs
                                Where results.Send_to_Payables = 1
                                Select results.VENDORID, results.PSTGSTUS, results.DOCNUMBR

                ' Distinct compares untrimmed values, so the Contains check on trimmed tuples is
                ' what merges rows differing only by padding; a row is kept only when
                ' getPayablesPostingStatus returns False.
                For Each vendor In myVendors.Distinct
                    If Not SharedCode.SharedObjects.getPayablesPostingStatus(vendor.PSTGSTUS) AndAlso Not mMyList.Contains(Tuple.Create(vendor.VENDORID.Trim(), vendor.DOCNUMBR.Trim())) Then
                        mMyList.Add(Tuple.Create(vendor.VENDORID.Trim(), vendor.DOCNUMBR.Trim()))
                    End If
                Next

            Else
                ' When duplicates are allowed only the vendor counts, so the same V1 rows yield a
                ' single (V1, String.Empty) entry.
                Dim myVendors = From results In SOLRONOR_WorkInProcess_OPENs
                                Where results.Send_to_Payables = 1
                                Select results.VENDORID, results.PSTGSTUS

                For Each vendor In myVendors.Distinct
                    If Not SharedCode.SharedObjects.getPayablesPostingStatus(vendor.PSTGSTUS) AndAlso Not mMyList.Contains(Tuple.Create(vendor.VENDORID.Trim(), String.Empty)) Then
                        mMyList.Add(Tuple.Create(vendor.VENDORID.Trim(), String.Empty))
                    End If
                Next
            End If

            ' The list is empty when no flagged row passes the status check.
            Return mMyList


        Catch ex As Exception
            Throw ex
        End Try

    End Function


    REM END ACCPAC Methods
	
End Class
