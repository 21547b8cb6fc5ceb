' Holds three values for a set of deferral distributions: a count, a total amount and a sequence
' number. It stores what callers set and computes nothing, and all three values start at zero.
Namespace deferrals
Friend Class ListOfDeferralDistributions

#Region "Constructors"
    Public Sub New()

    End Sub
#End Region

#Region "Fields"
    Private _sequencenumber As Integer
    Private _totaldistributedamount As Decimal
    Private _count As Integer
#End Region

#Region "Public Properties"

    Public Property DistributionCount() As Integer
        Get
            Return _count
        End Get
        Set(ByVal value As Integer)
            _count = value
        End Set
    End Property

    Public Property TotalDistributedAmount() As Decimal
        Get
            Return _totaldistributedamount
        End Get
        Set(ByVal value As Decimal)
            _totaldistributedamount = value
        End Set
    End Property


    Public Property DistSequenceNumber() As Integer
        Get
            Return _sequencenumber
        End Get
        Set(ByVal value As Integer)
            _sequencenumber = value
        End Set
    End Property
#End Region
End Class
End Namespace
