Partial Class CompanyDataDataContext
    Inherits System.Data.Linq.DataContext

    Public Function existsVendorProjectInvoice(ByVal nBatchNumber As String, ByVal nVendorID As String, ByVal nProjectID As String, ByVal nDocumentNumber As String) As Boolean
        Dim isExists As Boolean = False
        Dim resultsCount As Long = 0
        Try
            If Not String.IsNullOrEmpty(nDocumentNumber) Then
                resultsCount = (From batchHeader In Me.SOLRONOR_Payables_HDR_WORKs
                               Join batchidDetail In Me.SOLRONOR_Payables_DTL_WORKs On batchHeader.BACHNUMB.Trim Equals batchidDetail.BACHNUMB.Trim And batchHeader.INVCNMBR.Trim Equals batchidDetail.INVCNMBR.Trim
                               Where batchHeader.VENDORID = nVendorID.Trim And batchHeader.BACHNUMB = nBatchNumber.Trim And batchidDetail.Case_Number = nProjectID.Trim And batchHeader.DOCNUMBR = nDocumentNumber.Trim
                               Select batchHeader.INVCNMBR).Take(1).Count
            Else
                resultsCount = (From batchHeader In Me.SOLRONOR_Payables_HDR_WORKs
                               Join batchidDetail In Me.SOLRONOR_Payables_DTL_WORKs On batchHeader.BACHNUMB.Trim Equals batchidDetail.BACHNUMB.Trim And batchHeader.INVCNMBR.Trim Equals batchidDetail.INVCNMBR.Trim
                               Where batchHeader.VENDORID = nVendorID.Trim And batchHeader.BACHNUMB = nBatchNumber.Trim And batchidDetail.Case_Number = nProjectID.Trim
                               Select batchHeader.INVCNMBR).Take(1).Count
            End If

            If resultsCount > 0 Then
                isExists = True
            Else
                isExists = False
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return isExists
    End Function

End Class
