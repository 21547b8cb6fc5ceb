' Collects the distinct transaction dates of one batch's work rows, keyed by date with the batch
' number as value, and can limit them to rows billed to type-1 items.
Partial Class CompanyDataDataContext
    Inherits System.Data.Linq.DataContext

    Public Function getAdewIVTrxsBatchHdr(ByVal nBatchNumber As String, ByVal nNonIV As Short) As Dictionary(Of Date, String)
        Try
            Dim retDct As Dictionary(Of Date, String)
            ' Convert.ToByte(True) is 1, so only nNonIV = 1 counts every row; any other value
            ' takes the joined branch.
            If nNonIV = Convert.ToByte(True) Then
                retDct = (From results In WELVOVEX_Adv_Data_IV_WORKs _
                            Where results.BACHNUMB = nBatchNumber _
                            Group By results.BACHNUMB, results.Transaction_Date _
                            Into Group _
                            Select BACHNUMB, Transaction_Date _
                            ).ToDictionary(Function(key) key.Transaction_Date, _
                                           Function(items) items.BACHNUMB)
            Else
                ' The inner join drops rows whose billing code has no item master match.
                retDct = (From results In WELVOVEX_Adv_Data_IV_WORKs Join items In ItemMstrs On results.Billing_Code Equals items.ITEMNMBR _
                            Where results.BACHNUMB = nBatchNumber And items.ITEMTYPE = 1 _
                            Group By results.BACHNUMB, results.Transaction_Date _
                            Into Group _
                            Select BACHNUMB, Transaction_Date _
                            ).ToDictionary(Function(key) key.Transaction_Date, _
                                           Function(items) items.BACHNUMB)
            End If

            ' With the batch fixed, grouping leaves each date once, so ToDictionary meets no
            ' duplicate key; no rows give an empty dictionary.
            Return retDct
        Catch ex As Exception
            Throw ex
        End Try
    End Function

End Class
