Partial Class CompanyDataDataContext
    Inherits System.Data.Linq.DataContext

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
