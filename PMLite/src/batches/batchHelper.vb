Imports alsaZo.ErrorHandler
Imports System.ComponentModel
Namespace batches
''' <summary>
''' Class that deals with Batch in the PM General Entry table TALROTO_Voucher_HDR.
''' </summary>
Partial Public Class batchHelper

    Implements ICloneable
    Implements IDisposable
    Implements INotifyPropertyChanged
    Implements INotifyPropertyChanging

    ''' <summary>
    ''' Nothing in this class reads or writes this array.
    ''' </summary>
    Private keyfields() As String

    Private _connclass As Connection
    Private _lastdberror As Integer
    ''' <summary>
    ''' Keeps the last Database Error encountered in the Object.
    ''' </summary>
    ''' <returns>Returns Integer Value to match the ErrorTable</returns>
    Public Property LastDBError() As Integer
        Get
            Return Me._lastdberror
        End Get
        Set(ByVal value As Integer)
            Me._lastdberror = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the next LineSequence Number
    ''' </summary>
    Public Function getNextSequenceNumber() As Integer
        ' Works through its own Connection, built from Me.ConnCls.Clone. The Finally block
        ' disposes it whether or not the lookup succeeds.
        Dim connLocal As New Connection
        connLocal.ConnCls = Me.ConnCls.Clone
        Dim conObj As Connection = connLocal

        Dim intLinesequence As Integer = Nothing
        Try
            Using db As New CompanyDataDataContext
                conObj.dbConnect(db)
                Dim dfs As New deferrals.Deferrals(False)
                dfs.ConnClass = Me.ConnCls
                dfs.CompanyDataContext = db
                intLinesequence = db.getNextKeyLineSequenceNumber
                ' A result of 0 is returned as 1; with an empty keys table the search already
                ' starts at 1.
                If intLinesequence = 0 Then
                    intLinesequence = 1
                End If
                db.Connection.Close()
            End Using
            Return intLinesequence
        Catch ex As Exception
            Throw ex
        Finally
            conObj.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Handles the Clone/Duplication of the Connection Object which is built to handle MS Dynamics GP.
    ''' </summary>
    ''' <value>Connection</value>
    ''' <returns>Returns Connection that is same as the original with possible different memory space.</returns>
    Public Property ConnCls() As Connection
        Get
            Return Me._connclass
        End Get
        Set(ByVal value As Connection)
            Me._connclass = value
        End Set
    End Property

End Class
End Namespace
