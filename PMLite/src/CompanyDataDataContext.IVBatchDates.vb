' Finds the distinct transaction dates of one batch's work rows whose billing code matches an item
' of type 1, and returns them keyed by date.
Imports System.Data.SqlClient
Imports System

Partial Friend Class CompanyDataDataContext
        Inherits System.Data.Linq.DataContext

        Public Function getAdewIVTrxsBatchHdr(ByVal nBatchNumber As String) As Dictionary(Of DateTime, String)
            Try
                ' Grouping by batch and date yields each date once, so ToDictionary meets no
                ' duplicate keys; every value equals nBatchNumber, and no matching rows gives an
                ' empty dictionary.
                Dim nDictionary As Dictionary(Of DateTime, String) = (From results In WELVOVEX_Adv_Data_IV_WORKs
                            Join items In ItemMstrs On results.Billing_Code Equals items.ITEMNMBR
                            Where results.BACHNUMB = nBatchNumber And items.ITEMTYPE = 1
                            Group By results.BACHNUMB,
                            results.Transaction_Date Into Group
                            Select BACHNUMB, Transaction_Date).ToDictionary(Function(p) p.Transaction_Date, Function(p) p.BACHNUMB)
                Return nDictionary
            Catch ex As Exception
                Throw ex
            End Try
        End Function
End Class
