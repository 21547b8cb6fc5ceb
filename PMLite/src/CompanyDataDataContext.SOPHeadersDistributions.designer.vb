Imports System.Data.Linq

Partial Friend Class CompanyDataDataContext
    Inherits System.Data.Linq.DataContext


#Region " SOP GETers "

    '----------------------------------------------------------------------------------------------
    Public Function getSOPWorkHeaders(ByVal nSopNumber As String, nSopType As myTypes.GPSOPTypes) As IEnumerable(Of SOP10100)
        Dim ret As IEnumerable(Of SOP10100)
        Try
            If Not Me.existsSOPWorkHeaders(nSopNumber.Trim, nSopType) Then
                Throw New Exception(EMPTY_RECORD_SET)
            End If

            ret = From s In SOP10100s
            Where s.SOPNUMBE = nSopNumber.Trim _
                And s.SOPTYPE = nSopType
            Select s
        Catch ex As Exception
            Throw ex
        End Try

        Return ret
    End Function

    Public Function existsSOPHistHeaders(ByVal nSopNumber As String, ByVal nSopType As myTypes.GPSOPTypes) As Boolean
        Dim nSOPHistHeaders = From s In SOP30200s _
                              Where s.SOPNUMBE = nSopNumber.Trim _
                                    And s.SOPTYPE = nSopType _
                              Select s.SOPNUMBE _
                                Take 1

        If nSOPHistHeaders.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function getSOPHistHeaders(ByVal nSopNumber As String, nSopType As myTypes.GPSOPTypes) As IEnumerable(Of SOP30200)
        Dim ret As IEnumerable(Of SOP30200)
        Try
            If Not Me.existsSOPHistHeaders(nSopNumber.Trim, nSopType) Then
                Throw New Exception(EMPTY_RECORD_SET)
            End If

            ret = From s In SOP30200s
            Where s.SOPNUMBE = nSopNumber.Trim _
                And s.SOPTYPE = nSopType
            Select s
        Catch ex As Exception
            Throw ex
        End Try

        Return ret
    End Function

    '----------------------------------------------------------------------------------------------
    Public Function existsSOPDistribution(ByVal nSopNumber As String, ByVal nSopType As Int16, ByVal nSequenceNumber As Integer) As Boolean
        Dim nSopDistribution = From d In SOP10102s _
                                Where d.SOPNUMBE = nSopNumber.Trim _
                                        And d.SOPTYPE = nSopType _
                                        And d.SEQNUMBR = nSequenceNumber _
                            Select d.SOPNUMBE _
                                Take 1

        If nSopDistribution.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function


    '----------------------------------------------------------------------------------------------
    Public Function existsSOPDistribution(ByVal nSopNumber As String, ByVal nSopType As Int16, ByVal nDistType As myTypes.GPSopDistributionsTypes) As Boolean
        Dim nSopDistribution = From d In SOP10102s _
                                Where d.SOPNUMBE = nSopNumber.Trim _
                                       And d.SOPTYPE = nSopType _
                                      And d.DISTTYPE = nDistType _
                                Select d.SOPNUMBE _
                                Take 1

        If nSopDistribution.Count > 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function existsSOPDistribution(ByVal nSopNumber As String, ByVal nSopType As myTypes.GPSopDistributionsTypes) As Boolean
        Dim nSopDistribution = From d In SOP10102s _
                                Where d.SOPNUMBE = nSopNumber.Trim _
                                       And d.SOPTYPE = nSopType _
                                Select d.SOPNUMBE _
                                Take 1

        If nSopDistribution.Count > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function getSOPDistribution(ByVal nSopNumber As String, ByVal nSopType As Int16, ByVal nDistType As myTypes.GPSopDistributionsTypes) As IEnumerable(Of SOP10102)
        Dim nSOPDists As IEnumerable(Of SOP10102)
        Try
            If Me.existsSOPDistribution(nSopNumber.Trim, nSopType, nDistType) Then
                nSOPDists = From d In SOP10102s _
                            Where d.SOPNUMBE = nSopNumber.Trim _
                                    And d.SOPTYPE = nSopType _
                                    And d.DISTTYPE = nDistType _
                            Select d
            Else
                Throw New Exception(EMPTY_RECORD_SET)
            End If
        Catch ex As Exception
            Throw ex
        End Try

        Return nSOPDists
    End Function


#End Region


End Class
