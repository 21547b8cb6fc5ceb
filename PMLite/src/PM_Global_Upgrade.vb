' Maps two SQL Server tables, dbo.PM40100 and dbo.SOLRONOR50201, onto LINQ to SQL entity classes
' whose properties mirror the columns one for one. Each class keeps one private backing field per
' column, named in the Column attribute's Storage. LINQ to SQL therefore fills loaded rows
' straight into the fields, while code that assigns a property goes through its setter. Every
' setter compares the incoming value with the field and acts only when they differ: it raises
' PropertyChanging, stores the value, then raises PropertyChanged with the property's name. That
' order lets a DataContext change tracker capture the original before it is overwritten. In both
' classes the DEX_ROW_ID identity column is produced by the database and read back after submits.
Imports System.Data.Linq.Mapping
#Region " PM40100 - PM Setup "

''' <summary>
''' Entity for dbo.PM40100, keyed by the single-character UNIQKEY column. It implements both
''' change-notification interfaces, so a DataContext can track it by listening for PropertyChanging
''' instead of keeping a copy of every loaded row.
''' </summary>
<Table(Name:="dbo.PM40100")> _
Friend Class PM_SETP
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' Backing field for the key. LINQ to SQL writes here directly through Storage when it
    ''' materializes a row, so loading raises none of the change events that the setter would raise.
    ''' </summary>
    Private _UNIQKEY As Char

    Private _ADUPINNM As Short

    Private _OVVCHNUM As Byte

    Private _TRKDISAV As Byte

    Private _PRTHATRB As Byte

    Private _AGEBY As Short

    Private _APPLYBY As Short

    ''' <summary>
    ''' String fields start as Nothing on a New instance even though every mapped column is NOT
    ''' NULL. A caller building a row from scratch must therefore assign each string property before
    ''' inserting.
    ''' </summary>
    Private _RMVNDHPW As String

    Private _RMVTRHPW As String

    Private _XCDMINPW As String

    Private _WROFPSWD As String

    Private _NTVCHNUM As String

    Private _PMNPYNBR As String

    Private _NXTVNDID As String

    Private _USRDFPR1 As String

    Private _USRDRPR2 As String

    Private _PMTRXDSC_1 As String

    Private _PMTRXDSC_2 As String

    Private _PMTRXDSC_3 As String

    Private _PMTRXDSC_4 As String

    Private _PMTRXDSC_5 As String

    Private _PMTRXDSC_6 As String

    Private _PMTRXDSC_7 As String

    Private _PMTRXDSC_8 As String

    ''' <summary>
    ''' The eight PMTRXDSC fields map Char(21) columns and the eight PMTRXABR fields map Char(3)
    ''' columns. Nothing in this class links entry n of one set to entry n of the other.
    ''' </summary>
    Private _PMTRXABR_1 As String

    Private _PMTRXABR_2 As String

    Private _PMTRXABR_3 As String

    Private _PMTRXABR_4 As String

    Private _PMTRXABR_5 As String

    Private _PMTRXABR_6 As String

    Private _PMTRXABR_7 As String

    Private _PMTRXABR_8 As String

    Private _CHEKBKID As String

    Private _PCHSCHID As String

    Private _FRTSCHID As String

    Private _MSCSCHID As String

    ''' <summary>
    ''' Date fields default to Date.MinValue (year 1) on a New instance. That is earlier than the
    ''' 1753 lower bound of a SQL Server DateTime, so both dates must be assigned before such a row
    ''' can be inserted.
    ''' </summary>
    Private _LSTYECAL As Date

    Private _LSTYEFSC As Date

    Private _Check_Format_Default As Short

    Private _Check_Stub_Default As Short

    Private _PRNTPRVSLYAPPLDDCS As Byte

    Private _DelUPDoc As Byte

    Private _PrntTaxDetDoc As Byte

    Private _DateSensitivitySumView As Short

    Private _PRNTDCUR As Byte

    Private _AGEUNAPPLDCR As Byte

    Private _PMNXTSCHDNBR As String

    Private _ExcludeExprdDiscntsPymnt As Byte

    ''' <summary>
    ''' Holds the IDENTITY value. It stays zero on a New instance until the database assigns a value
    ''' on insert.
    ''' </summary>
    Private _DEX_ROW_ID As Integer

    ''' <summary>
    ''' Raised before each real change with the shared empty-name arguments, so handlers learn that
    ''' the entity is about to change but not which column.
    ''' </summary>
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    ''' <summary>
    ''' Raised after the field has been stored, carrying the name of the property that changed.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' A single shared instance serves every PropertyChanging raise from every PM_SETP object,
    ''' which avoids an allocation per change. Its property name is String.Empty, and nothing here
    ''' modifies it.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' Leaves every field at its type default: Nothing for strings, zero for the numeric types,
    ''' ChrW(0) for UNIQKEY and Date.MinValue for the dates.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' UNIQKEY is the only primary key column. LINQ to SQL uses it for object identity, so within
    ''' one DataContext two queries returning the same key yield the same instance. LINQ to SQL also
    ''' refuses to submit a change to a key member of an entity it is tracking.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UNIQKEY", DbType:="Char(1) NOT NULL", IsPrimaryKey:=true)> _
    Public Property UNIQKEY() As Char
        Get
            Return Me._UNIQKEY
        End Get
        Set(ByVal value As Char)
            ' The doubled comparison reads as "not equal". Assigning the value already held raises
            ' no events, so the tracker does not see the row as modified.
            If ((Me._UNIQKEY = value) _
                        = false) Then
                ' This call must come before the assignment. The tracker records the original
                ' state when PropertyChanging fires; raising it after the store would capture the
                ' new value as the original, and the update could be missed.
                Me.SendPropertyChanging
                Me._UNIQKEY = value
                ' The name passed here matches the property name, and for every property in this
                ' class the property name is also the column name.
                Me.SendPropertyChanged("UNIQKEY")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Short covers SmallInt's full range of -32768 to 32767, so any value this property accepts
    ''' fits the column.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ADUPINNM", DbType:="SmallInt NOT NULL")> _
    Public Property ADUPINNM() As Short
        Get
            Return Me._ADUPINNM
        End Get
        Set(ByVal value As Short)
            If ((Me._ADUPINNM = value) _
                        = false) Then
                Me.SendPropertyChanging
                Me._ADUPINNM = value
                Me.SendPropertyChanged("ADUPINNM")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Byte matches TinyInt's range of 0 to 255, so a negative value cannot reach the column
    ''' through this property.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OVVCHNUM", DbType:="TinyInt NOT NULL")> _
    Public Property OVVCHNUM() As Byte
        Get
            Return Me._OVVCHNUM
        End Get
        Set(ByVal value As Byte)
            If ((Me._OVVCHNUM = value) _
                        = false) Then
                Me.SendPropertyChanging
                Me._OVVCHNUM = value
                Me.SendPropertyChanged("OVVCHNUM")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TRKDISAV", DbType:="TinyInt NOT NULL")> _
    Public Property TRKDISAV() As Byte
        Get
            Return Me._TRKDISAV
        End Get
        Set(ByVal value As Byte)
            If ((Me._TRKDISAV = value) _
                        = false) Then
                Me.SendPropertyChanging
                Me._TRKDISAV = value
                Me.SendPropertyChanged("TRKDISAV")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PRTHATRB", DbType:="TinyInt NOT NULL")> _
    Public Property PRTHATRB() As Byte
        Get
            Return Me._PRTHATRB
        End Get
        Set(ByVal value As Byte)
            If ((Me._PRTHATRB = value) _
                        = false) Then
                Me.SendPropertyChanging
                Me._PRTHATRB = value
                Me.SendPropertyChanged("PRTHATRB")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AGEBY", DbType:="SmallInt NOT NULL")> _
    Public Property AGEBY() As Short
        Get
            Return Me._AGEBY
        End Get
        Set(ByVal value As Short)
            If ((Me._AGEBY = value) _
                        = false) Then
                Me.SendPropertyChanging
                Me._AGEBY = value
                Me.SendPropertyChanged("AGEBY")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_APPLYBY", DbType:="SmallInt NOT NULL")> _
    Public Property APPLYBY() As Short
        Get
            Return Me._APPLYBY
        End Get
        Set(ByVal value As Short)
            If ((Me._APPLYBY = value) _
                        = false) Then
                Me.SendPropertyChanging
                Me._APPLYBY = value
                Me.SendPropertyChanged("APPLYBY")
            End If
        End Set
    End Property

    ''' <summary>
    ''' CanBeNull false tells LINQ to SQL the member is non-nullable, but the setter itself still
    ''' accepts Nothing. Char(11) is fixed width in SQL Server, so a stored "AB" comes back as "AB"
    ''' followed by nine spaces.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RMVNDHPW", DbType:="Char(11) NOT NULL", CanBeNull:=false)> _
    Public Property RMVNDHPW() As String
        Get
            Return Me._RMVNDHPW
        End Get
        Set(ByVal value As String)
            ' Shared String.Equals is ordinal and tolerates Nothing on either side. Nothing versus
            ' Nothing counts as equal, while Nothing versus "" counts as a change. "ab" versus
            ' "AB" is also a change, and so is assigning a trimmed copy of a padded stored value.
            If (String.Equals(Me._RMVNDHPW, value) = false) Then
                Me.SendPropertyChanging
                Me._RMVNDHPW = value
                Me.SendPropertyChanged("RMVNDHPW")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RMVTRHPW", DbType:="Char(11) NOT NULL", CanBeNull:=false)> _
    Public Property RMVTRHPW() As String
        Get
            Return Me._RMVTRHPW
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._RMVTRHPW, value) = false) Then
                Me.SendPropertyChanging
                Me._RMVTRHPW = value
                Me.SendPropertyChanged("RMVTRHPW")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_XCDMINPW", DbType:="Char(11) NOT NULL", CanBeNull:=false)> _
    Public Property XCDMINPW() As String
        Get
            Return Me._XCDMINPW
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._XCDMINPW, value) = false) Then
                Me.SendPropertyChanging
                Me._XCDMINPW = value
                Me.SendPropertyChanged("XCDMINPW")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_WROFPSWD", DbType:="Char(11) NOT NULL", CanBeNull:=false)> _
    Public Property WROFPSWD() As String
        Get
            Return Me._WROFPSWD
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._WROFPSWD, value) = false) Then
                Me.SendPropertyChanging
                Me._WROFPSWD = value
                Me.SendPropertyChanged("WROFPSWD")
            End If
        End Set
    End Property

    ''' <summary>
    ''' No length check happens in the setter. An 18-character value is held in memory and meets the
    ''' Char(17) limit only when the change is submitted.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NTVCHNUM", DbType:="Char(17) NOT NULL", CanBeNull:=false)> _
    Public Property NTVCHNUM() As String
        Get
            Return Me._NTVCHNUM
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._NTVCHNUM, value) = false) Then
                Me.SendPropertyChanging
                Me._NTVCHNUM = value
                Me.SendPropertyChanged("NTVCHNUM")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same pattern as the other strings, with a Char(21) width.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PMNPYNBR", DbType:="Char(21) NOT NULL", CanBeNull:=false)> _
    Public Property PMNPYNBR() As String
        Get
            Return Me._PMNPYNBR
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PMNPYNBR, value) = false) Then
                Me.SendPropertyChanging
                Me._PMNPYNBR = value
                Me.SendPropertyChanged("PMNPYNBR")
            End If
        End Set
    End Property

    ''' <summary>
    ''' First of several Char(15) string columns. Each follows the same ordinal compare and notify
    ''' sequence as RMVNDHPW.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NXTVNDID", DbType:="Char(15) NOT NULL", CanBeNull:=false)> _
    Public Property NXTVNDID() As String
        Get
            Return Me._NXTVNDID
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._NXTVNDID, value) = false) Then
                Me.SendPropertyChanging
                Me._NXTVNDID = value
                Me.SendPropertyChanged("NXTVNDID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_USRDFPR1", DbType:="Char(15) NOT NULL", CanBeNull:=false)> _
    Public Property USRDFPR1() As String
        Get
            Return Me._USRDFPR1
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._USRDFPR1, value) = false) Then
                Me.SendPropertyChanging
                Me._USRDFPR1 = value
                Me.SendPropertyChanged("USRDFPR1")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_USRDRPR2", DbType:="Char(15) NOT NULL", CanBeNull:=false)> _
    Public Property USRDRPR2() As String
        Get
            Return Me._USRDRPR2
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._USRDRPR2, value) = false) Then
                Me.SendPropertyChanging
                Me._USRDRPR2 = value
                Me.SendPropertyChanged("USRDRPR2")
            End If
        End Set
    End Property

    ''' <summary>
    ''' First of the eight Char(21) columns in the PMTRXDSC set. A 25-character value passes this
    ''' setter unchanged and meets the column width only on submit.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PMTRXDSC_1", DbType:="Char(21) NOT NULL", CanBeNull:=false)> _
    Public Property PMTRXDSC_1() As String
        Get
            Return Me._PMTRXDSC_1
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PMTRXDSC_1, value) = false) Then
                Me.SendPropertyChanging
                Me._PMTRXDSC_1 = value
                Me.SendPropertyChanged("PMTRXDSC_1")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PMTRXDSC_2", DbType:="Char(21) NOT NULL", CanBeNull:=false)> _
    Public Property PMTRXDSC_2() As String
        Get
            Return Me._PMTRXDSC_2
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PMTRXDSC_2, value) = false) Then
                Me.SendPropertyChanging
                Me._PMTRXDSC_2 = value
                Me.SendPropertyChanged("PMTRXDSC_2")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PMTRXDSC_3", DbType:="Char(21) NOT NULL", CanBeNull:=false)> _
    Public Property PMTRXDSC_3() As String
        Get
            Return Me._PMTRXDSC_3
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PMTRXDSC_3, value) = false) Then
                Me.SendPropertyChanging
                Me._PMTRXDSC_3 = value
                Me.SendPropertyChanged("PMTRXDSC_3")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PMTRXDSC_4", DbType:="Char(21) NOT NULL", CanBeNull:=false)> _
    Public Property PMTRXDSC_4() As String
        Get
            Return Me._PMTRXDSC_4
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PMTRXDSC_4, value) = false) Then
                Me.SendPropertyChanging
                Me._PMTRXDSC_4 = value
                Me.SendPropertyChanged("PMTRXDSC_4")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PMTRXDSC_5", DbType:="Char(21) NOT NULL", CanBeNull:=false)> _
    Public Property PMTRXDSC_5() As String
        Get
            Return Me._PMTRXDSC_5
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PMTRXDSC_5, value) = false) Then
                Me.SendPropertyChanging
                Me._PMTRXDSC_5 = value
                Me.SendPropertyChanged("PMTRXDSC_5")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PMTRXDSC_6", DbType:="Char(21) NOT NULL", CanBeNull:=false)> _
    Public Property PMTRXDSC_6() As String
        Get
            Return Me._PMTRXDSC_6
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PMTRXDSC_6, value) = false) Then
                Me.SendPropertyChanging
                Me._PMTRXDSC_6 = value
                Me.SendPropertyChanged("PMTRXDSC_6")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PMTRXDSC_7", DbType:="Char(21) NOT NULL", CanBeNull:=false)> _
    Public Property PMTRXDSC_7() As String
        Get
            Return Me._PMTRXDSC_7
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PMTRXDSC_7, value) = false) Then
                Me.SendPropertyChanging
                Me._PMTRXDSC_7 = value
                Me.SendPropertyChanged("PMTRXDSC_7")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PMTRXDSC_8", DbType:="Char(21) NOT NULL", CanBeNull:=false)> _
    Public Property PMTRXDSC_8() As String
        Get
            Return Me._PMTRXDSC_8
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PMTRXDSC_8, value) = false) Then
                Me.SendPropertyChanging
                Me._PMTRXDSC_8 = value
                Me.SendPropertyChanged("PMTRXDSC_8")
            End If
        End Set
    End Property

    ''' <summary>
    ''' First of the eight Char(3) columns in the PMTRXABR set. For example, "ABCD" is accepted here
    ''' and stored in the field as is.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PMTRXABR_1", DbType:="Char(3) NOT NULL", CanBeNull:=false)> _
    Public Property PMTRXABR_1() As String
        Get
            Return Me._PMTRXABR_1
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PMTRXABR_1, value) = false) Then
                Me.SendPropertyChanging
                Me._PMTRXABR_1 = value
                Me.SendPropertyChanged("PMTRXABR_1")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PMTRXABR_2", DbType:="Char(3) NOT NULL", CanBeNull:=false)> _
    Public Property PMTRXABR_2() As String
        Get
            Return Me._PMTRXABR_2
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PMTRXABR_2, value) = false) Then
                Me.SendPropertyChanging
                Me._PMTRXABR_2 = value
                Me.SendPropertyChanged("PMTRXABR_2")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PMTRXABR_3", DbType:="Char(3) NOT NULL", CanBeNull:=false)> _
    Public Property PMTRXABR_3() As String
        Get
            Return Me._PMTRXABR_3
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PMTRXABR_3, value) = false) Then
                Me.SendPropertyChanging
                Me._PMTRXABR_3 = value
                Me.SendPropertyChanged("PMTRXABR_3")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PMTRXABR_4", DbType:="Char(3) NOT NULL", CanBeNull:=false)> _
    Public Property PMTRXABR_4() As String
        Get
            Return Me._PMTRXABR_4
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PMTRXABR_4, value) = false) Then
                Me.SendPropertyChanging
                Me._PMTRXABR_4 = value
                Me.SendPropertyChanged("PMTRXABR_4")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PMTRXABR_5", DbType:="Char(3) NOT NULL", CanBeNull:=false)> _
    Public Property PMTRXABR_5() As String
        Get
            Return Me._PMTRXABR_5
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PMTRXABR_5, value) = false) Then
                Me.SendPropertyChanging
                Me._PMTRXABR_5 = value
                Me.SendPropertyChanged("PMTRXABR_5")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PMTRXABR_6", DbType:="Char(3) NOT NULL", CanBeNull:=false)> _
    Public Property PMTRXABR_6() As String
        Get
            Return Me._PMTRXABR_6
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PMTRXABR_6, value) = false) Then
                Me.SendPropertyChanging
                Me._PMTRXABR_6 = value
                Me.SendPropertyChanged("PMTRXABR_6")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PMTRXABR_7", DbType:="Char(3) NOT NULL", CanBeNull:=false)> _
    Public Property PMTRXABR_7() As String
        Get
            Return Me._PMTRXABR_7
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PMTRXABR_7, value) = false) Then
                Me.SendPropertyChanging
                Me._PMTRXABR_7 = value
                Me.SendPropertyChanged("PMTRXABR_7")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PMTRXABR_8", DbType:="Char(3) NOT NULL", CanBeNull:=false)> _
    Public Property PMTRXABR_8() As String
        Get
            Return Me._PMTRXABR_8
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PMTRXABR_8, value) = false) Then
                Me.SendPropertyChanging
                Me._PMTRXABR_8 = value
                Me.SendPropertyChanged("PMTRXABR_8")
            End If
        End Set
    End Property

    ''' <summary>
    ''' CHEKBKID, PCHSCHID, FRTSCHID and MSCSCHID all map Char(15) NOT NULL columns with the same
    ''' setter behavior.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CHEKBKID", DbType:="Char(15) NOT NULL", CanBeNull:=false)> _
    Public Property CHEKBKID() As String
        Get
            Return Me._CHEKBKID
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._CHEKBKID, value) = false) Then
                Me.SendPropertyChanging
                Me._CHEKBKID = value
                Me.SendPropertyChanged("CHEKBKID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PCHSCHID", DbType:="Char(15) NOT NULL", CanBeNull:=false)> _
    Public Property PCHSCHID() As String
        Get
            Return Me._PCHSCHID
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PCHSCHID, value) = false) Then
                Me.SendPropertyChanging
                Me._PCHSCHID = value
                Me.SendPropertyChanged("PCHSCHID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FRTSCHID", DbType:="Char(15) NOT NULL", CanBeNull:=false)> _
    Public Property FRTSCHID() As String
        Get
            Return Me._FRTSCHID
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._FRTSCHID, value) = false) Then
                Me.SendPropertyChanging
                Me._FRTSCHID = value
                Me.SendPropertyChanged("FRTSCHID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MSCSCHID", DbType:="Char(15) NOT NULL", CanBeNull:=false)> _
    Public Property MSCSCHID() As String
        Get
            Return Me._MSCSCHID
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._MSCSCHID, value) = false) Then
                Me.SendPropertyChanging
                Me._MSCSCHID = value
                Me.SendPropertyChanged("MSCSCHID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' A SQL Server DateTime stores time in steps of roughly 3.33 milliseconds. A value with finer
    ''' ticks can therefore read back slightly different after a round trip, and assigning the
    ''' original again would then count as a change.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LSTYECAL", DbType:="DateTime NOT NULL")> _
    Public Property LSTYECAL() As Date
        Get
            Return Me._LSTYECAL
        End Get
        Set(ByVal value As Date)
            ' Date.Compare looks only at ticks and ignores Kind. For example, 12:00 Local and
            ' 12:00 Utc compare as equal, so changing only the Kind raises no events and is not
            ' tracked.
            If (Date.Compare(Me._LSTYECAL, value) <> 0) Then
                Me.SendPropertyChanging
                Me._LSTYECAL = value
                Me.SendPropertyChanged("LSTYECAL")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LSTYEFSC", DbType:="DateTime NOT NULL")> _
    Public Property LSTYEFSC() As Date
        Get
            Return Me._LSTYEFSC
        End Get
        Set(ByVal value As Date)
            If (Date.Compare(Me._LSTYEFSC, value) <> 0) Then
                Me.SendPropertyChanging
                Me._LSTYEFSC = value
                Me.SendPropertyChanged("LSTYEFSC")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Check_Format_Default and Check_Stub_Default are SmallInt columns handled exactly like
    ''' ADUPINNM.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Check_Format_Default", DbType:="SmallInt NOT NULL")> _
    Public Property Check_Format_Default() As Short
        Get
            Return Me._Check_Format_Default
        End Get
        Set(ByVal value As Short)
            If ((Me._Check_Format_Default = value) _
                        = false) Then
                Me.SendPropertyChanging
                Me._Check_Format_Default = value
                Me.SendPropertyChanged("Check_Format_Default")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Check_Stub_Default", DbType:="SmallInt NOT NULL")> _
    Public Property Check_Stub_Default() As Short
        Get
            Return Me._Check_Stub_Default
        End Get
        Set(ByVal value As Short)
            If ((Me._Check_Stub_Default = value) _
                        = false) Then
                Me.SendPropertyChanging
                Me._Check_Stub_Default = value
                Me.SendPropertyChanged("Check_Stub_Default")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Flag-like TinyInt columns begin here. Nothing in this class limits them to 0 and 1; any Byte
    ''' from 0 to 255 is accepted and stored.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PRNTPRVSLYAPPLDDCS", DbType:="TinyInt NOT NULL")> _
    Public Property PRNTPRVSLYAPPLDDCS() As Byte
        Get
            Return Me._PRNTPRVSLYAPPLDDCS
        End Get
        Set(ByVal value As Byte)
            If ((Me._PRNTPRVSLYAPPLDDCS = value) _
                        = false) Then
                Me.SendPropertyChanging
                Me._PRNTPRVSLYAPPLDDCS = value
                Me.SendPropertyChanged("PRNTPRVSLYAPPLDDCS")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DelUPDoc", DbType:="TinyInt NOT NULL")> _
    Public Property DelUPDoc() As Byte
        Get
            Return Me._DelUPDoc
        End Get
        Set(ByVal value As Byte)
            If ((Me._DelUPDoc = value) _
                        = false) Then
                Me.SendPropertyChanging
                Me._DelUPDoc = value
                Me.SendPropertyChanged("DelUPDoc")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PrntTaxDetDoc", DbType:="TinyInt NOT NULL")> _
    Public Property PrntTaxDetDoc() As Byte
        Get
            Return Me._PrntTaxDetDoc
        End Get
        Set(ByVal value As Byte)
            If ((Me._PrntTaxDetDoc = value) _
                        = false) Then
                Me.SendPropertyChanging
                Me._PrntTaxDetDoc = value
                Me.SendPropertyChanged("PrntTaxDetDoc")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This is the only SmallInt in this run of byte columns, so it accepts negative values, unlike
    ''' its neighbors.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DateSensitivitySumView", DbType:="SmallInt NOT NULL")> _
    Public Property DateSensitivitySumView() As Short
        Get
            Return Me._DateSensitivitySumView
        End Get
        Set(ByVal value As Short)
            If ((Me._DateSensitivitySumView = value) _
                        = false) Then
                Me.SendPropertyChanging
                Me._DateSensitivitySumView = value
                Me.SendPropertyChanged("DateSensitivitySumView")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PRNTDCUR", DbType:="TinyInt NOT NULL")> _
    Public Property PRNTDCUR() As Byte
        Get
            Return Me._PRNTDCUR
        End Get
        Set(ByVal value As Byte)
            If ((Me._PRNTDCUR = value) _
                        = false) Then
                Me.SendPropertyChanging
                Me._PRNTDCUR = value
                Me.SendPropertyChanged("PRNTDCUR")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AGEUNAPPLDCR", DbType:="TinyInt NOT NULL")> _
    Public Property AGEUNAPPLDCR() As Byte
        Get
            Return Me._AGEUNAPPLDCR
        End Get
        Set(ByVal value As Byte)
            If ((Me._AGEUNAPPLDCR = value) _
                        = false) Then
                Me.SendPropertyChanging
                Me._AGEUNAPPLDCR = value
                Me.SendPropertyChanged("AGEUNAPPLDCR")
            End If
        End Set
    End Property

    ''' <summary>
    ''' A Char(21) string placed after the byte columns. It follows the same ordinal comparison as
    ''' the other strings, including the sensitivity to trailing spaces.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PMNXTSCHDNBR", DbType:="Char(21) NOT NULL", CanBeNull:=false)> _
    Public Property PMNXTSCHDNBR() As String
        Get
            Return Me._PMNXTSCHDNBR
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PMNXTSCHDNBR, value) = false) Then
                Me.SendPropertyChanging
                Me._PMNXTSCHDNBR = value
                Me.SendPropertyChanged("PMNXTSCHDNBR")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The last TinyInt column. Like the others in this run, it accepts any Byte value.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ExcludeExprdDiscntsPymnt", DbType:="TinyInt NOT NULL")> _
    Public Property ExcludeExprdDiscntsPymnt() As Byte
        Get
            Return Me._ExcludeExprdDiscntsPymnt
        End Get
        Set(ByVal value As Byte)
            If ((Me._ExcludeExprdDiscntsPymnt = value) _
                        = false) Then
                Me.SendPropertyChanging
                Me._ExcludeExprdDiscntsPymnt = value
                Me.SendPropertyChanged("ExcludeExprdDiscntsPymnt")
            End If
        End Set
    End Property

    ''' <summary>
    ''' IsDbGenerated makes LINQ to SQL leave this column out of the INSERT and read the generated
    ''' value back. AutoSync.Always also refreshes it from the database after updates.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DEX_ROW_ID", AutoSync:=AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=true)> _
    Public Property DEX_ROW_ID() As Integer
        Get
            Return Me._DEX_ROW_ID
        End Get
        Set(ByVal value As Integer)
            ' The setter does not block assignment from code. It follows the same
            ' compare-then-notify steps as the ordinary columns.
            If ((Me._DEX_ROW_ID = value) _
                        = false) Then
                Me.SendPropertyChanging
                Me._DEX_ROW_ID = value
                Me.SendPropertyChanged("DEX_ROW_ID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Every setter calls this before storing. It is Overridable, so a subclass can intercept it.
    ''' VB RaiseEvent does nothing when there are no subscribers, so an instance used outside a
    ''' DataContext needs no handlers.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
    End Sub

    ''' <summary>
    ''' A new argument object is created on each call because the property name differs from one
    ''' setter to the next.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

#End Region

#Region " SOLRONOR50201 - Payables Header Work "

''' <summary>
''' Maps rows of dbo.SOLRONOR50201 with the same setter pattern as PM_SETP. The one exception is
''' ERROR, whose change notification carries a bracketed name.
''' </summary>
<Table(Name:="dbo.SOLRONOR50201")> _
Friend Class SOLRONOR_Payables_HDR_WORK
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' BACHNUMB and INVCNMBR are both marked IsPrimaryKey, so together they form this entity's
    ''' identity.
    ''' </summary>
    Private _BACHNUMB As String

    Private _INVCNMBR As String

    Private _VENDORID As String

    Private _DOCNUMBR As String

    ''' <summary>
    ''' Int16 is the same type as Short and matches the SmallInt range of the ERROR column.
    ''' </summary>
    Private _ERROR As Int16

    ''' <summary>
    ''' IDENTITY value, zero until the database assigns one on insert.
    ''' </summary>
    Private _DEX_ROW_ID As Integer

    ''' <summary>
    ''' Raised with the shared empty-name arguments before each real change, exactly as in PM_SETP.
    ''' </summary>
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' This class has its own shared empty-name arguments object, separate from PM_SETP's but used
    ''' the same way.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' Leaves the strings as Nothing and the numbers as zero. All four string columns are NOT NULL,
    ''' so each one needs a value before an insert.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The first half of the composite key. For example, rows with BACHNUMB "B1" and INVCNMBR "1"
    ''' versus "2" are two distinct entities, while a repeat of both values resolves to the same
    ''' tracked instance.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BACHNUMB", DbType:="Char(15) NOT NULL", CanBeNull:=False, IsPrimaryKey:=True)> _
    Public Property BACHNUMB() As String
        Get
            Return Me._BACHNUMB
        End Get
        Set(ByVal value As String)
            ' The calls here carry explicit parentheses, but they behave the same as the
            ' parenthesis-free calls in PM_SETP.
            If (String.Equals(Me._BACHNUMB, value) = False) Then
                Me.SendPropertyChanging()
                Me._BACHNUMB = value
                Me.SendPropertyChanged("BACHNUMB")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The second half of the composite key. Both halves must be set before two new rows can be
    ''' told apart.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_INVCNMBR", DbType:="Char(21) NOT NULL", CanBeNull:=False, IsPrimaryKey:=True)> _
    Public Property INVCNMBR() As String
        Get
            Return Me._INVCNMBR
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._INVCNMBR, value) = False) Then
                Me.SendPropertyChanging()
                Me._INVCNMBR = value
                Me.SendPropertyChanged("INVCNMBR")
            End If
        End Set
    End Property

    ''' <summary>
    ''' An ordinary Char(15) column. It is not part of the key, so it can change on a tracked
    ''' entity.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_VENDORID", DbType:="Char(15) NOT NULL", CanBeNull:=False)> _
    Public Property VENDORID() As String
        Get
            Return Me._VENDORID
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._VENDORID, value) = False) Then
                Me.SendPropertyChanging()
                Me._VENDORID = value
                Me.SendPropertyChanged("VENDORID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' A Char(21) column. The setter does not check its length.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DOCNUMBR", DbType:="Char(21) NOT NULL", CanBeNull:=False)> _
    Public Property DOCNUMBR() As String
        Get
            Return Me._DOCNUMBR
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._DOCNUMBR, value) = False) Then
                Me.SendPropertyChanging()
                Me._DOCNUMBR = value
                Me.SendPropertyChanged("DOCNUMBR")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="ERROR", Storage:="_ERROR", DbType:="SmallInt NOT NULL")> _
    Public Property [ERROR]() As Int16
        Get
            Return Me._ERROR
        End Get
        Set(ByVal value As Int16)
            ' Uses the same not-equal test as the other value-type setters. Re-assigning the
            ' current code raises nothing.
            If ((Me._ERROR = value) = False) Then
                Me.SendPropertyChanging()
                Me._ERROR = value
                Me.SendPropertyChanged("ERROR")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Database-generated and read back after inserts and updates, like DEX_ROW_ID in PM_SETP.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DEX_ROW_ID", AutoSync:=AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=True)> _
    Public Property DEX_ROW_ID() As Integer
        Get
            Return Me._DEX_ROW_ID
        End Get
        Set(ByVal value As Integer)
            If ((Me._DEX_ROW_ID = value) = False) Then
                Me.SendPropertyChanging()
                Me._DEX_ROW_ID = value
                Me.SendPropertyChanged("DEX_ROW_ID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Called by every setter in this class before the field is stored, which lets a tracker record
    ''' the original values first.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
    End Sub

    ''' <summary>
    ''' Sends the name passed in by the setter, so subscribers can tell which column changed.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As System.String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

#End Region
