' Holds the fields of one SOP line as plain properties, each backed by a private field. There is
' no validation, and no defaults beyond those of the type (Nothing for strings, zero for numbers,
' Date's minimum value for the date).
Namespace SOP
''' <summary>
''' ComClass makes the compiler expose the public properties to COM clients. It relies on the
''' implicit public parameterless constructor that COM creation needs.
''' </summary>
<ComClass()> _
Public Class SopRecord

#Region "Class Variables"

    Private _sopnumber As String
    Private _soptype As Short
    Private _projectnumber As String
    Private _linesequence As Integer
    Private _sequence As Integer
    ''' <summary>
    ''' Backing field of GLPostDate.
    ''' </summary>
    Private _glostdate As Date
    Private _unitcost As Decimal
    Private _extendedprice As Decimal
    Private _quantity As Decimal
    Private _description As String
    Private _distsequence As Integer

#End Region

#Region "Properties"

    ''' <summary>
    ''' DistSequence, Sequence and LineSequence are three separate integers; nothing in this class
    ''' relates them.
    ''' </summary>
    Public Property DistSequence() As Integer
        Get
            Return _distsequence
        End Get
        Set(value As Integer)
            _distsequence = value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return _description
        End Get
        Set(value As String)
            _description = value
        End Set
    End Property

    ''' <summary>
    ''' Quantity, ExtendedPrice and UnitCost are stored exactly as given. No rounding, and no
    ''' relation between them, is enforced here.
    ''' </summary>
    Public Property Quantity() As Decimal
        Get
            Return _quantity
        End Get
        Set(value As Decimal)
            _quantity = value
        End Set
    End Property

    Public Property ExtendedPrice() As Decimal
        Get
            Return _extendedprice
        End Get
        Set(value As Decimal)
            _extendedprice = value
        End Set
    End Property

    Public Property UnitCost() As Decimal
        Get
            Return _unitcost
        End Get
        Set(value As Decimal)
            _unitcost = value
        End Set
    End Property

    Public Property GLPostDate() As Date
        Get
            Return _glostdate
        End Get
        Set(value As Date)
            _glostdate = value
        End Set
    End Property

    Public Property Sequence() As Integer
        Get
            Return _sequence
        End Get
        Set(value As Integer)
            _sequence = value
        End Set
    End Property

    Public Property LineSequence() As Integer
        Get
            Return _linesequence
        End Get
        Set(value As Integer)
            _linesequence = value
        End Set
    End Property

    Public Property ProjectNumber() As String
        Get
            Return _projectnumber
        End Get
        Set(value As String)
            _projectnumber = value
        End Set
    End Property

    Public Property SopType() As Short
        Get
            Return _soptype
        End Get
        Set(value As Short)
            _soptype = value
        End Set
    End Property

    Public Property SopNumber() As String
        Get
            Return _sopnumber
        End Get
        Set(value As String)
            _sopnumber = value
        End Set
    End Property

#End Region

End Class
End Namespace
