' Adds lookup helpers to the LINQ to SQL data context for PM_Distribution_WORKs and SOP10100s
' rows. Each helper filters a table by columns matched against its arguments, trimming string
' arguments first. The exists methods run a query capped at one row and report whether a row came
' back. The get methods return the query itself, which runs only when enumerated. Overloads with a
' distribution sequence number also filter on DSTSQNUM.
Option Strict Off
Option Explicit On

Imports System
Imports System.Linq
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Collections.Generic

Partial Friend Class CompanyDataDataContext
	Inherits System.Data.Linq.DataContext

	''' <summary>
	''' String arguments are trimmed, but stored column values are compared as they are, so padded
	''' column values may not match.
	''' </summary>
	Public Function existsPayablesDistributions(ByVal nDocumentNumber As String, ByVal nControlType As Integer, ByVal nApplyToVchrNum As String, ByVal nSpecialDist As Integer) As Boolean
		
		Dim result = (From d In PM_Distribution_WORKs _
					  Where d.VCHRNMBR = nDocumentNumber.Trim() And d.CNTRLTYP = nControlType And d.APTVCHNM = nApplyToVchrNum.Trim() And d.SPCLDIST = nSpecialDist Select d.VCHRNMBR).Take(1)
		
		' Take(1) caps the server query at one row, so Count is 0 or 1.
		If result.Count > 0 Then Return True
		Return False
	End Function

	''' <summary>
	''' Same check as the four-argument overload, with DSTSQNUM also required to match.
	''' </summary>
	Public Function existsPayablesDistributions(ByVal nDocumentNumber As String, ByVal nControlType As Integer, ByVal nApplyToVchrNum As String, ByVal nSpecialDist As Integer, ByVal nDistSequenceNumber As Integer) As Boolean
		
		Dim result = (From d In PM_Distribution_WORKs _
					  Where d.VCHRNMBR = nDocumentNumber.Trim() And d.CNTRLTYP = nControlType And d.APTVCHNM = nApplyToVchrNum.Trim() And d.SPCLDIST = nSpecialDist And d.DSTSQNUM = nDistSequenceNumber Select d.VCHRNMBR).Take(1)
		
		If result.Count > 0 Then Return True
		Return False
	End Function

	Public Function getPayablesDistributions(ByVal nDocumentNumber As String, ByVal nControlType As Integer, ByVal nApplyToVchrNum As String, ByVal nSpecialDist As Integer) As System.Collections.Generic.IEnumerable(Of PM_Distribution_WORK)
		
		' Nothing is sent to the database until the caller enumerates, and each enumeration runs
		' the query again, so the context must still be open then.
		Dim result = From d In PM_Distribution_WORKs _
					 Where d.VCHRNMBR = nDocumentNumber.Trim() And d.CNTRLTYP = nControlType And d.APTVCHNM = nApplyToVchrNum.Trim() And d.SPCLDIST = nSpecialDist _
					 Select d
		
		Return result
	End Function

	Public Function getPayablesDistributions(ByVal nDocumentNumber As String, ByVal nControlType As Integer, ByVal nApplyToVchrNum As String, ByVal nSpecialDist As Integer, ByVal nDistSequenceNumber As Integer) As System.Collections.Generic.IEnumerable(Of PM_Distribution_WORK)
		
		Dim result = From d In PM_Distribution_WORKs _
					 Where d.VCHRNMBR = nDocumentNumber.Trim() And d.CNTRLTYP = nControlType And d.APTVCHNM = nApplyToVchrNum.Trim() And d.SPCLDIST = nSpecialDist And d.DSTSQNUM = nDistSequenceNumber _
					 Select d
		
		Return result
	End Function

	Public Function existsSOPWorkHeaders(ByVal nSopNumber As String, ByVal nSopType As myTypes.GPSOPTypes) As Boolean
		
		' Same one-row existence pattern, matched on SOPNUMBE and SOPTYPE.
		Dim result = (From s In SOP10100s _
					  Where s.SOPNUMBE = nSopNumber.Trim() And s.SOPTYPE = nSopType Select s.SOPNUMBE).Take(1)
		
		If result.Count > 0 Then Return True
		Return False
	End Function

End Class
