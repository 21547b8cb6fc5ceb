' Adds lookup helpers to the LINQ to SQL data context for case master rows, voucher header rows
' and keys master rows. The existence checks query for at most one matching row. Most getters call
' the matching existence check first and throw EMPTY_RECORD_SET when nothing matches, so callers
' get either an exception or a deferred query that yields rows when enumerated.
' getNextKeyLineSequenceNumber starts from the keys table's highest line sequence and walks upward
' until the number is absent from four tables.
Imports System.Data.Linq

Partial Class CompanyDataDataContext
    Inherits System.Data.Linq.DataContext

#Region " GLOBAL STUFF "

#Region " Variables "

#End Region

#End Region

#Region " SOLRONOR_CASE_MSTR "

    ''' <summary>
    ''' The case number is trimmed for both the existence check and the query. A Nothing argument
    ''' fails on Trim before any query runs.
    ''' </summary>
    Public Function getCaseNumber(ByVal nCaseNumber As String) As IEnumerable(Of SOLRONOR_Case_MSTR)
        Try
            If (Me.existsCaseNumber(nCaseNumber.Trim)) Then
                Return From c In SOLRONOR_Case_MSTRs Where c.Case_Number = nCaseNumber.Trim Select c
            Else
                Throw New Exception(EMPTY_RECORD_SET)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

#End Region

#Region " TALROTO_Voucher_HDR "

    Public Function existsTALROTOHeader(ByVal nDocumentNumber As String, ByVal nControlType As Integer) As Boolean
        ' Take(1) before Count keeps the query to at most one row, so the check costs the same
        ' however many headers match.
        If ((From h In TALROTO_Voucher_HDRs Where h.VCHRNMBR = nDocumentNumber.Trim And h.CNTRLTYP = nControlType Select h.VCHRNMBR).Take(1).Count > 0) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Unlike the other getters here, this one does no existence check, so a missing voucher yields
    ''' an empty sequence rather than an exception.
    ''' </summary>
    Public Function getTALROTOHeader(ByVal nDocumentNumber As String, ByVal nControlType As Integer) As IEnumerable(Of TALROTO_Voucher_HDR)
        Return From h In TALROTO_Voucher_HDRs Where h.VCHRNMBR = nDocumentNumber.Trim And h.CNTRLTYP = nControlType Select h
    End Function

#End Region

#Region " SOLRONOR_KeysMstrs "

    Public Function getNextKeyLineSequenceNumber() As Integer
        Dim exists As Boolean = True
        Dim seq As Integer = 1
        Dim keys = From k In SOLRONOR_KeysMstrs Select k.LNITMSEQ
        ' With no key rows the search starts at 1; otherwise the maximum itself is always taken,
        ' so the result is at least max + 1.
        If (keys.Count > 0) Then
            seq = keys.Max
        End If
        ' Each pass checks seq against KEYS, then WORK, OPEN and HIST. The first table that holds
        ' it bumps seq and restarts the pass. For example, if the max is 10, KEYS holds 10 and
        ' WORK holds 11, then 12 is returned if no table holds it.
        Do While (exists)
            exists = Me.existsLineSequenceInTable(seq, myTypes.TableTypes.KEYS.ToString)
            If (exists) Then
                seq += 1
            Else
                exists = Me.existsLineSequenceInTable(seq, myTypes.TableTypes.WORK.ToString)
                If (exists) Then
                    seq += 1
                Else
                    exists = Me.existsLineSequenceInTable(seq, myTypes.TableTypes.OPEN.ToString)
                    If (exists) Then
                        seq += 1
                    Else
                        exists = Me.existsLineSequenceInTable(seq, myTypes.TableTypes.HIST.ToString)
                        If (exists) Then
                            seq += 1
                        End If
                    End If
                End If
            End If
        Loop

        Return seq

    End Function

    Public Function existsKeysRecord(ByVal nLineItemSequenceNumber As Integer) As Boolean
        ' Matches on line sequence alone; BACHNUMB is projected only so the query returns a single
        ' column.
        If ((From k In SOLRONOR_KeysMstrs Where k.LNITMSEQ = nLineItemSequenceNumber Select k.BACHNUMB).Take(1).Count > 0) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function existsKeysRecord(ByVal nControlNumber As String, ByVal nControlType As String) As Boolean
        Try
            If ((From k In SOLRONOR_KeysMstrs Where k.CNTRLNUM = nControlNumber.Trim And k.CNTRLTYP = nControlType Select k).Take(1).Count > 0) Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Throws ApplicationException when no keys row has this sequence, so callers can rely on a
    ''' non-empty result.
    ''' </summary>
    Public Function getKeysRecord(ByVal nLineItemSequenceNumber As Integer) As IEnumerable(Of SOLRONOR_KeysMstrs)
        Try
            If Not Me.existsKeysRecord(nLineItemSequenceNumber) Then
                Throw New ApplicationException(EMPTY_RECORD_SET)
            Else
                Return From k In SOLRONOR_KeysMstrs Where k.LNITMSEQ = nLineItemSequenceNumber Select k
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' The control number is trimmed in both the check and the query, while the control type is
    ''' compared exactly as passed.
    ''' </summary>
    Public Function getKeysRecord(ByVal nControlNumber As String, ByVal nControlType As String) As IEnumerable(Of SOLRONOR_KeysMstrs)
        Try
            If Not Me.existsKeysRecord(nControlNumber.Trim, nControlType) Then
                Throw New ApplicationException(EMPTY_RECORD_SET)
            Else
                Return From k In SOLRONOR_KeysMstrs Where k.CNTRLNUM = nControlNumber.Trim And k.CNTRLTYP = nControlType Select k
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

#End Region

End Class
