' Groups a PM_Distribution_WORK record with a DefWorkTable record and a DefWorkHeader. All three
' are created with the instance, so the getters return records, not Nothing, until a caller
' assigns otherwise or calls Dispose. Dispose drops the three references by setting the properties
' to Nothing.
Namespace deferrals
Friend Class DistributionPMTransaction
    Implements IDisposable

#Region "Fields"
    Private _gpdistribution As New PM_Distribution_WORK
    Private _deferraldistribution As New DefWorkTable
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
    Public Property DeferralDistributionRecord() As DefWorkTable
        Get
            Return _deferraldistribution
        End Get
        Set(ByVal value As DefWorkTable)
            _deferraldistribution = value
        End Set
    End Property
    Public Property GPDistributionRecord() As PM_Distribution_WORK
        Get
            Return _gpdistribution
        End Get
        Set(ByVal value As PM_Distribution_WORK)
            _gpdistribution = value
        End Set
    End Property
#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' The disposing flag is not read, and only the first call clears the references; later
        ' calls just set disposedValue again.
        If Not Me.disposedValue Then
            Me.GPDistributionRecord = Nothing
            Me.DeferralDistributionRecord = Nothing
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
