' Maps each row of table dbo.PP000100 to one object through LINQ to SQL attribute mapping, one
' property per column, with a primary key made of five columns: PP_Module, PP_Record_Type,
' PP_Document_Number, PP_Sequencer and PPOFFSEQ. Every setter follows the same path: it compares
' the stored value with the new one and acts only on a difference. It then raises
' PropertyChanging, assigns the field, and raises PropertyChanged with the property's name. Those
' two events, raised through SendPropertyChanging and SendPropertyChanged, are how a tracking
' DataContext learns which objects need an UPDATE. DEX_ROW_ID is the one column the database fills
' in itself.
Imports System.Data.Linq.Mapping
Imports System.ComponentModel
Imports System.Data.Linq

<Table(Name:="dbo.PP000100")> _
Friend Class DefWorkHeader
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' One shared args object is raised for every property's changing notification, so nothing is
    ''' allocated per change, and a PropertyChanging handler cannot learn from the args which
    ''' property is about to change; PropertyChanged instead gets a fresh args object naming the
    ''' property.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' Each backing field is the Storage named in its Column attribute, so LINQ to SQL writes
    ''' loaded values straight into the field without going through the setter and without raising
    ''' change events.
    ''' </summary>
    Private _PP_Module As Short

    Private _PP_Record_Type As Short

    Private _PP_Document_Number As String

    Private _PP_Sequencer As Integer

    Private _PPOFFSEQ As Integer

    Private _VCHRNMBR As String

    Private _CNTRLTYP As Short

    Private _DSTSQNUM As Integer

    Private _STRTNGDT As Date

    Private _ENDINGDT As Date

    Private _OFFACCT As Integer

    Private _ACTINDX As Integer

    Private _PP_Deferred_BC_Index As Integer

    Private _PP_Deferrals_Transfer_In As Integer

    Private _PP_Recognition_Index As Integer

    Private _TRXAMNT As Decimal

    Private _REFRENCE As String

    Private _USERID As String

    Private _POSTING As Byte

    Private _IntegerValue As Short

    Private _PP_Calculation_Method As Short

    Private _PP_Miscellaneous_Periods As Short

    Private _NOTEINDX As Decimal

    Private _JRNENTRY As Integer

    Private _DEX_ROW_ID As Integer

    ''' <summary>
    ''' A new instance keeps the type defaults: numbers are 0, dates are Date.MinValue and the
    ''' string fields are Nothing, while every mapped column is NOT NULL, so the strings must be set
    ''' before the object is inserted; Date.MinValue also lies below the range SQL Server's datetime
    ''' type accepts, so STRTNGDT and ENDINGDT need real dates before insert.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' PP_Module is one of five IsPrimaryKey columns; LINQ to SQL identifies the object by all five
    ''' together, using them in the WHERE clause of updates and deletes and in its identity cache,
    ''' so two objects with the same five values stand for the same row, and LINQ to SQL rejects a
    ''' changed key member on an object it already tracks when changes are submitted.
    ''' </summary>
    <Column(Storage:="_PP_Module", DbType:="SmallInt NOT NULL", IsPrimaryKey:=True)> _
    Public Property PP_Module() As Short
        Get
            Return Me._PP_Module
        End Get
        Set(ByVal value As Short)
            ' Equal values return without any event, so assigning 3 over 3 does not mark the
            ' object changed, while 3 over 4 raises PropertyChanging, stores 3, then raises
            ' PropertyChanged("PP_Module").
            If ((Me._PP_Module = value) _
                        = False) Then
                ' PropertyChanging must come before the assignment: for an entity implementing
                ' INotifyPropertyChanging, LINQ to SQL copies the original values when this event
                ' fires, so raising it after the field changed would record the new value as the
                ' original and the change could drop out of the UPDATE.
                Me.SendPropertyChanging()
                Me._PP_Module = value
                Me.SendPropertyChanged("PP_Module")
            End If
        End Set
    End Property

    <Column(Storage:="_PP_Record_Type", DbType:="SmallInt NOT NULL", IsPrimaryKey:=True)> _
    Public Property PP_Record_Type() As Short
        Get
            Return Me._PP_Record_Type
        End Get
        Set(ByVal value As Short)
            If ((Me._PP_Record_Type = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._PP_Record_Type = value
                Me.SendPropertyChanged("PP_Record_Type")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Char(21) is fixed width, so SQL Server pads stored values with trailing spaces to 21
    ''' characters and values read back carry that padding.
    ''' </summary>
    <Column(Storage:="_PP_Document_Number", DbType:="Char(21) NOT NULL", CanBeNull:=False, IsPrimaryKey:=True)> _
    Public Property PP_Document_Number() As String
        Get
            Return Me._PP_Document_Number
        End Get
        Set(ByVal value As String)
            ' String.Equals here is ordinal and case-sensitive and treats two Nothing values as
            ' equal, so "ABC" over "abc" counts as a change, as does "ABC" over the padded value
            ' read from the column, while Nothing over Nothing raises no events.
            If (String.Equals(Me._PP_Document_Number, value) = False) Then
                Me.SendPropertyChanging()
                Me._PP_Document_Number = value
                Me.SendPropertyChanged("PP_Document_Number")
            End If
        End Set
    End Property

    <Column(Storage:="_PP_Sequencer", DbType:="Int NOT NULL", IsPrimaryKey:=True)> _
    Public Property PP_Sequencer() As Integer
        Get
            Return Me._PP_Sequencer
        End Get
        Set(ByVal value As Integer)
            If ((Me._PP_Sequencer = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._PP_Sequencer = value
                Me.SendPropertyChanged("PP_Sequencer")
            End If
        End Set
    End Property

    <Column(Storage:="_PPOFFSEQ", DbType:="Int NOT NULL", IsPrimaryKey:=True)> _
    Public Property PPOFFSEQ() As Integer
        Get
            Return Me._PPOFFSEQ
        End Get
        Set(ByVal value As Integer)
            If ((Me._PPOFFSEQ = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._PPOFFSEQ = value
                Me.SendPropertyChanged("PPOFFSEQ")
            End If
        End Set
    End Property

    <Column(Storage:="_VCHRNMBR", DbType:="Char(21) NOT NULL", CanBeNull:=False)> _
    Public Property VCHRNMBR() As String
        Get
            Return Me._VCHRNMBR
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._VCHRNMBR, value) = False) Then
                Me.SendPropertyChanging()
                Me._VCHRNMBR = value
                Me.SendPropertyChanged("VCHRNMBR")
            End If
        End Set
    End Property

    <Column(Storage:="_CNTRLTYP", DbType:="SmallInt NOT NULL")> _
    Public Property CNTRLTYP() As Short
        Get
            Return Me._CNTRLTYP
        End Get
        Set(ByVal value As Short)
            If ((Me._CNTRLTYP = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._CNTRLTYP = value
                Me.SendPropertyChanged("CNTRLTYP")
            End If
        End Set
    End Property

    <Column(Storage:="_DSTSQNUM", DbType:="Int NOT NULL")> _
    Public Property DSTSQNUM() As Integer
        Get
            Return Me._DSTSQNUM
        End Get
        Set(ByVal value As Integer)
            If ((Me._DSTSQNUM = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._DSTSQNUM = value
                Me.SendPropertyChanged("DSTSQNUM")
            End If
        End Set
    End Property

    ''' <summary>
    ''' LINQ to SQL includes this column in the INSERT, so the date set here before inserting is
    ''' what gets stored.
    ''' </summary>
    <Column(Storage:="_STRTNGDT", DbType:="DateTime NOT NULL")> _
    Public Property STRTNGDT() As Date
        Get
            Return Me._STRTNGDT
        End Get
        Set(ByVal value As Date)
            ' The empty Then branch makes an equal date a no-op; Date.Compare looks at ticks only,
            ' so two dates with the same ticks but a different Kind count as equal and raise no
            ' events.
            If (Date.Compare(Me._STRTNGDT, value) = 0) Then
            Else
                Me.SendPropertyChanging()
                Me._STRTNGDT = value
                Me.SendPropertyChanged("STRTNGDT")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same handling as STRTNGDT: on insert the value set here is the one stored.
    ''' </summary>
    <Column(Storage:="_ENDINGDT", DbType:="DateTime NOT NULL")> _
    Public Property ENDINGDT() As Date
        Get
            Return Me._ENDINGDT
        End Get
        Set(ByVal value As Date)
            If (Date.Compare(Me._ENDINGDT, value) = 0) Then
            Else
                Me.SendPropertyChanging()
                Me._ENDINGDT = value
                Me.SendPropertyChanged("ENDINGDT")
            End If
        End Set
    End Property

    <Column(Storage:="_OFFACCT", DbType:="Int NOT NULL")> _
    Public Property OFFACCT() As Integer
        Get
            Return Me._OFFACCT
        End Get
        Set(ByVal value As Integer)
            If ((Me._OFFACCT = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._OFFACCT = value
                Me.SendPropertyChanged("OFFACCT")
            End If
        End Set
    End Property

    <Column(Storage:="_ACTINDX", DbType:="Int NOT NULL")> _
    Public Property ACTINDX() As Integer
        Get
            Return Me._ACTINDX
        End Get
        Set(ByVal value As Integer)
            If ((Me._ACTINDX = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._ACTINDX = value
                Me.SendPropertyChanged("ACTINDX")
            End If
        End Set
    End Property

    <Column(Storage:="_PP_Deferred_BC_Index", DbType:="Int NOT NULL")> _
    Public Property PP_Deferred_BC_Index() As Integer
        Get
            Return Me._PP_Deferred_BC_Index
        End Get
        Set(ByVal value As Integer)
            If ((Me._PP_Deferred_BC_Index = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._PP_Deferred_BC_Index = value
                Me.SendPropertyChanged("PP_Deferred_BC_Index")
            End If
        End Set
    End Property

    <Column(Storage:="_PP_Deferrals_Transfer_In", DbType:="Int NOT NULL")> _
    Public Property PP_Deferrals_Transfer_In() As Integer
        Get
            Return Me._PP_Deferrals_Transfer_In
        End Get
        Set(ByVal value As Integer)
            If ((Me._PP_Deferrals_Transfer_In = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._PP_Deferrals_Transfer_In = value
                Me.SendPropertyChanged("PP_Deferrals_Transfer_In")
            End If
        End Set
    End Property

    <Column(Storage:="_PP_Recognition_Index", DbType:="Int NOT NULL")> _
    Public Property PP_Recognition_Index() As Integer
        Get
            Return Me._PP_Recognition_Index
        End Get
        Set(ByVal value As Integer)
            If ((Me._PP_Recognition_Index = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._PP_Recognition_Index = value
                Me.SendPropertyChanged("PP_Recognition_Index")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Decimal(19,5) keeps five digits after the point and fourteen before it.
    ''' </summary>
    <Column(Storage:="_TRXAMNT", DbType:="Decimal(19,5) NOT NULL")> _
    Public Property TRXAMNT() As Decimal
        Get
            Return Me._TRXAMNT
        End Get
        Set(ByVal value As Decimal)
            ' Decimal.Compare ignores scale, so 1.00 over 1.0 counts as equal: no events are
            ' raised and the field keeps its old scale.
            If (Decimal.Compare(Me._TRXAMNT, value) = 0) Then
            Else
                Me.SendPropertyChanging()
                Me._TRXAMNT = value
                Me.SendPropertyChanged("TRXAMNT")
            End If
        End Set
    End Property

    <Column(Storage:="_REFRENCE", DbType:="Char(31) NOT NULL", CanBeNull:=False)> _
    Public Property REFRENCE() As String
        Get
            Return Me._REFRENCE
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._REFRENCE, value) = False) Then
                Me.SendPropertyChanging()
                Me._REFRENCE = value
                Me.SendPropertyChanged("REFRENCE")
            End If
        End Set
    End Property

    <Column(Storage:="_USERID", DbType:="Char(15) NOT NULL", CanBeNull:=False)> _
    Public Property USERID() As String
        Get
            Return Me._USERID
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._USERID, value) = False) Then
                Me.SendPropertyChanging()
                Me._USERID = value
                Me.SendPropertyChanged("USERID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' TinyInt holds 0 to 255, the same range as Byte, so every Byte value fits the column.
    ''' </summary>
    <Column(Storage:="_POSTING", DbType:="TinyInt NOT NULL")> _
    Public Property POSTING() As Byte
        Get
            Return Me._POSTING
        End Get
        Set(ByVal value As Byte)
            If ((Me._POSTING = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._POSTING = value
                Me.SendPropertyChanged("POSTING")
            End If
        End Set
    End Property

    <Column(Storage:="_IntegerValue", DbType:="SmallInt NOT NULL")> _
    Public Property IntegerValue() As Short
        Get
            Return Me._IntegerValue
        End Get
        Set(ByVal value As Short)
            If ((Me._IntegerValue = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._IntegerValue = value
                Me.SendPropertyChanged("IntegerValue")
            End If
        End Set
    End Property

    <Column(Storage:="_PP_Calculation_Method", DbType:="SmallInt NOT NULL")> _
    Public Property PP_Calculation_Method() As Short
        Get
            Return Me._PP_Calculation_Method
        End Get
        Set(ByVal value As Short)
            If ((Me._PP_Calculation_Method = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._PP_Calculation_Method = value
                Me.SendPropertyChanged("PP_Calculation_Method")
            End If
        End Set
    End Property

    <Column(Storage:="_PP_Miscellaneous_Periods", DbType:="SmallInt NOT NULL")> _
    Public Property PP_Miscellaneous_Periods() As Short
        Get
            Return Me._PP_Miscellaneous_Periods
        End Get
        Set(ByVal value As Short)
            If ((Me._PP_Miscellaneous_Periods = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._PP_Miscellaneous_Periods = value
                Me.SendPropertyChanged("PP_Miscellaneous_Periods")
            End If
        End Set
    End Property

    <Column(Storage:="_NOTEINDX", DbType:="Decimal(19,5) NOT NULL")> _
    Public Property NOTEINDX() As Decimal
        Get
            Return Me._NOTEINDX
        End Get
        Set(ByVal value As Decimal)
            If (Decimal.Compare(Me._NOTEINDX, value) = 0) Then
            Else
                Me.SendPropertyChanging()
                Me._NOTEINDX = value
                Me.SendPropertyChanged("NOTEINDX")
            End If
        End Set
    End Property

    <Column(Storage:="_JRNENTRY", DbType:="Int NOT NULL")> _
    Public Property JRNENTRY() As Integer
        Get
            Return Me._JRNENTRY
        End Get
        Set(ByVal value As Integer)
            If ((Me._JRNENTRY = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._JRNENTRY = value
                Me.SendPropertyChanged("JRNENTRY")
            End If
        End Set
    End Property

    ''' <summary>
    ''' IsDbGenerated with IDENTITY means LINQ to SQL leaves this column out of the INSERT and reads
    ''' the value the database produced back into _DEX_ROW_ID afterwards; AutoSync.Always also
    ''' reloads it after each update. It is not a key member, so it plays no part in identifying the
    ''' object.
    ''' </summary>
    <Column(Storage:="_DEX_ROW_ID", AutoSync:=AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=True)> _
    Public Property DEX_ROW_ID() As Integer
        Get
            Return Me._DEX_ROW_ID
        End Get
        Set(ByVal value As Integer)
            If ((Me._DEX_ROW_ID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._DEX_ROW_ID = value
                Me.SendPropertyChanged("DEX_ROW_ID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Both events are raised only by the two Send methods below, and those are called only from
    ''' setters whose value actually differs.
    ''' </summary>
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Overridable, so a derived class can add work to each change; every setter calls it before
    ''' assigning the field.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        ' PropertyChangingEvent is the hidden delegate field VB creates behind the event; it is
        ' Nothing while no handler is attached, and then nothing is raised.
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Called after the field is assigned, so a handler reading the property sees the new value;
    ''' the name passed must match the property's own name, because handlers go by it.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            ' A new args object is built only when at least one handler is attached.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
