' Holds one row of dbo.TALROTO20000_TEMP for LINQ to SQL, with the same field, key and setter
' layout as TALROTO_Voucher_DTL. LINQ to SQL fills and reads the private fields through Storage,
' bypassing the setters and their events. Each setter raises PropertyChanging, writes, then raises
' PropertyChanged, and does so only when the value really differs. The DataContext takes its
' snapshot of original values on that first PropertyChanging, and it compares against that
' snapshot when it updates or deletes the row.
Option Strict On
Imports System.ComponentModel
Imports System.Data.Linq.Mapping

''' <summary>
''' Same columns, key and types as TALROTO_Voucher_DTL, mapped to dbo.TALROTO20000_TEMP. LINQ to
''' SQL binds each class to one table, so the two mappings must be changed together. With no
''' UpdateCheck or IsVersion set, every column takes part in optimistic concurrency. SubmitChanges
''' throws ChangeConflictException when the stored row no longer matches the values read.
''' </summary>
<Table(Name:="dbo.TALROTO20000_TEMP")> _
 Class TALROTO_Voucher_DTL_TEMP
    Implements INotifyPropertyChanging, INotifyPropertyChanged

#Region "Private Fields"
    ''' <summary>
    ''' One of five key fields, with CNTRLTYP, SEQNUMBR, DSTSQNUM and LNITMSEQ. The DataContext keys
    ''' its identity cache on all five, so loading the same five values twice yields the same
    ''' object.
    ''' </summary>
    Private _VCHRNMBR As String

    Private _CNTRLTYP As Short

    Private _CALLEDBY As Short
    Private _Billing_Type As Short
    Private _SEQNUMBR As Integer
    Private _DSTSQNUM As Integer
    Private _LNITMSEQ As Integer
    ''' <summary>
    ''' Starts at Date.MinValue, outside the DateTime column's range, so an insert fails unless
    ''' GLPOSTDT is assigned first.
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
    ''' Zero until an insert; afterwards it holds the identity the server assigned.
    ''' </summary>
    Private _DEX_ROW_ID As Integer

#End Region

    ''' <summary>
    ''' Only calls the base constructor. String fields stay Nothing until assigned, though their
    ''' columns are NOT NULL.
    ''' </summary>
    Public Sub New()
        MyBase.New()

    End Sub


    ''' <summary>
    ''' Char(21) pads stored values, so a VCHRNMBR read from this table ends with spaces up to 21
    ''' characters.
    ''' </summary>
    <Column(Storage:="_VCHRNMBR", DBType:="Char(21) NOT NULL", CanBeNull:=False, IsPrimaryKey:=True)> _
    Public Property VCHRNMBR() As String
        Get
            Return Me._VCHRNMBR
        End Get
        Set(ByVal value As String)
            ' Ordinal comparison: "v100" against a stored "V100" differs by case, and any unpadded
            ' value against a padded one differs by length, so both count as changes.
            If (String.Equals(Me._VCHRNMBR, value) = False) Then
                ' Raised while the field still holds the old value, so the tracker's copy of the
                ' original is correct.
                Me.SendPropertyChanging()
                Me._VCHRNMBR = value
                Me.SendPropertyChanged("VCHRNMBR")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Key column, held as Short to match SmallInt. Changing it on an object the DataContext
    ''' already tracks is rejected when changes are submitted.
    ''' </summary>
    <Column(Storage:="_CNTRLTYP", DBType:="SmallInt NOT NULL", IsPrimaryKey:=True)> _
    Public Property CNTRLTYP() As Short
        Get
            Return Me._CNTRLTYP
        End Get
        Set(ByVal value As Short)
            ' Assigning the current value is a no-op, so the row is not marked dirty.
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
    ''' Key column. Each combination of the five keys must be unique in the table.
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
    ''' DateTime keeps about 3 ms precision, so a value with finer ticks comes back slightly
    ''' different after a save and reload.
    ''' </summary>
    <Column(Storage:="_GLPOSTDT", DBType:="DateTime NOT NULL")> _
    Public Property GLPOSTDT() As Date
        Get
            Return Me._GLPOSTDT
        End Get
        Set(ByVal value As Date)
            ' Compares ticks only; DateTimeKind plays no part in deciding whether a change
            ' occurred.
            If (Date.Compare(Me._GLPOSTDT, value) <> 0) Then
                Me.SendPropertyChanging()
                Me._GLPOSTDT = value
                Me.SendPropertyChanged("GLPOSTDT")
            End If
        End Set
    End Property

    ''' <summary>
    ''' TinyInt column, so the Byte range of 0 to 255 covers it exactly.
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
    ''' Padded to 21 characters on storage, like VCHRNMBR.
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
    ''' At most 17 characters are stored; shorter values come back padded.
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
    ''' Holds at most 7 characters.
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
    ''' Decimal(19,5): 5 decimal places and up to 14 integer digits.
    ''' </summary>
    <Column(Storage:="_AMNTOPST", DBType:="Decimal(19,5) NOT NULL")> _
    Public Property AMNTOPST() As Decimal
        Get
            Return Me._AMNTOPST
        End Get
        Set(ByVal value As Decimal)
            ' Compares by value, so 10 and 10.00000 are equal and setting one over the other
            ' raises nothing.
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
    ''' A Decimal(19,5) column, so it uses the same value comparison as the amount fields.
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
    ''' The server assigns this identity; LINQ to SQL leaves it out of the INSERT and, through
    ''' AutoSync.Always, reloads it after each insert and update.
    ''' </summary>
    <Column(Storage:="_DEX_ROW_ID", AutoSync:=AutoSync.Always, DBType:="Int NOT NULL IDENTITY", IsDbGenerated:=True)> _
    Public Property DEX_ROW_ID() As Integer
        Get
            Return Me._DEX_ROW_ID
        End Get
        Set(ByVal value As Integer)
            ' The reloaded value goes straight into the field through Storage and skips this
            ' setter; only code that assigns the property raises events here.
            If ((Me._DEX_ROW_ID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._DEX_ROW_ID = value
                Me.SendPropertyChanged("DEX_ROW_ID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Listeners get an empty property name, so this signals that the object is about to change,
    ''' not which property will change.
    ''' </summary>
    Public Event PropertyChanging As PropertyChangingEventHandler _
        Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler _
        Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' A derived class may override this; the override must still raise PropertyChanging, or the
    ''' tracker gets no chance to copy originals.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        ' PropertyChangingEvent is VB's hidden backing field for the event and is Nothing when no
        ' handler has subscribed.
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Creates fresh arguments on each call because each one names the property that changed.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    ''' <summary>
    ''' Shared by all instances; because the name is always empty, one instance serves every setter
    ''' without a new allocation on each change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
End Class
