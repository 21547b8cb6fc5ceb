Option Strict Off
Option Explicit On

Partial Friend Class CompanyDataDataContext
    Inherits Global.System.Data.Linq.DataContext

    Private Const EMPTY_RECORD_SET As String = "This would result in an empty record set."

    Public Function existsIVDocHeader(nDocumentNumber As String, nDocType As Integer) As Boolean
        Try
            Return (From i As IV10000 In IV10000s Where i.IVDOCNBR = nDocumentNumber.Trim And i.IVDOCTYP = nDocType _
                    Select i.BACHNUMB).Take(1).Count > 0
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function getIVDocHeader(nDocNumber As String, nDocType As Integer) As IEnumerable(Of IV10000)
        Try
            If Not existsIVDocHeader(nDocNumber.Trim, nDocType) Then
                Throw New Exception(EMPTY_RECORD_SET)
            End If

            Return From i In IV10000s
                   Where i.IVDOCNBR = nDocNumber.Trim And i.IVDOCTYP = nDocType
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function existsIVDocLines(nDocNumber As String, nDocType As Integer) As Boolean
        Try
            Return (From i As IV10001 In IV10001s Where i.IVDOCNBR = nDocNumber.Trim And i.IVDOCTYP = nDocType _
                    Select i.ITEMNMBR).Take(1).Count > 0
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function existsIVDocLines(nDocNumber As String, nDocType As Integer, nLineSequence As Integer) As Boolean
        Try
            Return (From i As IV10001 In IV10001s Where i.IVDOCNBR = nDocNumber.Trim And i.IVDOCTYP = nDocType _
                    And i.LNSEQNBR = nLineSequence _
                    Select i.ITEMNMBR).Take(1).Count > 0
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function getIVDocLines(nDocNumber As String, nDocType As Integer) As IEnumerable(Of IV10001)
        Try
            If Not existsIVDocLines(nDocNumber.Trim, nDocType) Then
                Throw New Exception(EMPTY_RECORD_SET)
            End If
            Return From i As IV10001 In IV10001s Where i.IVDOCNBR = nDocNumber.Trim And i.IVDOCTYP = nDocType
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function getIVDocLines(nDocNumber As String, nDocType As Integer, nLineSequence As Integer) As IEnumerable(Of IV10001)
        Try
            If Not existsIVDocLines(nDocNumber.Trim, nDocType, nLineSequence) Then
                Throw New Exception(EMPTY_RECORD_SET)
            End If
            Return From i As IV10001 In IV10001s Where i.IVDOCNBR = nDocNumber.Trim And i.IVDOCTYP = nDocType And i.LNSEQNBR = CDec(nLineSequence)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function getPayablesHdrWork(nBatchNumber As String) As IEnumerable(Of SOLRONOR_Payables_HDR_WORK)
        Return From r In Me.SOLRONOR_Payables_HDR_WORKs Where r.BACHNUMB = nBatchNumber.Trim
    End Function
End Class
