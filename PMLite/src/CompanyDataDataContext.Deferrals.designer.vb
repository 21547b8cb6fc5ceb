Option Strict Off
Option Explicit On

Imports System
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq
Imports System.Linq.Expressions


Partial Friend Class CompanyDataDataContext
	Inherits System.Data.Linq.DataContext
	
	Public Function existsDeferralHeader(nModule as PMLite.myTypes.DeferralModule, nRecordType as PMLite.myTypes.DeferralRecordType, _
	                               nDocumentNumber As String, nDistSequenceNumber As Integer) As Boolean
        Dim lv As Integer
		
        lv = (From d In DefWorkHeaders Where d.PP_Module = nModule _
                                           And d.PP_Record_Type = nRecordType _
                                           And d.PP_Document_Number = nDocumentNumber.Trim _
                                           And d.PP_Sequencer = nDistSequenceNumber Select d.PP_Sequencer).Take(1).Count

        If lv > 0 Then Return True
        Return False
        'True if found otherwise false
    End Function
	
	Public Function getDeferrals( nModule as PMLite.myTypes.DeferralModule, nRecordType as PMLite.myTypes.DeferralRecordType, _
	                               nDocumentNumber As String) As IEnumerable(Of DefWorkTable)
        Return From d In DefWorkTables Where d.PP_Module = nModule _
                                           And d.PP_Record_Type = nRecordType _
                                           And d.PP_Document_Number = nDocumentNumber.Trim  
                                                            Select d
    End Function

    Public Function getDeferrals(nModule as PMLite.myTypes.DeferralModule, nRecordType as PMLite.myTypes.DeferralRecordType, _
	                               nDocumentNumber As String, nDistSeqNumber as Integer) As IEnumerable(Of DefWorkTable)
        Return From d In DefWorkTables Where d.PP_Module = nModule _
                                           And d.PP_Record_Type = nRecordType _
                                           And d.PP_Document_Number = nDocumentNumber.Trim _
                                           And d.PP_Sequencer = nDistSeqNumber
                                                            Select d
    End Function

    Public Function getDeferrals(nModule as PMLite.myTypes.DeferralModule, nRecordType as PMLite.myTypes.DeferralRecordType, _
	                               nDocumentNumber As String, nDistSeqNumber as Integer, _
                                   nGLPostDate as date) As IEnumerable(Of DefWorkTable)
        Return From d In DefWorkTables Where d.PP_Module = nModule _
                                           And d.PP_Record_Type = nRecordType _
                                           And d.PP_Document_Number = nDocumentNumber.Trim _
                                           And d.PP_Sequencer = nDistSeqNumber _
                                           And d.GLPOSTDT = nGLPostDate
                                                            Select d
    End Function
    Public Function getDeferralHeader(nModule as PMLite.myTypes.DeferralModule, nRecordType as PMLite.myTypes.DeferralRecordType, _
	                               nDocumentNumber As String, nDistSequenceNumber As Integer) As IEnumerable(Of DefWorkHeader)
        Return From d In DefWorkHeaders Where d.PP_Module = nModule _
                                           And d.PP_Record_Type = nRecordType _
                                           And d.PP_Document_Number = nDocumentNumber.Trim _
                                           And d.PP_Sequencer = nDistSequenceNumber
                                                            Select d
    End Function

    Public Function existsCaseNumber(nCaseNumber As String) As Boolean
        Dim lv As Integer
		
		lv = (From csr In SOLRONOR_Case_MSTRs Where csr.Case_Number = nCaseNumber ).Count 

		If lv > 0 Then return True
		return false
	End Function
End Class
