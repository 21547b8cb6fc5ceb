' Holds the values of one line item, such as its sequence, account index, amounts, quantity and
' deferral count. All of them start at zero and are kept as set. Clone copies the instance with
' MemberwiseClone. Since every field is an Integer or a Decimal, the copy shares no state with the
' original.
Namespace deferrals
Friend Class ListOfLineItems
    Implements ICloneable

#Region "Constructors"
    Public Sub New()

    End Sub
#End Region

#Region "Fields"
    Private _lineitemsequence As Integer
    Private _accountindex As Integer
    Private _salesamount As Decimal
    Private _distaccountsequence As Integer
    Private _deferralcount As Integer
    Private _deferralamount As Decimal
    Private _quantity As Decimal
#End Region

#Region "Public Properties"

    Public Property Quantity() As Decimal
        Get
            Return _quantity
        End Get
        Set(ByVal value As Decimal)
            _quantity = value
        End Set
    End Property

    Public Property DeferralAmount() As Decimal
        Get
            Return _deferralamount
        End Get
        Set(ByVal value As Decimal)
            _deferralamount = value
        End Set
    End Property

    Public Property DeferralCount() As Integer
        Get
            Return _deferralcount
        End Get
        Set(ByVal value As Integer)
            _deferralcount = value
        End Set
    End Property

    Public Property DistributionSequence() As Integer
        Get
            Return _distaccountsequence
        End Get
        Set(ByVal value As Integer)
            _distaccountsequence = value
        End Set
    End Property

    Public Property SalesAmount() As Decimal
        Get
            Return _salesamount
        End Get
        Set(ByVal value As Decimal)
            _salesamount = value
        End Set
    End Property

    Public Property AccountIndex() As Integer
        Get
            Return _accountindex
        End Get
        Set(ByVal value As Integer)
            _accountindex = value
        End Set
    End Property

    Public Property LineItemSequence() As Integer
        Get
            Return _lineitemsequence
        End Get
        Set(ByVal value As Integer)
            _lineitemsequence = value
        End Set
    End Property
#End Region

#Region "Implemented Methods"
    ''' <summary>
    ''' For example, setting DeferralAmount to 50 on a clone of an item holding 100 leaves the
    ''' original at 100. The result is typed Object and must be cast back to ListOfLineItems.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Return Me.MemberwiseClone
    End Function
#End Region



End Class
End Namespace
