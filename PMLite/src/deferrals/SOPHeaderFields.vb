' Holds the values of one SOP document header, keyed by SOPNumber and SopType, plus identifying
' numbers and several amounts. GetNextTALROTOVoucherLineSequenceNumber takes it ByRef, reads only
' SOPNumber and SopType, and changes nothing. A new instance has SOPNumber Nothing, so that lookup
' rejects it until the number is set.
Namespace deferrals
Friend Class SOPHeaderFields

#Region "Constructors"
    Public Sub New()

    End Sub
#End Region

#Region "Fields"
    ''' <summary>
    ''' GetNextTALROTOVoucherLineSequenceNumber rejects a Nothing or empty SOPNumber and trims it
    ''' before the lookup.
    ''' </summary>
    Private _sopnumber As String
    ''' <summary>
    ''' This is a Short, so it holds only -32768 to 32767. The lookup passes it unchanged as the
    ''' second argument, where the voucher overload passes an Integer.
    ''' </summary>
    Private _soptype As Short
    Private _calledby As Integer
    Private _vendordocument As String
    Private _ponumber As String
    Private _SalesAmount As Decimal
    Private _traddiscount As Decimal
    Private _freightamount As Decimal
    Private _miscamount As Decimal
    Private _taxamount As Decimal
#End Region

#Region "Public Properties"

    Public Property TaxAmount() As Decimal
        Get
            Return _taxamount
        End Get
        Set(ByVal value As Decimal)
            _taxamount = value
        End Set
    End Property

    Public Property MiscAmount() As Decimal
        Get
            Return _miscamount
        End Get
        Set(ByVal value As Decimal)
            _miscamount = value
        End Set
    End Property

    Public Property FreightAmount() As Decimal
        Get
            Return _freightamount
        End Get
        Set(ByVal value As Decimal)
            _freightamount = value
        End Set
    End Property

    Public Property TradeDiscAmount() As Decimal
        Get
            Return _traddiscount
        End Get
        Set(ByVal value As Decimal)
            _traddiscount = value
        End Set
    End Property

    Public Property SalesAmount() As Decimal
        Get
            Return _SalesAmount
        End Get
        Set(ByVal value As Decimal)
            _SalesAmount = value
        End Set
    End Property

    Public Property PONumber() As String
        Get
            Return _ponumber
        End Get
        Set(ByVal value As String)
            _ponumber = value
        End Set
    End Property

    Public Property VendorDocNumber() As String
        Get
            Return _vendordocument
        End Get
        Set(ByVal value As String)
            _vendordocument = value
        End Set
    End Property

    Public Property CalledBy() As Integer
        Get
            Return _calledby
        End Get
        Set(ByVal value As Integer)
            _calledby = value
        End Set
    End Property

    Public Property SopType() As Short
        Get
            Return _soptype
        End Get
        Set(ByVal value As Short)
            _soptype = value
        End Set
    End Property

    ''' <summary>
    ''' A value such as "  " passes the emptiness check in that lookup but is trimmed to an empty
    ''' string before the query runs.
    ''' </summary>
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
