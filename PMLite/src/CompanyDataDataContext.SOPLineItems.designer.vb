Option Strict Off
Option Explicit On

Partial Friend Class CompanyDataDataContext
    Inherits System.Data.Linq.DataContext


    Public Function getSOPDistribution(ByVal nSopNumber As String, ByVal nSopType As Short) As IEnumerable(Of SOP10102)
        Try
            If existsSOPDistribution(nSopNumber.Trim, nSopType) Then
                Dim lsopDistributions = From d In SOP10102s _
                                        Where d.SOPNUMBE = nSopNumber.Trim And d.SOPTYPE = nSopType _
                                        Select d
                Return lsopDistributions
            Else
                Throw New Exception(EMPTY_RECORD_SET)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function getSOPDistribution(ByVal nSopNumber As String, ByVal nSopType As Short, ByVal nSequenceNumber As Integer) As IEnumerable(Of SOP10102)
        Try
            If existsSOPDistribution(nSopNumber.Trim, nSopType, nSequenceNumber) Then
                Dim lsopDistributions = From d In SOP10102s _
                                        Where d.SOPNUMBE = nSopNumber.Trim And d.SOPTYPE = nSopType _
                                        And d.SEQNUMBR = nSequenceNumber _
                                        Select d
                Return lsopDistributions
            Else
                Throw New Exception(EMPTY_RECORD_SET)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function getNextSOPDistributionSequence(ByVal nSopNumber As String, ByVal nSoptype As Short, ByVal nDistType As PMLite.myTypes.GPSopDistributionsTypes) As Integer
        If existsSOPDistribution(nSopNumber.Trim, nSoptype) Then
            Dim lMaxSeq = (From d In SOP10102s Where d.SOPNUMBE = nSopNumber.Trim And _
                           d.SOPTYPE = nSoptype Select d.SEQNUMBR).Max()
            Return lMaxSeq + SEQUENCE_NUMBER
        Else
            Return SEQUENCE_NUMBER
        End If
    End Function

    Public Function existsSOPLineItem(ByVal nSopNumber As String, ByVal nSopType As Short) As Boolean

        'Returns true or false based if a record has been selected using the key values
        Dim lRecord = From l In SOP10200s Where l.SOPNUMBE = nSopNumber.Trim And l.SOPTYPE = nSopType Select l.SOPNUMBE Take 1
        If lRecord.Count > 0 Then
            Return True
        Else
            Return False
        End If

    End Function
    Public Function existsSOPLineItem(ByVal nSopNumber As String, ByVal nSopType As Short, ByVal nLineSequence As Integer, ByVal nCompSequence As Integer) As Boolean

        'Returns true or false based if a record has been selected using the key values
        Dim lRecord = From l In SOP10200s Where l.SOPNUMBE = nSopNumber.Trim And _
                      l.SOPTYPE = nSopType And l.LNITMSEQ = nLineSequence And _
                      l.CMPNTSEQ = nCompSequence Select l.SOPNUMBE Take 1
        If lRecord.Count > 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function getSOPLineItem(ByVal nSopNumber As String, ByVal nSopType As Short) As IEnumerable(Of SOP10200)
        Try

            If existsSOPLineItem(nSopNumber.Trim, nSopType) Then
                Dim lSOPLineItems = From l In SOP10200s Where l.SOPNUMBE = nSopNumber.Trim And _
                                    l.SOPTYPE = nSopType Order By l.SOPNUMBE, l.SOPTYPE, l.LNITMSEQ, _
                                    l.CMPNTSEQ Select l
                Return lSOPLineItems
            Else
                Throw New Exception(EMPTY_RECORD_SET)
            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Public Function getSOPLineItem(ByVal nSopNumber As String, ByVal nSopType As Short, _
                                   ByVal nLineSequence As Integer, ByVal nCompSequence As Integer) As IEnumerable(Of SOP10200)
        Try
            If existsSOPLineItem(nSopNumber.Trim, nSopType, nLineSequence, nCompSequence) Then
                Dim lSOPLineItems = From l In SOP10200s Where l.SOPNUMBE = nSopNumber.Trim And _
                                    l.SOPTYPE = nSopType And l.LNITMSEQ = nLineSequence And _
                                    l.CMPNTSEQ = nCompSequence Order By l.SOPNUMBE, l.SOPTYPE, l.LNITMSEQ, _
                                    l.CMPNTSEQ Select l

                Return lSOPLineItems
            Else
                Throw New Exception(EMPTY_RECORD_SET)
            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Function

End Class
