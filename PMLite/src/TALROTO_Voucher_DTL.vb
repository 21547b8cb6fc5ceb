' Holds one row of dbo.TALROTO20000 for LINQ to SQL. Each Column attribute ties a property to its
' private field, and the DataContext loads and reads those fields directly through Storage, so
' loading a row raises no events. Each setter compares the old and new value. Only on a real
' change does it raise PropertyChanging, write the field, then raise PropertyChanged with the
' property's name. The DataContext listens to PropertyChanging to copy the original values before
' the first edit, and those copies feed the WHERE clause of the later UPDATE or DELETE.
Option Strict On
Imports System.ComponentModel
Imports System.Data.Linq.Mapping

''' <summary>
''' Maps one detail line to dbo.TALROTO20000. TALROTO_Voucher_DTL_TEMP maps the same columns to
''' the _TEMP table, so any column change here must be repeated there. No column sets UpdateCheck or
''' IsVersion, so updates and deletes match on every original value. SubmitChanges throws
''' ChangeConflictException if the stored row changed since it was read.
''' </summary>
<Table(Name:="dbo.TALROTO20000")> _
 Class TALROTO_Voucher_DTL
    Implements INotifyPropertyChanging, INotifyPropertyChanged

#Region "Private Fields"
    ''' <summary>
    ''' First of the five key fields. VCHRNMBR, CNTRLTYP, SEQNUMBR, DSTSQNUM and LNITMSEQ together
    ''' form the identity the DataContext caches rows under, so two objects with the same five
    ''' values stand for one row.
    ''' </summary>
    Private _VCHRNMBR As String

    Private _CNTRLTYP As Short

    Private _CALLEDBY As Short
    Private _Billing_Type As Short
    Private _SEQNUMBR As Integer
    Private _DSTSQNUM As Integer
    Private _LNITMSEQ As Integer
    ''' <summary>
    ''' A new instance holds Date.MinValue here, which is below the lowest value SQL Server DateTime
    ''' accepts (1753-01-01), so GLPOSTDT must be set before an insert.
    ''' </summary>
    Private _GLPOSTDT As Date
    Private _OverRideGLPostDate As Byte
    Private _VNDDOCNM As String
    Private _Case_Number As String
    Private _Task_Code As String
    Private _Project_Component As String
    Private _PONUMBER As String
    Private _DEPRTMNT As String
    Private _NONINVEN As Short
    Private _Billing_Code As String
    Private _DSCRIPTN As String
    Private _AMNTOPST As Decimal
    Private _QUANTITY As Decimal
    Private _DECPLCUR As Short
    Private _DECPLQTY As Short
    Private _ACTINDX As Integer
    Private _Original_Line_Sequence As Integer
    Private _CB_ShowVendorToggle As Byte
    Private _NOTEINDX As Decimal

    ''' <summary>
    ''' Filled by LINQ to SQL from the server's identity value after insert; its value before then
    ''' is 0 and carries no meaning.
    ''' </summary>
    Private _DEX_ROW_ID As Integer

#End Region

    ''' <summary>
    ''' Sets nothing beyond the defaults: every String field starts as Nothing, numbers as 0, the
    ''' date as Date.MinValue. Each NOT NULL Char column therefore needs a value before the object
    ''' is inserted.
    ''' </summary>
    Public Sub New()
        MyBase.New()

    End Sub


    ''' <summary>
    ''' Char(21) is fixed length, so SQL Server pads stored values with trailing spaces and a row
    ''' read back returns them padded to 21 characters.
    ''' </summary>
    <Column(Storage:="_VCHRNMBR", DBType:="Char(21) NOT NULL", CanBeNull:=False, IsPrimaryKey:=True)> _
    Public Property VCHRNMBR() As String
        Get
            Return Me._VCHRNMBR
        End Get
        Set(ByVal value As String)
            ' String.Equals is ordinal and case-sensitive, and Nothing equals only Nothing.
            ' Setting "V100" on a row read as "V100" plus 17 spaces counts as a change, raises
            ' both events and marks the row for update.
            If (String.Equals(Me._VCHRNMBR, value) = False) Then
                ' Must come before the field is written: the change tracker copies the original
                ' values on this event, and a copy taken after the write would hold the new value
                ' and break the concurrency match.
                Me.SendPropertyChanging()
                Me._VCHRNMBR = value
                Me.SendPropertyChanged("VCHRNMBR")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Key column. Short matches SmallInt's range of -32768 to 32767. LINQ to SQL rejects a changed
    ''' identity member on a tracked object when changes are submitted, so key values are meant to
    ''' be set only before the object is attached or inserted.
    ''' </summary>
    <Column(Storage:="_CNTRLTYP", DBType:="SmallInt NOT NULL", IsPrimaryKey:=True)> _
    Public Property CNTRLTYP() As Short
        Get
            Return Me._CNTRLTYP
        End Get
        Set(ByVal value As Short)
            ' An equal value raises no event, so assigning the same number leaves the row
            ' unchanged and no UPDATE is generated for it.
            If ((Me._CNTRLTYP = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._CNTRLTYP = value
                Me.SendPropertyChanged("CNTRLTYP")
            End If
        End Set
    End Property

    <Column(Storage:="_CALLEDBY", DBType:="SmallInt NOT NULL")> _
    Public Property CALLEDBY() As Short
        Get
            Return Me._CALLEDBY
        End Get
        Set(ByVal value As Short)
            If ((Me._CALLEDBY = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._CALLEDBY = value
                Me.SendPropertyChanged("CALLEDBY")
            End If
        End Set
    End Property
    <Column(Storage:="_Billing_Type", DBType:="SmallInt NOT NULL")> _
    Public Property Billing_Type() As Short
        Get
            Return Me._Billing_Type
        End Get
        Set(ByVal value As Short)
            If ((Me._Billing_Type = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._Billing_Type = value
                Me.SendPropertyChanged("Billing_Type")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Key column. Together with DSTSQNUM and LNITMSEQ it tells apart the lines of one voucher and
    ''' control type.
    ''' </summary>
    <Column(Storage:="_SEQNUMBR", DBType:="Int NOT NULL", IsPrimaryKey:=True)> _
    Public Property SEQNUMBR() As Integer
        Get
            Return Me._SEQNUMBR
        End Get
        Set(ByVal value As Integer)
            If ((Me._SEQNUMBR = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._SEQNUMBR = value
                Me.SendPropertyChanged("SEQNUMBR")
            End If
        End Set
    End Property

    <Column(Storage:="_DSTSQNUM", DBType:="Int NOT NULL", IsPrimaryKey:=True)> _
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

    <Column(Storage:="_LNITMSEQ", DBType:="Int NOT NULL", IsPrimaryKey:=True)> _
    Public Property LNITMSEQ() As Integer
        Get
            Return Me._LNITMSEQ
        End Get
        Set(ByVal value As Integer)
            If ((Me._LNITMSEQ = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._LNITMSEQ = value
                Me.SendPropertyChanged("LNITMSEQ")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Maps to DateTime, whose range begins at 1753 and which stores time to about 3 ms, so
    ''' fractions finer than that are lost when the row is saved.
    ''' </summary>
    <Column(Storage:="_GLPOSTDT", DBType:="DateTime NOT NULL")> _
    Public Property GLPOSTDT() As Date
        Get
            Return Me._GLPOSTDT
        End Get
        Set(ByVal value As Date)
            ' Date.Compare looks only at ticks and ignores Kind, so a local and a UTC value with
            ' the same ticks count as equal and raise no event.
            If (Date.Compare(Me._GLPOSTDT, value) <> 0) Then
                Me.SendPropertyChanging()
                Me._GLPOSTDT = value
                Me.SendPropertyChanged("GLPOSTDT")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Byte matches TinyInt, so only 0 to 255 fit.
    ''' </summary>
    <Column(Storage:="_OverRideGLPostDate", DBType:="TinyInt NOT NULL")> _
    Public Property OverRideGLPostDate() As Byte
        Get
            Return Me._OverRideGLPostDate
        End Get
        Set(ByVal value As Byte)
            If ((Me._OverRideGLPostDate = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._OverRideGLPostDate = value
                Me.SendPropertyChanged("OverRideGLPostDate")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Fixed width of 21, padded like VCHRNMBR, so the same trailing-space comparison applies.
    ''' </summary>
    <Column(Storage:="_VNDDOCNM", DBType:="Char(21) NOT NULL", CanBeNull:=False)> _
    Public Property VNDDOCNM() As String
        Get
            Return Me._VNDDOCNM
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._VNDDOCNM, value) = False) Then
                Me.SendPropertyChanging()
                Me._VNDDOCNM = value
                Me.SendPropertyChanged("VNDDOCNM")
            End If
        End Set
    End Property

    <Column(Storage:="_Case_Number", DBType:="Char(31) NOT NULL", CanBeNull:=False)> _
    Public Property Case_Number() As String
        Get
            Return Me._Case_Number
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Case_Number, value) = False) Then
                Me.SendPropertyChanging()
                Me._Case_Number = value
                Me.SendPropertyChanged("Case_Number")
            End If
        End Set
    End Property

    <Column(Storage:="_Task_Code", DBType:="Char(15) NOT NULL", CanBeNull:=False)> _
    Public Property Task_Code() As String
        Get
            Return Me._Task_Code
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Task_Code, value) = False) Then
                Me.SendPropertyChanging()
                Me._Task_Code = value
                Me.SendPropertyChanged("Task_Code")
            End If
        End Set
    End Property

    <Column(Storage:="_Project_Component", DBType:="Char(31) NOT NULL", CanBeNull:=False)> _
    Public Property Project_Component() As String
        Get
            Return Me._Project_Component
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Project_Component, value) = False) Then
                Me.SendPropertyChanging()
                Me._Project_Component = value
                Me.SendPropertyChanged("Project_Component")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Char(17): a longer value does not fit the column, and a shorter one comes back padded to 17
    ''' characters.
    ''' </summary>
    <Column(Storage:="_PONUMBER", DBType:="Char(17) NOT NULL", CanBeNull:=False)> _
    Public Property PONUMBER() As String
        Get
            Return Me._PONUMBER
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PONUMBER, value) = False) Then
                Me.SendPropertyChanging()
                Me._PONUMBER = value
                Me.SendPropertyChanged("PONUMBER")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Only 7 characters wide, the narrowest Char column in the class.
    ''' </summary>
    <Column(Storage:="_DEPRTMNT", DBType:="Char(7) NOT NULL", CanBeNull:=False)> _
    Public Property DEPRTMNT() As String
        Get
            Return Me._DEPRTMNT
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._DEPRTMNT, value) = False) Then
                Me.SendPropertyChanging()
                Me._DEPRTMNT = value
                Me.SendPropertyChanged("DEPRTMNT")
            End If
        End Set
    End Property

    <Column(Storage:="_NONINVEN", DBType:="SmallInt NOT NULL")> _
    Public Property NONINVEN() As Short
        Get
            Return Me._NONINVEN
        End Get
        Set(ByVal value As Short)
            If ((Me._NONINVEN = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._NONINVEN = value
                Me.SendPropertyChanged("NONINVEN")
            End If
        End Set
    End Property

    <Column(Storage:="_Billing_Code", DBType:="Char(31) NOT NULL", CanBeNull:=False)> _
    Public Property Billing_Code() As String
        Get
            Return Me._Billing_Code
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Billing_Code, value) = False) Then
                Me.SendPropertyChanging()
                Me._Billing_Code = value
                Me.SendPropertyChanged("Billing_Code")
            End If
        End Set
    End Property

    <Column(Storage:="_DSCRIPTN", DBType:="Char(31) NOT NULL", CanBeNull:=False)> _
    Public Property DSCRIPTN() As String
        Get
            Return Me._DSCRIPTN
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._DSCRIPTN, value) = False) Then
                Me.SendPropertyChanging()
                Me._DSCRIPTN = value
                Me.SendPropertyChanged("DSCRIPTN")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Decimal(19,5) keeps 5 digits after the point and at most 14 before it.
    ''' </summary>
    <Column(Storage:="_AMNTOPST", DBType:="Decimal(19,5) NOT NULL")> _
    Public Property AMNTOPST() As Decimal
        Get
            Return Me._AMNTOPST
        End Get
        Set(ByVal value As Decimal)
            ' Decimal.Compare compares numeric value, not scale: 2.5 and 2.50000 compare equal, so
            ' reassigning a value read from the column with a different scale raises no event.
            If (Decimal.Compare(Me._AMNTOPST, value) <> 0) Then
                Me.SendPropertyChanging()
                Me._AMNTOPST = value
                Me.SendPropertyChanged("AMNTOPST")
            End If
        End Set
    End Property

    <Column(Storage:="_QUANTITY", DBType:="Decimal(19,5) NOT NULL")> _
    Public Property QUANTITY() As Decimal
        Get
            Return Me._QUANTITY
        End Get
        Set(ByVal value As Decimal)
            If (Decimal.Compare(Me._QUANTITY, value) <> 0) Then
                Me.SendPropertyChanging()
                Me._QUANTITY = value
                Me.SendPropertyChanged("QUANTITY")
            End If
        End Set
    End Property

    <Column(Storage:="_DECPLCUR", DBType:="SmallInt NOT NULL")> _
    Public Property DECPLCUR() As Short
        Get
            Return Me._DECPLCUR
        End Get
        Set(ByVal value As Short)
            If ((Me._DECPLCUR = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._DECPLCUR = value
                Me.SendPropertyChanged("DECPLCUR")
            End If
        End Set
    End Property

    <Column(Storage:="_DECPLQTY", DBType:="SmallInt NOT NULL")> _
    Public Property DECPLQTY() As Short
        Get
            Return Me._DECPLQTY
        End Get
        Set(ByVal value As Short)
            If ((Me._DECPLQTY = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._DECPLQTY = value
                Me.SendPropertyChanged("DECPLQTY")
            End If
        End Set
    End Property

    <Column(Storage:="_ACTINDX", DBType:="Int NOT NULL")> _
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

    <Column(Storage:="_Original_Line_Sequence", DBType:="Int NOT NULL")> _
    Public Property Original_Line_Sequence() As Integer
        Get
            Return Me._Original_Line_Sequence
        End Get
        Set(ByVal value As Integer)
            If ((Me._Original_Line_Sequence = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._Original_Line_Sequence = value
                Me.SendPropertyChanged("Original_Line_Sequence")
            End If
        End Set
    End Property

    <Column(Storage:="_CB_ShowVendorToggle", DBType:="TinyInt NOT NULL")> _
    Public Property CB_ShowVendorToggle() As Byte
        Get
            Return Me._CB_ShowVendorToggle
        End Get
        Set(ByVal value As Byte)
            If ((Me._CB_ShowVendorToggle = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._CB_ShowVendorToggle = value
                Me.SendPropertyChanged("CB_ShowVendorToggle")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored as Decimal(19,5), so the property is Decimal rather than an integer type and follows
    ''' the same numeric comparison as the amounts.
    ''' </summary>
    <Column(Storage:="_NOTEINDX", DBType:="Decimal(19,5) NOT NULL")> _
    Public Property NOTEINDX() As Decimal
        Get
            Return Me._NOTEINDX
        End Get
        Set(ByVal value As Decimal)
            If (Decimal.Compare(Me._NOTEINDX, value) <> 0) Then
                Me.SendPropertyChanging()
                Me._NOTEINDX = value
                Me.SendPropertyChanged("NOTEINDX")
            End If
        End Set
    End Property

    ''' <summary>
    ''' IsDbGenerated keeps this column out of the INSERT, so any value set before insert is
    ''' ignored. AutoSync.Always makes LINQ to SQL read the column back after every insert and
    ''' update.
    ''' </summary>
    <Column(Storage:="_DEX_ROW_ID", AutoSync:=AutoSync.Always, DBType:="Int NOT NULL IDENTITY", IsDbGenerated:=True)> _
    Public Property DEX_ROW_ID() As Integer
        Get
            Return Me._DEX_ROW_ID
        End Get
        Set(ByVal value As Integer)
            ' The value read back after insert is written through Storage straight to the field,
            ' so it raises no events. Only a direct assignment by code runs this setter.
            If ((Me._DEX_ROW_ID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._DEX_ROW_ID = value
                Me.SendPropertyChanged("DEX_ROW_ID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Raised with an empty property name; its listeners learn only that some property of this
    ''' object is about to change.
    ''' </summary>
    Public Event PropertyChanging As PropertyChangingEventHandler _
        Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler _
        Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Overridable, so a derived class that overrides this without raising the event would stop the
    ''' tracker from copying originals.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        ' PropertyChangingEvent is the hidden delegate field VB declares for the event, and it is
        ' Nothing while no handler is attached, so nothing is raised then.
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Builds new arguments on each call because each call carries a different property name,
    ''' unlike the changing event.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    ''' <summary>
    ''' One shared instance serves every object and every setter, since an empty name never varies;
    ''' it avoids an allocation on each change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
End Class
