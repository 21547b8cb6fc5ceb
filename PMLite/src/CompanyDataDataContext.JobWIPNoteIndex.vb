' Extends the data context with lookups of open work-in-process rows, matched on line item
' sequence and trimmed project number, and with an allocator for note index values.
' getJobWIPRecords calls existsJobWIPRecords first and throws when nothing matches, so callers get
' either a query with at least one row at check time or an exception. getNextNoteIndex sends raw
' SQL over the context's own connection and opens that connection if it is closed.
Imports System.Collections.Generic
Imports System.Linq
Imports TWO.Common
Imports System.Data.Common
Imports System.Data.Linq

Partial Class CompanyDataDataContext
    Inherits DataContext

    Public Enum Databases As Integer
        DYNAMICS = 0
    End Enum

    Public Enum itemTypes As Integer
        None = 0
        SalesInventory = 1
        Discontinued = 2
        Kit = 3
        MiscCharges = 4
        Services = 5
        FlatFee = 6
    End Enum

#Region " Methods to be called from the UI tier "

    Public Function existsJobWIPRecords(nLineItemSequence As Int32, nProjectNumber As String) As Boolean   ' rev 72
        Try
            With Me
                ' Take(1) lets the count stop at the first match, so the check only asks whether
                ' any row exists.
                If (From w
                       In .SOLRONOR_WorkInProcess_OPENs
                       Where w.LNITMSEQ = nLineItemSequence _
                        AndAlso
                        w.Case_Number = nProjectNumber.Trim
                      ).Take(1).Count > 0 Then
                    Return True
                End If
            End With
        Catch ex As Exception
            Throw ex
        End Try
        Return False
    End Function

    Public Function getJobWIPRecords(nLineItemSequence As Int32, nProjectNumber As String) As System.Collections.Generic.IEnumerable(Of SOLRONOR_WorkInProcess_OPEN)
        Try
            ' An empty match raises EMPTY_RECORD_SET instead of returning an empty sequence.
            If Not existsJobWIPRecords(nLineItemSequence, nProjectNumber.Trim) Then
                Throw New ApplicationException(EMPTY_RECORD_SET)
            End If
            With Me
                ' The returned query is deferred and runs again when enumerated, so its rows can
                ' differ from those seen by the existence check.
                Return (From w
                           In .SOLRONOR_WorkInProcess_OPENs
                           Where w.LNITMSEQ = nLineItemSequence _
                            AndAlso
                            w.Case_Number = nProjectNumber.Trim
                          )
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Public Function getNextNoteIndex() As Integer
        Try
            Dim getNoteIndex As DbCommand = Connection.CreateCommand
            Dim interIdParam As DbParameter = getNoteIndex.CreateParameter
            interIdParam.ParameterName = "@INTERID"
            ' The counter row is chosen by the trimmed name of the connected database.
            interIdParam.Value = Connection.Database.Trim
            getNoteIndex.Parameters.Add(interIdParam)
            getNoteIndex.CommandText = "UPDATE DYNAMICS.dbo.SY01500 SET NOTEINDX = NOTEINDX + 1 OUTPUT DELETED.NOTEINDX WHERE INTERID = @INTERID"

            ' An already open connection is reused as is.
            If getNoteIndex.Connection.State = ConnectionState.Closed Then
                getNoteIndex.Connection.Open()
            End If
            ' Increments the counter and returns its value from before the increment in one
            ' statement, so the caller gets the stored value and the table is left one higher.
            ' A stored 500 returns 500 and leaves 501.
            Dim noteIndex = getNoteIndex.ExecuteScalar
            ' If no row matches the database name, ExecuteScalar returns Nothing, and CInt turns
            ' that into 0.
            Return CInt(noteIndex)
        Catch nullEx As NullReferenceException
            'return 0 if there is no data in the table.
            Return 0
        Catch ex As Exception
            Throw ex
        End Try

    End Function

#End Region
End Class
