Partial Class CompanyDataDataContext
    Inherits System.Data.Linq.DataContext

    Public Function getAdewIVTrxsBatchHdr(nBatchNumber As [String], nNonIV As Integer) As IEnumerable(Of WELVOVEX_Adv_Data_IV_WORK)

        If (nNonIV = 1) Then
            Dim advIVHdrBatches = (From results In WELVOVEX_Adv_Data_IV_WORKs
                                    Where results.BACHNUMB = nBatchNumber
                                    Group By results.BACHNUMB, results.Transaction_Date Into Group)
            Return advIVHdrBatches
        End If

        Dim advIVHdrBatches_2 = (From results In WELVOVEX_Adv_Data_IV_WORKs Join items In ItemMstrs On results.Billing_Code Equals items.ITEMNMBR
                                                    Where results.BACHNUMB = nBatchNumber And items.ITEMTYPE = 1
                                                    Group By results.BACHNUMB, results.Transaction_Date Into Group)

        Return advIVHdrBatches_2

    End Function

    Public Function existsAdewIVTrxs(nBatchNumber As String, nLineItemSeq As String) As [Boolean]
        Try

            Dim result = (From r In WELVOVEX_Adv_Data_IV_WORKs Where r.BACHNUMB = nBatchNumber.Trim And r.LNITMSEQ = nLineItemSeq Select r.BACHNUMB)
            If result.Count() > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function existsAccountIndex(nAccountIndex As Integer) As [Boolean]
        Try
            Dim result = (From g In GL00105s
                         Where g.ACTINDX = nAccountIndex
                        Select g.ACTNUMST
                        Take 1)
            If result.Count() > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function getAccountNumber(nAccountIndex As Integer) As [String]
        Dim rAccountNumber As String
        Try
            If Not existsAccountIndex(nAccountIndex) Then
                Throw New ApplicationException("This would result in an empty record set")
            End If

            rAccountNumber = (From g In GL00105s
                              Where g.ACTINDX = nAccountIndex
                              Select g.ACTNUMST.Trim).SingleOrDefault()

        Catch ex As Exception
            Throw ex
        End Try

        Return rAccountNumber
    End Function


End Class
