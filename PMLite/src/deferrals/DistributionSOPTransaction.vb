' Groups a SOP10102 record with a set of DefWorkTable records and a DefWorkHeader. The record and
' the header are created with the instance, but DeferralDistributionRecords starts as Nothing.
' Code that enumerates it must therefore assign it first or check for Nothing. Dispose sets all
' three back to Nothing on its first call.
Namespace deferrals
Friend Class DistributionSOPTransaction
    Implements IDisposable

#Region "Fields"
    Private _gpdistribution As New SOP10102
    ''' <summary>
    ''' Any IEnumerable may be assigned here. A deferred LINQ query stored here runs again each time
    ''' it is enumerated.
    ''' </summary>
    Private _deferraldistributions As IEnumerable(Of DefWorkTable)
    Private _deferraldistheader As New DefWorkHeader
#End Region

#Region "Components"
    Public Property DeferalDistHeaderRecord() As DefWorkHeader
        Get
            Return _deferraldistheader
        End Get
        Set(ByVal value As DefWorkHeader)
            _deferraldistheader = value
        End Set
    End Property
    Public Property DeferralDistributionRecords() As IEnumerable(Of DefWorkTable)
        Get
            Return _deferraldistributions
        End Get
        Set(ByVal value As IEnumerable(Of DefWorkTable))
            _deferraldistributions = value
        End Set
    End Property
    Public Property GPDistributionRecord() As SOP10102
        Get
            Return _gpdistribution
        End Get
        Set(ByVal value As SOP10102)
            _gpdistribution = value
        End Set
    End Property
#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            Me.GPDistributionRecord = Nothing
            Me.DeferralDistributionRecords = Nothing
            Me.DeferalDistHeaderRecord = Nothing
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
End Namespace
