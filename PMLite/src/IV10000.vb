' Maps rows of the SQL Server table dbo.IV10000 to objects for LINQ to SQL, one property per
' column. Every setter follows the same pattern: it compares the new value with the backing field
' and, only if they differ, raises PropertyChanging, assigns the field, then raises
' PropertyChanged with the property's name. The DataContext change tracker depends on that order
' to record original values before an edit. BACHNUMB, BCHSOURC, IVDOCNBR and IVDOCTYP together
' form the primary key. DEX_ROW_ID is produced by the database and copied back into the object
' after saves.
Option Strict On
Option Explicit On
Imports System.ComponentModel
Imports System.Data.Linq.Mapping
''' <summary>
''' Friend limits the entity to this assembly, while the Table attribute binds the class to the
''' dbo.IV10000 table for any DataContext that queries it.
''' </summary>
<Table(Name:="dbo.IV10000")> _
Friend Class IV10000
    Implements INotifyPropertyChanging, INotifyPropertyChanged

#Region "Private Fields"

    ''' <summary>
    ''' Shared and reused by every setter, so no allocation happens per change; because its property
    ''' name is empty, PropertyChanging listeners learn only that some property is about to change,
    ''' not which one.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' Each backing field is named in a Column Storage setting, so LINQ to SQL fills it directly
    ''' when loading a row; no change events fire during materialization.
    ''' </summary>
    Private _BACHNUMB As String

    Private _BCHSOURC As String

    Private _IVDOCNBR As String

    Private _RCDOCNUM As String

    Private _IVDOCTYP As Short

    Private _DOCDATE As Date

    Private _MODIFDT As Date

    Private _MDFUSRID As String

    Private _POSTEDDT As Date

    Private _PTDUSRID As String

    Private _GLPOSTDT As Date

    Private _PSTGSTUS As Short

    Private _TRXQTYTL As Decimal

    Private _IVWHRMSG As System.Data.Linq.Binary

    Private _NOTEINDX As Decimal

    Private _SRCRFRNCNMBR As String

    Private _SOURCEINDICATOR As Short

    Private _DEX_ROW_TS As Date

    Private _DEX_ROW_ID As Integer

#End Region

    ''' <summary>
    ''' LINQ to SQL needs this parameterless constructor to materialize rows. Fields keep their
    ''' defaults: strings are Nothing and dates are Date.MinValue, which the NOT NULL Char columns
    ''' and SQL Server DateTime (starting at 1753) reject, so callers must set them before
    ''' inserting.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' This is one of four composite-key columns. Char(15) is fixed-width, so values read back
    ''' carry trailing spaces; because String.Equals is ordinal, "B1" and "B1" padded to 15 count as
    ''' different and raise events.
    ''' </summary>
    <Column(Storage:="_BACHNUMB", DbType:="Char(15) NOT NULL", CanBeNull:=False, IsPrimaryKey:=True)> _
    Public Property BACHNUMB As String
        Get
            Return Me._BACHNUMB
        End Get
        Set(value As String)
            ' The shared String.Equals accepts Nothing on either side; assigning the current value
            ' raises nothing, so the tracker is not told of an edit.
            If (String.Equals(Me._BACHNUMB, value) = False) Then
                ' PropertyChanging must run before the field is overwritten, because the change
                ' tracker uses it to snapshot the original values; swapping these lines would
                ' record the new value as the original.
                Me.SendPropertyChanging()
                Me._BACHNUMB = value
                ' The name passed here must match the property name exactly, or data bindings
                ' listening for this property will not refresh.
                Me.SendPropertyChanged("BACHNUMB")
            End If
        End Set
    End Property

    <Column(Storage:="_BCHSOURC", DbType:="Char(15) NOT NULL", CanBeNull:=False, IsPrimaryKey:=True)> _
    Public Property BCHSOURC As String
        Get
            Return Me._BCHSOURC
        End Get
        Set(value As String)
            If (String.Equals(Me._BCHSOURC, value) = False) Then
                Me.SendPropertyChanging()
                Me._BCHSOURC = value
                Me.SendPropertyChanged("BCHSOURC")
            End If
        End Set
    End Property

    <Column(Storage:="_IVDOCNBR", DbType:="Char(17) NOT NULL", CanBeNull:=False, IsPrimaryKey:=True)> _
    Public Property IVDOCNBR As String
        Get
            Return Me._IVDOCNBR
        End Get
        Set(value As String)
            If (String.Equals(Me._IVDOCNBR, value) = False) Then
                Me.SendPropertyChanging()
                Me._IVDOCNBR = value
                Me.SendPropertyChanged("IVDOCNBR")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This column is not part of the key, so changing it updates the row in place instead of
    ''' changing the row's identity.
    ''' </summary>
    <Column(Storage:="_RCDOCNUM", DbType:="Char(21) NOT NULL", CanBeNull:=False)> _
    Public Property RCDOCNUM As String
        Get
            Return Me._RCDOCNUM
        End Get
        Set(value As String)
            If (String.Equals(Me._RCDOCNUM, value) = False) Then
                Me.SendPropertyChanging()
                Me._RCDOCNUM = value
                Me.SendPropertyChanged("RCDOCNUM")
            End If
        End Set
    End Property

    ''' <summary>
    ''' CanBeNull is omitted here since a Short can never be Nothing; this is the only non-string
    ''' column in the key.
    ''' </summary>
    <Column(Storage:="_IVDOCTYP", DbType:="SmallInt NOT NULL", IsPrimaryKey:=True)> _
    Public Property IVDOCTYP As Short
        Get
            Return Me._IVDOCTYP
        End Get
        Set(value As Short)
            If ((Me._IVDOCTYP = value) = False) Then
                Me.SendPropertyChanging()
                Me._IVDOCTYP = value
                Me.SendPropertyChanged("IVDOCTYP")
            End If
        End Set
    End Property

    <Column(Storage:="_DOCDATE", DbType:="DateTime NOT NULL")> _
    Public Property DOCDATE As Date
        Get
            Return Me._DOCDATE
        End Get
        Set(value As Date)
            ' Date inequality compares ticks only and ignores Kind, so the same instant marked
            ' Local and Unspecified counts as unchanged.
            If (Me._DOCDATE <> value) Then
                Me.SendPropertyChanging()
                Me._DOCDATE = value
                Me.SendPropertyChanged("DOCDATE")
            End If
        End Set
    End Property

    <Column(Storage:="_MODIFDT", DbType:="DateTime NOT NULL")> _
    Public Property MODIFDT As Date
        Get
            Return Me._MODIFDT
        End Get
        Set(value As Date)
            If (Me._MODIFDT <> value) Then
                Me.SendPropertyChanging()
                Me._MODIFDT = value
                Me.SendPropertyChanged("MODIFDT")
            End If
        End Set
    End Property

    <Column(Storage:="_MDFUSRID", DbType:="Char(15) NOT NULL", CanBeNull:=False)> _
    Public Property MDFUSRID As String
        Get
            Return Me._MDFUSRID
        End Get
        Set(value As String)
            If (String.Equals(Me._MDFUSRID, value) = False) Then
                Me.SendPropertyChanging()
                Me._MDFUSRID = value
                Me.SendPropertyChanged("MDFUSRID")
            End If
        End Set
    End Property

    <Column(Storage:="_POSTEDDT", DbType:="DateTime NOT NULL")> _
    Public Property POSTEDDT As Date
        Get
            Return Me._POSTEDDT
        End Get
        Set(value As Date)
            If (Me._POSTEDDT <> value) Then
                Me.SendPropertyChanging()
                Me._POSTEDDT = value
                Me.SendPropertyChanged("POSTEDDT")
            End If
        End Set
    End Property

    <Column(Storage:="_PTDUSRID", DbType:="Char(15) NOT NULL", CanBeNull:=False)> _
    Public Property PTDUSRID As String
        Get
            Return Me._PTDUSRID
        End Get
        Set(value As String)
            If (String.Equals(Me._PTDUSRID, value) = False) Then
                Me.SendPropertyChanging()
                Me._PTDUSRID = value
                Me.SendPropertyChanged("PTDUSRID")
            End If
        End Set
    End Property

    <Column(Storage:="_GLPOSTDT", DbType:="DateTime NOT NULL")> _
    Public Property GLPOSTDT As Date
        Get
            Return Me._GLPOSTDT
        End Get
        Set(value As Date)
            If (Me._GLPOSTDT <> value) Then
                Me.SendPropertyChanging()
                Me._GLPOSTDT = value
                Me.SendPropertyChanged("GLPOSTDT")
            End If
        End Set
    End Property

    <Column(Storage:="_PSTGSTUS", DbType:="SmallInt NOT NULL")> _
    Public Property PSTGSTUS As Short
        Get
            Return Me._PSTGSTUS
        End Get
        Set(value As Short)
            If ((Me._PSTGSTUS = value) = False) Then
                Me.SendPropertyChanging()
                Me._PSTGSTUS = value
                Me.SendPropertyChanged("PSTGSTUS")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The column stores five decimal places, so 1.234567 is saved as 1.23457. Decimal equality
    ''' ignores scale, meaning 1.50 replacing 1.5 raises no events.
    ''' </summary>
    <Column(Storage:="_TRXQTYTL", DbType:="Decimal(19,5) NOT NULL")> _
    Public Property TRXQTYTL As Decimal
        Get
            Return Me._TRXQTYTL
        End Get
        Set(value As Decimal)
            If (Me._TRXQTYTL <> value) Then
                Me.SendPropertyChanging()
                Me._TRXQTYTL = value
                Me.SendPropertyChanged("TRXQTYTL")
            End If
        End Set
    End Property

    ''' <summary>
    ''' With no IsVersion column, updates normally put every column's original value in the WHERE
    ''' clause to detect concurrent edits; UpdateCheck.Never leaves this one out. Object.Equals
    ''' handles Nothing on either side and otherwise uses Binary's own content comparison.
    ''' </summary>
    <Column(Storage:="_IVWHRMSG", DbType:="Binary(4) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property IVWHRMSG As System.Data.Linq.Binary
        Get
            Return Me._IVWHRMSG
        End Get
        Set(value As System.Data.Linq.Binary)
            If (Object.Equals(Me._IVWHRMSG, value) = False) Then
                Me.SendPropertyChanging()
                Me._IVWHRMSG = value
                Me.SendPropertyChanged("IVWHRMSG")
            End If
        End Set
    End Property

    <Column(Storage:="_NOTEINDX", DbType:="Decimal(19,5) NOT NULL")> _
    Public Property NOTEINDX As Decimal
        Get
            Return Me._NOTEINDX
        End Get
        Set(value As Decimal)
            If (Me._NOTEINDX <> value) Then
                Me.SendPropertyChanging()
                Me._NOTEINDX = value
                Me.SendPropertyChanged("NOTEINDX")
            End If
        End Set
    End Property

    <Column(Storage:="_SRCRFRNCNMBR", DbType:="Char(31) NOT NULL", CanBeNull:=False)> _
    Public Property SRCRFRNCNMBR As String
        Get
            Return Me._SRCRFRNCNMBR
        End Get
        Set(value As String)
            If (String.Equals(Me._SRCRFRNCNMBR, value) = False) Then
                Me.SendPropertyChanging()
                Me._SRCRFRNCNMBR = value
                Me.SendPropertyChanged("SRCRFRNCNMBR")
            End If
        End Set
    End Property

    <Column(Storage:="_SOURCEINDICATOR", DbType:="SmallInt NOT NULL")> _
    Public Property SOURCEINDICATOR As Short
        Get
            Return Me._SOURCEINDICATOR
        End Get
        Set(value As Short)
            If ((Me._SOURCEINDICATOR = value) = False) Then
                Me.SendPropertyChanging()
                Me._SOURCEINDICATOR = value
                Me.SendPropertyChanged("SOURCEINDICATOR")
            End If
        End Set
    End Property

    <Column(Storage:="_DEX_ROW_TS", DbType:="DateTime NOT NULL")> _
    Public Property DEX_ROW_TS As Date
        Get
            Return Me._DEX_ROW_TS
        End Get
        Set(value As Date)
            If (Me._DEX_ROW_TS <> value) Then
                Me.SendPropertyChanging()
                Me._DEX_ROW_TS = value
                Me.SendPropertyChanged("DEX_ROW_TS")
            End If
        End Set
    End Property

    ''' <summary>
    ''' IsDbGenerated keeps this IDENTITY column out of INSERT statements. AutoSync.Always reads the
    ''' database value back after every insert and update, so it stays 0 until the first
    ''' SubmitChanges.
    ''' </summary>
    <Column(Storage:="_DEX_ROW_ID", AutoSync:=AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=True)> _
    Public Property DEX_ROW_ID As Integer
        Get
            Return Me._DEX_ROW_ID
        End Get
        Set(value As Integer)
            If ((Me._DEX_ROW_ID = value) = False) Then
                Me.SendPropertyChanging()
                Me._DEX_ROW_ID = value
                Me.SendPropertyChanged("DEX_ROW_ID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The DataContext subscribes to this event when it attaches the entity, which lets it track
    ''' only objects that actually change.
    ''' </summary>
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Every setter calls this before writing its field; an override that skips the raise would
    ''' stop the tracker from capturing original values.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
    End Sub

    ''' <summary>
    ''' Unlike the changing notification, this allocates new arguments on each call so that
    ''' listeners receive the specific property name.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub

End Class
