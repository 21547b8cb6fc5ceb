Partial Friend Class CompanyDataDataContext
	Inherits System.Data.Linq.DataContext
	
#Region "SOPHist functions"
    Public Function existsSOPHistLineItem(ByVal nSopNumber As String, ByVal nSopType As Short) As Boolean
        Dim results = From l In SOP30300s
                            Where l.SOPNUMBE = nSopNumber.Trim _
                                And l.SOPTYPE = nSopType
                            Select l.SOPNUMBE
                            Take 1

        If results.Count > 0 Then Return True Else Return False
    End Function
    Public Function existsSOPHistLineItem(ByVal nSopNumber As String, ByVal nSopType As Short, ByVal nLineSequence As Integer, ByVal nCompSequence As Integer) As Boolean
        Dim results = From l In SOP30300s
                            Where l.SOPNUMBE = nSopNumber.Trim _
                                And l.SOPTYPE = nSopType _
                                And l.LNITMSEQ = nLineSequence _
                                And l.CMPNTSEQ = nCompSequence
                            Select l.SOPNUMBE
                            Take 1

        If results.Count > 0 Then Return True Else Return False
    End Function
    Public Function getSOPHistLineItem(ByVal nSopNumber As String, ByVal nSopType As Short) As IEnumerable(Of SOP30300)
        Try
            If existsSOPHistLineItem(nSopNumber.Trim, nSopType) Then
                Return From l In SOP30300s
                       Where l.SOPNUMBE = nSopNumber.Trim _
                           And l.SOPTYPE = nSopType
                       Order By l.SOPNUMBE, l.SOPTYPE, l.LNITMSEQ, l.CMPNTSEQ
                       Select l
            Else
                Throw New Exception(EMPTY_RECORD_SET)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function getSOPHistLineItem(ByVal nSopNumber As String, ByVal nSopType As Short, ByVal nLineSequence As Integer, ByVal nCompSequence As Integer) As IEnumerable(Of SOP30300)
        Try
            If existsSOPHistLineItem(nSopNumber.Trim, nSopType, nLineSequence, nCompSequence) Then
                Return From l In SOP30300s
                       Where l.SOPNUMBE = nSopNumber.Trim _
                           And l.SOPTYPE = nSopType _
                           And l.LNITMSEQ = nLineSequence _
                           And l.CMPNTSEQ = nCompSequence
                       Order By l.SOPNUMBE, l.SOPTYPE, l.LNITMSEQ, l.CMPNTSEQ
                       Select l
            Else
                Throw New Exception(EMPTY_RECORD_SET)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

#Region "Deferrals functions"
    Public Function existsDeferrals(ByVal nModule As myTypes.DeferralModule, ByVal nRecordType As myTypes.DeferralRecordType, ByVal nDocumentNumber As String) As Boolean
        Dim results = From d In DefWorkTables
                        Where d.PP_Module = nModule _
                            And d.PP_Record_Type = nRecordType _
                            And d.PP_Document_Number = nDocumentNumber.Trim
                        Select d.PP_Sequencer
                            Take 1

        'determine results
        If results.Count > 0 Then Return True Else Return False
    End Function
    Public Function existsDeferrals(ByVal nModule As myTypes.DeferralModule, ByVal nRecordType As myTypes.DeferralRecordType, ByVal nDocumentNumber As String, _
                                    ByVal nDistSeqNumber As Integer) As Boolean
        Dim results = From d In DefWorkTables
                        Where d.PP_Module = nModule _
                            And d.PP_Record_Type = nRecordType _
                            And d.PP_Document_Number = nDocumentNumber.Trim _
                            And d.PP_Sequencer = nDistSeqNumber
                        Select d.PP_Sequencer
                            Take 1

        'determine results
        If results.Count > 0 Then Return True Else Return False
    End Function
#End Region
End Class
