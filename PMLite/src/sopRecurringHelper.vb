' Copies recurring order detail and header data from one sales order number to another through a
' SopEconnect object, in two calls on one shared TALROTORecurring object. copyDataToLists needs
' OldSopNumber and has the SopEconnect read detail, then header data into that object.
' copyDataFromLists needs NewSopNumber and has it write the same data back, detail first. Each
' call connects its own clone of ConnClass to a fresh data context and gives the SopEconnect
' another clone.
Imports System.Runtime.InteropServices
Imports TWO.Connection
''' <summary>
''' COM-visible helper that copies recurring order records. Set both numbers on
''' TALROTORecurringClassObj, call copyDataToLists, then copyDataFromLists; the same object is passed
''' to the read and the write.
''' </summary>
<ComClass()> _
Public Class sopRecurringHelper
    Implements IDisposable


    ''' <summary>
    ''' Only clones of this are connected: one per copy call for the data context, and one handed to
    ''' the SopEconnect.
    ''' </summary>
    Private _connection As New TWO.Connection.Connection

    Private _rljcrecurringcls As New TALROTORecurring

    Private _sopclassobject As New PMLite.SopEconnect
    Public Property SOPClassObject() As SopEconnect
        Get
            Return _sopclassobject
        End Get
        Set(ByVal value As SopEconnect)
            _sopclassobject = value
        End Set
    End Property
    Public Property TALROTORecurringClassObj() As TALROTORecurring
        Get
            Return _rljcrecurringcls
        End Get
        Set(ByVal value As TALROTORecurring)
            _rljcrecurringcls = value
        End Set
    End Property
    Public Property ConnClass() As TWO.Connection.Connection
        Get
            Return _connection
        End Get
        Set(ByVal value As TWO.Connection.Connection)
            _connection = value
        End Set
    End Property

    Public Sub copyDataToLists()
        Try
            ' Checked before any connection opens, so a missing number fails at once with
            ' ArgumentException.
            If String.IsNullOrEmpty(TALROTORecurringClassObj.OldSopNumber) Then Throw New ArgumentException("Old Sop number cannot be null or empty")


            Try
                Using cnn As Object = ConnClass.Clone()
                    Using cdc As New CompanyDataDataContext
                        cnn.dbConnect(cdc)
                        ' The SopEconnect reads through this context, which is only open inside
                        ' this Using block, though the reference stays set after it.
                        SOPClassObject.CompanyDataContext = cdc
                        SOPClassObject.ConnClass = ConnClass.Clone()
                        ' Detail is read before header. A False result becomes
                        ' ApplicationException, so the header read is skipped when the detail read
                        ' fails.
                        If Not SOPClassObject.getTALROTORecurringTrxsDtl(TALROTORecurringClassObj) Then Throw New ApplicationException("Error capturing old TALROTO detail data")
                        If Not SOPClassObject.getTALROTORecurringTrxsHdr(TALROTORecurringClassObj) Then Throw New ApplicationException("Error capturing old TALROTO header data")

                        cdc.Connection.Close()
                    End Using
                End Using
            Catch ex As Exception
                Throw ex
            End Try
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub copyDataFromLists()
        Try
            If String.IsNullOrEmpty(TALROTORecurringClassObj.NewSopNumber) Then Throw New ArgumentException("New Sop Number connot be null or empty")


            Try
                ' Here the clone comes from a shared helper rather than the connection's own Clone
                ' method used in the read path.
                Using cnn As TWO.Connection.Connection = TWO.Shared.Common.Clone(ConnClass)
                    Using cdc As New CompanyDataDataContext
                        cnn.dbConnect(cdc)
                        SOPClassObject.CompanyDataContext = cdc
                        SOPClassObject.ConnClass = TWO.Shared.Common.Clone(ConnClass)
                        ' Writes keep the read order, detail then header, and stop at the first
                        ' False result.
                        If Not SOPClassObject.writeTALROTORecurringTrxsDtl(TALROTORecurringClassObj) Then Throw New ApplicationException("Error capturing old TALROTO detail data")
                        If Not SOPClassObject.writeTALROTORecurringTrxsHdr(TALROTORecurringClassObj) Then Throw New ApplicationException("Error capturing old TALROTO header data")

                        cdc.Connection.Close()
                        ' The SopEconnect is disposed after both writes while SOPClassObject still
                        ' refers to it; the read path does not do this.
                        SOPClassObject.Dispose()
                    End Using

                End Using

            Catch ex As Exception
                Throw ex
            End Try
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)

        If Not Me.disposedValue Then
            ' Only drops references, whatever the disposing flag is; the connection is not
            ' disposed here.
            TALROTORecurringClassObj = Nothing
            SOPClassObject = Nothing
        End If
        Me.disposedValue = True
    End Sub



#Region " IDisposable Support "
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class
