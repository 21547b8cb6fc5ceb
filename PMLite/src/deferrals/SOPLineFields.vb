' Holds the values of one line of a SOP document: its SOPNumber and SOPType, its line and
' component sequences, account and currency indexes, amounts and quantity, and the Short values
' DecQuantity and DecCurrency. No constructor is declared, so the implicit one leaves strings as
' Nothing and numbers as zero. Nothing here checks, rounds or converts what callers assign.
Namespace deferrals
Friend Class SOPLineFields

#Region "Fields"
    Private _sopnumber As String
    Private _soptype As Short
    Private _linesequence As Integer
    Private _componentsequence As Integer
    Private _accountindex As Integer
    ''' <summary>
    ''' Decimal keeps amounts such as 0.10 exact, with no binary rounding when they are added or
    ''' compared.
    ''' </summary>
    Private _salesamount As Decimal
    Private _currencyindex As Integer
    Private _markdownamount As Decimal
    Private _quantity As Decimal
    ''' <summary>
    ''' Unlike the Integer fields, these are Short, so values outside -32768 to 32767 cannot be
    ''' stored in them.
    ''' </summary>
    Private _decquantity As Short
    Private _deccurrency As Short
#End Region

#Region "Public Properties"
    Public Property DecCurrency() As Short
        Get
            Return _deccurrency
        End Get
        Set(ByVal value As Short)
            _deccurrency = value
        End Set
    End Property

    Public Property DecQuantity() As Short
        Get
            Return _decquantity
        End Get
        Set(ByVal value As Short)
            _decquantity = value
        End Set
    End Property

    Public Property Quantity() As Decimal
        Get
            Return _quantity
        End Get
        Set(ByVal value As Decimal)
            _quantity = value
        End Set
    End Property

    Public Property MarkDownAmount() As Decimal
        Get
            Return _markdownamount
        End Get
        Set(ByVal value As Decimal)
            _markdownamount = value
        End Set
    End Property

    Public Property CurrencyIndex() As Integer
        Get
            Return _currencyindex
        End Get
        Set(ByVal value As Integer)
            _currencyindex = value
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

    Public Property ComponenetSequence() As Integer
        Get
            Return _componentsequence
        End Get
        Set(ByVal value As Integer)
            _componentsequence = value
        End Set
    End Property

    Public Property LineSequence() As Integer
        Get
            Return _linesequence
        End Get
        Set(ByVal value As Integer)
            _linesequence = value
        End Set
    End Property

    Public Property SOPType() As Short
        Get
            Return _soptype
        End Get
        Set(ByVal value As Short)
            _soptype = value
        End Set
    End Property

    Public Property SOPNumber() As String
        Get
            Return _sopnumber
        End Get
        Set(ByVal value As String)
            _sopnumber = value
        End Set
    End Property
#End Region

End Class
End Namespace
