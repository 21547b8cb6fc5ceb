' Maps each row of the dbo.SOP10200 table to one object for LINQ to SQL, with one public property
' per column and a private backing field that the mapping names as its Storage. When a DataContext
' reads rows it fills these fields directly, so loading raises no events. Code that later assigns
' a property goes through a setter that does nothing when the value is unchanged; otherwise it
' calls SendPropertyChanging, stores the value, then calls SendPropertyChanged with the property's
' name. The changing notification lets the change tracker copy the row's original values before
' the first edit, and those originals feed the WHERE clause of the UPDATE or DELETE it later
' generates. Rows are identified by the four-column key SOPTYPE, SOPNUMBE, LNITMSEQ and CMPNTSEQ,
' while the database fills DEX_ROW_ID and it is read back after writes.
Imports System.Data.Linq.Mapping
Imports System.Data.Linq

''' <summary>
''' The TableAttribute binds the class to dbo.SOP10200, and only members that carry a
''' ColumnAttribute take part in queries, inserts and updates. The class has no access modifier, so
''' as a top-level VB class it is Friend and can be used only inside its own assembly. No column is
''' marked IsVersion, so LINQ to SQL checks concurrency by comparing original column values rather
''' than a single version column.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.SOP10200")>  _
Class SOP10200
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' One Shared instance serves every PropertyChanging raise across all objects of this class,
    ''' which avoids an allocation per assignment; nothing in the class reassigns it. Its property
    ''' name is empty, so a PropertyChanging handler cannot tell which column is about to change,
    ''' and only PropertyChanged carries the name.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    ''' <summary>
    ''' Each private field is the Storage target named in its property's ColumnAttribute, so LINQ to
    ''' SQL writes query results straight into these fields without running the setters. Until a row
    ''' is loaded or a setter runs, numeric fields such as this one hold zero.
    ''' </summary>
    Private _SOPTYPE As Short
    
    ''' <summary>
    ''' String fields start as Nothing. Every string column in this class is declared NOT NULL with
    ''' CanBeNull false, so a new object needs each string property assigned before it is inserted,
    ''' or the database refuses the row.
    ''' </summary>
    Private _SOPNUMBE As String
    
    Private _LNITMSEQ As Integer
    
    Private _CMPNTSEQ As Integer
    
    Private _ITEMNMBR As String
    
    Private _ITEMDESC As String
    
    Private _NONINVEN As Short
    
    Private _DROPSHIP As Short
    
    Private _UOFM As String
    
    Private _LOCNCODE As String
    
    Private _UNITCOST As Decimal
    
    Private _ORUNTCST As Decimal
    
    Private _UNITPRCE As Decimal
    
    Private _ORUNTPRC As Decimal
    
    Private _XTNDPRCE As Decimal
    
    Private _OXTNDPRC As Decimal
    
    Private _REMPRICE As Decimal
    
    Private _OREPRICE As Decimal
    
    Private _EXTDCOST As Decimal
    
    Private _OREXTCST As Decimal
    
    Private _MRKDNAMT As Decimal
    
    Private _ORMRKDAM As Decimal
    
    Private _MRKDNPCT As Short
    
    Private _MRKDNTYP As Short
    
    Private _INVINDX As Integer
    
    Private _CSLSINDX As Integer
    
    Private _SLSINDX As Integer
    
    Private _MKDNINDX As Integer
    
    Private _RTNSINDX As Integer
    
    Private _INUSINDX As Integer
    
    Private _INSRINDX As Integer
    
    Private _DMGDINDX As Integer
    
    Private _ITMTSHID As String
    
    Private _IVITMTXB As Short
    
    Private _BKTSLSAM As Decimal
    
    Private _ORBKTSLS As Decimal
    
    Private _TAXAMNT As Decimal
    
    Private _ORTAXAMT As Decimal
    
    Private _TXBTXAMT As Decimal
    
    Private _OTAXTAMT As Decimal
    
    Private _BSIVCTTL As Byte
    
    Private _TRDISAMT As Decimal
    
    Private _ORTDISAM As Decimal
    
    Private _DISCSALE As Decimal
    
    Private _ORDAVSLS As Decimal
    
    Private _QUANTITY As Decimal
    
    Private _ATYALLOC As Decimal
    
    Private _QTYINSVC As Decimal
    
    Private _QTYINUSE As Decimal
    
    Private _QTYDMGED As Decimal
    
    Private _QTYRTRND As Decimal
    
    Private _QTYONHND As Decimal
    
    Private _QTYCANCE As Decimal
    
    Private _QTYCANOT As Decimal
    
    Private _QTYONPO As Decimal
    
    Private _QTYORDER As Decimal
    
    Private _QTYPRBAC As Decimal
    
    Private _QTYPRBOO As Decimal
    
    Private _QTYPRINV As Decimal
    
    Private _QTYPRORD As Decimal
    
    Private _QTYPRVRECVD As Decimal
    
    Private _QTYRECVD As Decimal
    
    Private _QTYREMAI As Decimal
    
    Private _QTYREMBO As Decimal
    
    Private _QTYTBAOR As Decimal
    
    Private _QTYTOINV As Decimal
    
    Private _QTYTORDR As Decimal
    
    Private _QTYFULFI As Decimal
    
    Private _QTYSLCTD As Decimal
    
    Private _QTYBSUOM As Decimal
    
    Private _EXTQTYAL As Decimal
    
    Private _EXTQTYSEL As Decimal
    
    ''' <summary>
    ''' Date fields start at Date.MinValue, the first day of year 1, which is earlier than the
    ''' earliest value a SQL Server datetime column accepts (1 January 1753). Inserting a new object
    ''' whose date properties were never assigned therefore fails with a SqlDateTime overflow rather
    ''' than storing a default date.
    ''' </summary>
    Private _ReqShipDate As Date
    
    Private _FUFILDAT As Date
    
    Private _ACTLSHIP As Date
    
    Private _SHIPMTHD As String
    
    Private _SALSTERR As String
    
    Private _SLPRSNID As String
    
    Private _PRCLEVEL As String
    
    Private _COMMNTID As String
    
    Private _BRKFLD1 As Short
    
    Private _BRKFLD2 As Short
    
    Private _BRKFLD3 As Short
    
    Private _CURRNIDX As Short
    
    Private _TRXSORCE As String
    
    ''' <summary>
    ''' Holds a System.Data.Linq.Binary, which is a reference type, so it starts as Nothing. Its
    ''' column is NOT NULL, so a new object needs a value here before it is inserted.
    ''' </summary>
    Private _SOPLNERR As System.Data.Linq.Binary
    
    Private _ORGSEQNM As Integer
    
    Private _ITEMCODE As String
    
    Private _PURCHSTAT As Short
    
    Private _DECPLQTY As Short
    
    Private _DECPLCUR As Short
    
    Private _ODECPLCU As Short
    
    Private _QTYTOSHP As Decimal
    
    Private _XFRSHDOC As Byte
    
    Private _EXCEPTIONALDEMAND As Byte
    
    Private _TAXSCHID As String
    
    Private _TXSCHSRC As Short
    
    Private _PRSTADCD As String
    
    Private _ShipToName As String
    
    Private _CNTCPRSN As String
    
    Private _ADDRESS1 As String
    
    Private _ADDRESS2 As String
    
    Private _ADDRESS3 As String
    
    Private _CITY As String
    
    Private _STATE As String
    
    Private _ZIPCODE As String
    
    Private _CCode As String
    
    Private _COUNTRY As String
    
    Private _PHONE1 As String
    
    Private _PHONE2 As String
    
    Private _PHONE3 As String
    
    Private _FAXNUMBR As String
    
    Private _Flags As Short
    
    Private _BackoutTradeDisc As Decimal
    
    Private _OrigBackoutTradeDisc As Decimal
    
    Private _GPSFOINTEGRATIONID As String
    
    Private _INTEGRATIONSOURCE As Short
    
    Private _INTEGRATIONID As String
    
    Private _CONTNBR As String
    
    Private _CONTLNSEQNBR As Decimal
    
    Private _CONTSTARTDTE As Date
    
    Private _CONTENDDTE As Date
    
    Private _CONTITEMNBR As String
    
    Private _CONTSERIALNBR As String
    
    Private _BULKPICKPRNT As Byte
    
    Private _INDPICKPRNT As Byte
    
    Private _ISLINEINTRA As Byte
    
    Private _SOFULFILLMENTBIN As String
    
    Private _MULTIPLEBINS As Byte
    
    Private _DEX_ROW_TS As Date
    
    ''' <summary>
    ''' Because the mapping sets AutoSync.Always, LINQ to SQL fills this field after inserts and
    ''' updates, writing it directly rather than through the setter.
    ''' </summary>
    Private _DEX_ROW_ID As Integer
    
    ''' <summary>
    ''' Raised just before a setter stores a new value, always with the shared empty-name arguments;
    ''' the DataContext's change tracker listens to this event.
    ''' </summary>
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    ''' <summary>
    ''' Raised just after a setter stores a new value. It carries the property name as a string
    ''' literal copied into each setter, so renaming a property also requires renaming its literal,
    ''' or bound controls stop refreshing for that column.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Leaves every field at its type default: numbers are zero, strings and the binary field are
    ''' Nothing, and dates are Date.MinValue. LINQ to SQL uses this parameterless constructor when
    ''' it builds objects from rows and then overwrites the fields. Callers that create a new row
    ''' must set the NOT NULL strings, the binary column and the dates themselves.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' SOPTYPE is the first of four IsPrimaryKey columns. Together with SOPNUMBE, LNITMSEQ and
    ''' CMPNTSEQ it forms the key the DataContext uses for its identity cache, so two queries that
    ''' return the same four values yield the same object. Changing a key property on an object the
    ''' DataContext already tracks makes SubmitChanges throw, because LINQ to SQL does not allow a
    ''' tracked object's identity to change; a different key means deleting one object and inserting
    ''' another.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SOPTYPE", DbType:="SmallInt NOT NULL", IsPrimaryKey:=true)>  _
    Public Property SOPTYPE() As Short
        Get
            Return Me._SOPTYPE
        End Get
        Set
            ' The guard makes re-assigning the current value a no-op: no events fire and the
            ' DataContext does not see the object as modified. With 3 stored, setting 3 again
            ' skips the block, while setting 4 runs all three steps. The nested parentheses
            ' compare for equality and then test the Boolean against False, which is the same as
            ' Not (a = b) for a non-nullable Short.
            If ((Me._SOPTYPE = value)  _
                        = false) Then
                ' PropertyChanging must fire while the field still holds the old value, because
                ' that is when the change tracker copies the original. If the field were assigned
                ' first, the copied original would already contain the new value, and the
                ' generated UPDATE's concurrency check would compare against the wrong data.
                Me.SendPropertyChanging
                Me._SOPTYPE = value
                ' Raised only after the store, so a listener that reads SOPTYPE inside its handler
                ' sees the new value.
                Me.SendPropertyChanged("SOPTYPE")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Char(21) is fixed width, so SQL Server returns values padded with trailing spaces to 21
    ''' characters: a stored ABC comes back as ABC followed by 18 spaces. Code that compares or
    ''' displays SOPNUMBE usually needs Trim, and the column holds at most 21 characters.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SOPNUMBE", DbType:="Char(21) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true)>  _
    Public Property SOPNUMBE() As String
        Get
            Return Me._SOPNUMBE
        End Get
        Set
            ' String.Equals here is ordinal and case-sensitive, and it treats Nothing as equal
            ' only to Nothing. A loaded value padded to 21 characters therefore differs from the
            ' same text without padding. Assigning ABC over ABC plus 18 spaces raises both events
            ' and marks the object modified, even though the database stores the same padded text.
            ' Likewise, abc over ABC counts as a change whatever the column's collation.
            If (String.Equals(Me._SOPNUMBE, value) = false) Then
                Me.SendPropertyChanging
                Me._SOPNUMBE = value
                Me.SendPropertyChanged("SOPNUMBE")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Third key column. As an Int it ranges from -2147483648 to 2147483647, and like the other key
    ''' properties it must not change once the object is tracked.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LNITMSEQ", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
    Public Property LNITMSEQ() As Integer
        Get
            Return Me._LNITMSEQ
        End Get
        Set
            If ((Me._LNITMSEQ = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._LNITMSEQ = value
                Me.SendPropertyChanged("LNITMSEQ")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Last key column. The DataContext rejects a second object with the same four key values as
    ''' one it already tracks. Inserting an object whose key only the database already holds fails
    ''' with a primary-key violation when the changes are submitted.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CMPNTSEQ", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
    Public Property CMPNTSEQ() As Integer
        Get
            Return Me._CMPNTSEQ
        End Get
        Set
            If ((Me._CMPNTSEQ = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._CMPNTSEQ = value
                Me.SendPropertyChanged("CMPNTSEQ")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' ITEMNMBR holds up to 31 characters and is read back space-padded to that width. Like every
    ''' string column here it is NOT NULL, so the Nothing left by the constructor must be replaced
    ''' before an insert.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ITEMNMBR", DbType:="Char(31) NOT NULL", CanBeNull:=false)>  _
    Public Property ITEMNMBR() As String
        Get
            Return Me._ITEMNMBR
        End Get
        Set
            If (String.Equals(Me._ITEMNMBR, value) = false) Then
                Me.SendPropertyChanging
                Me._ITEMNMBR = value
                Me.SendPropertyChanged("ITEMNMBR")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' At 101 characters this is the widest Char column in the class. Every stored value, even an
    ''' empty string, comes back as exactly 101 characters of text and spaces, so length checks
    ''' should trim first.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ITEMDESC", DbType:="Char(101) NOT NULL", CanBeNull:=false)>  _
    Public Property ITEMDESC() As String
        Get
            Return Me._ITEMDESC
        End Get
        Set
            If (String.Equals(Me._ITEMDESC, value) = false) Then
                Me.SendPropertyChanging
                Me._ITEMDESC = value
                Me.SendPropertyChanged("ITEMDESC")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' SmallInt maps to Short, with a range of -32768 to 32767. Converting an Integer variable
    ''' holding 40000 with CShort throws OverflowException before the setter runs, so an
    ''' out-of-range value never reaches the column.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NONINVEN", DbType:="SmallInt NOT NULL")>  _
    Public Property NONINVEN() As Short
        Get
            Return Me._NONINVEN
        End Get
        Set
            If ((Me._NONINVEN = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._NONINVEN = value
                Me.SendPropertyChanged("NONINVEN")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Like NONINVEN, DROPSHIP is stored as a plain Short. The class gives no meaning to particular
    ''' values and enforces none, so any Short is accepted.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DROPSHIP", DbType:="SmallInt NOT NULL")>  _
    Public Property DROPSHIP() As Short
        Get
            Return Me._DROPSHIP
        End Get
        Set
            If ((Me._DROPSHIP = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._DROPSHIP = value
                Me.SendPropertyChanged("DROPSHIP")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Char(9): a four-character value comes back with five trailing spaces. Because the setter
    ''' compares ordinally, code that writes back the trimmed form of a loaded value causes an
    ''' UPDATE even though the stored text ends up the same.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UOFM", DbType:="Char(9) NOT NULL", CanBeNull:=false)>  _
    Public Property UOFM() As String
        Get
            Return Me._UOFM
        End Get
        Set
            If (String.Equals(Me._UOFM, value) = false) Then
                Me.SendPropertyChanging
                Me._UOFM = value
                Me.SendPropertyChanged("UOFM")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Char(11), space-padded on read. No association to another entity is mapped in this class, so
    ''' LINQ to SQL never checks that a LOCNCODE value refers to anything; only a database
    ''' constraint could reject it.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LOCNCODE", DbType:="Char(11) NOT NULL", CanBeNull:=false)>  _
    Public Property LOCNCODE() As String
        Get
            Return Me._LOCNCODE
        End Get
        Set
            If (String.Equals(Me._LOCNCODE, value) = false) Then
                Me.SendPropertyChanging
                Me._LOCNCODE = value
                Me.SendPropertyChanged("LOCNCODE")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Decimal(19,5) keeps 19 digits, five of them after the point, so the largest magnitude is
    ''' 99999999999999.99999 (14 digits before the point). A .NET Decimal beyond that makes the
    ''' write fail with an arithmetic overflow. A value with more than five fractional digits, such
    ''' as 1.234567, is stored rounded to 1.23457, so the value read back can differ from the value
    ''' assigned.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UNITCOST", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property UNITCOST() As Decimal
        Get
            Return Me._UNITCOST
        End Get
        Set
            ' Decimal equality ignores scale: with 1.0 stored, assigning 1.00 compares equal and
            ' raises nothing, even though the two values print differently. Only a numeric
            ' difference, such as 1.0 to 1.00001, counts as a change.
            If ((Me._UNITCOST = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._UNITCOST = value
                Me.SendPropertyChanged("UNITCOST")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' This column, like each column here without an UpdateCheck setting, uses LINQ to SQL's
    ''' default of always checking, so its original value goes into the WHERE clause of every UPDATE
    ''' or DELETE for this row. If another process changes ORUNTCST after this object was loaded,
    ''' SubmitChanges finds zero rows affected and raises a ChangeConflictException.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ORUNTCST", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property ORUNTCST() As Decimal
        Get
            Return Me._ORUNTCST
        End Get
        Set
            If ((Me._ORUNTCST = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ORUNTCST = value
                Me.SendPropertyChanged("ORUNTCST")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UNITPRCE", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property UNITPRCE() As Decimal
        Get
            Return Me._UNITPRCE
        End Get
        Set
            If ((Me._UNITPRCE = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._UNITPRCE = value
                Me.SendPropertyChanged("UNITPRCE")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ORUNTPRC", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property ORUNTPRC() As Decimal
        Get
            Return Me._ORUNTPRC
        End Get
        Set
            If ((Me._ORUNTPRC = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ORUNTPRC = value
                Me.SendPropertyChanged("ORUNTPRC")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' XTNDPRCE is stored only as assigned. No setter reads or writes any field other than its own,
    ''' so changing UNITPRCE or QUANTITY leaves XTNDPRCE untouched, and any agreement between such
    ''' columns must be kept by the calling code.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_XTNDPRCE", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property XTNDPRCE() As Decimal
        Get
            Return Me._XTNDPRCE
        End Get
        Set
            If ((Me._XTNDPRCE = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._XTNDPRCE = value
                Me.SendPropertyChanged("XTNDPRCE")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OXTNDPRC", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property OXTNDPRC() As Decimal
        Get
            Return Me._OXTNDPRC
        End Get
        Set
            If ((Me._OXTNDPRC = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._OXTNDPRC = value
                Me.SendPropertyChanged("OXTNDPRC")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The setters never reject negative amounts and the mapping accepts any sign, so assigning
    ''' -5.5 here is saved and read back as -5.50000.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_REMPRICE", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property REMPRICE() As Decimal
        Get
            Return Me._REMPRICE
        End Get
        Set
            If ((Me._REMPRICE = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._REMPRICE = value
                Me.SendPropertyChanged("REMPRICE")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OREPRICE", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property OREPRICE() As Decimal
        Get
            Return Me._OREPRICE
        End Get
        Set
            If ((Me._OREPRICE = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._OREPRICE = value
                Me.SendPropertyChanged("OREPRICE")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EXTDCOST", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property EXTDCOST() As Decimal
        Get
            Return Me._EXTDCOST
        End Get
        Set
            If ((Me._EXTDCOST = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._EXTDCOST = value
                Me.SendPropertyChanged("EXTDCOST")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OREXTCST", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property OREXTCST() As Decimal
        Get
            Return Me._OREXTCST
        End Get
        Set
            If ((Me._OREXTCST = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._OREXTCST = value
                Me.SendPropertyChanged("OREXTCST")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MRKDNAMT", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property MRKDNAMT() As Decimal
        Get
            Return Me._MRKDNAMT
        End Get
        Set
            If ((Me._MRKDNAMT = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._MRKDNAMT = value
                Me.SendPropertyChanged("MRKDNAMT")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ORMRKDAM", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property ORMRKDAM() As Decimal
        Get
            Return Me._ORMRKDAM
        End Get
        Set
            If ((Me._ORMRKDAM = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ORMRKDAM = value
                Me.SendPropertyChanged("ORMRKDAM")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' MRKDNPCT is a Short, so it holds whole numbers only. A fractional Decimal passed through
    ''' CShort is rounded to the nearest even integer before the setter sees it, so 2.5 becomes 2
    ''' and 3.5 becomes 4.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MRKDNPCT", DbType:="SmallInt NOT NULL")>  _
    Public Property MRKDNPCT() As Short
        Get
            Return Me._MRKDNPCT
        End Get
        Set
            If ((Me._MRKDNPCT = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._MRKDNPCT = value
                Me.SendPropertyChanged("MRKDNPCT")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MRKDNTYP", DbType:="SmallInt NOT NULL")>  _
    Public Property MRKDNTYP() As Short
        Get
            Return Me._MRKDNTYP
        End Get
        Set
            If ((Me._MRKDNTYP = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._MRKDNTYP = value
                Me.SendPropertyChanged("MRKDNTYP")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' INVINDX and the other INDX columns through DMGDINDX are plain Int values with no mapped
    ''' association. LINQ to SQL neither loads nor checks any row they might match, and a number
    ''' that matches nothing is accepted unless the database itself objects.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_INVINDX", DbType:="Int NOT NULL")>  _
    Public Property INVINDX() As Integer
        Get
            Return Me._INVINDX
        End Get
        Set
            If ((Me._INVINDX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._INVINDX = value
                Me.SendPropertyChanged("INVINDX")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CSLSINDX", DbType:="Int NOT NULL")>  _
    Public Property CSLSINDX() As Integer
        Get
            Return Me._CSLSINDX
        End Get
        Set
            If ((Me._CSLSINDX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._CSLSINDX = value
                Me.SendPropertyChanged("CSLSINDX")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SLSINDX", DbType:="Int NOT NULL")>  _
    Public Property SLSINDX() As Integer
        Get
            Return Me._SLSINDX
        End Get
        Set
            If ((Me._SLSINDX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._SLSINDX = value
                Me.SendPropertyChanged("SLSINDX")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MKDNINDX", DbType:="Int NOT NULL")>  _
    Public Property MKDNINDX() As Integer
        Get
            Return Me._MKDNINDX
        End Get
        Set
            If ((Me._MKDNINDX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._MKDNINDX = value
                Me.SendPropertyChanged("MKDNINDX")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RTNSINDX", DbType:="Int NOT NULL")>  _
    Public Property RTNSINDX() As Integer
        Get
            Return Me._RTNSINDX
        End Get
        Set
            If ((Me._RTNSINDX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._RTNSINDX = value
                Me.SendPropertyChanged("RTNSINDX")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_INUSINDX", DbType:="Int NOT NULL")>  _
    Public Property INUSINDX() As Integer
        Get
            Return Me._INUSINDX
        End Get
        Set
            If ((Me._INUSINDX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._INUSINDX = value
                Me.SendPropertyChanged("INUSINDX")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_INSRINDX", DbType:="Int NOT NULL")>  _
    Public Property INSRINDX() As Integer
        Get
            Return Me._INSRINDX
        End Get
        Set
            If ((Me._INSRINDX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._INSRINDX = value
                Me.SendPropertyChanged("INSRINDX")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DMGDINDX", DbType:="Int NOT NULL")>  _
    Public Property DMGDINDX() As Integer
        Get
            Return Me._DMGDINDX
        End Get
        Set
            If ((Me._DMGDINDX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._DMGDINDX = value
                Me.SendPropertyChanged("DMGDINDX")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' ITMTSHID is one of several Char(15) columns in this class: it holds at most 15 characters,
    ''' comes back padded to 15, and is compared ordinally by the setter.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ITMTSHID", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
    Public Property ITMTSHID() As String
        Get
            Return Me._ITMTSHID
        End Get
        Set
            If (String.Equals(Me._ITMTSHID, value) = false) Then
                Me.SendPropertyChanging
                Me._ITMTSHID = value
                Me.SendPropertyChanged("ITMTSHID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' IVITMTXB follows the same Short pattern as the other SmallInt columns; VB converts True to
    ''' -1 for a Short, so Boolean values passed through CShort store -1, not 1.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IVITMTXB", DbType:="SmallInt NOT NULL")>  _
    Public Property IVITMTXB() As Short
        Get
            Return Me._IVITMTXB
        End Get
        Set
            If ((Me._IVITMTXB = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._IVITMTXB = value
                Me.SendPropertyChanged("IVITMTXB")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BKTSLSAM", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property BKTSLSAM() As Decimal
        Get
            Return Me._BKTSLSAM
        End Get
        Set
            If ((Me._BKTSLSAM = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._BKTSLSAM = value
                Me.SendPropertyChanged("BKTSLSAM")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ORBKTSLS", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property ORBKTSLS() As Decimal
        Get
            Return Me._ORBKTSLS
        End Get
        Set
            If ((Me._ORBKTSLS = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ORBKTSLS = value
                Me.SendPropertyChanged("ORBKTSLS")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Nothing ties TAXAMNT to TXBTXAMT, OTAXTAMT or TAXSCHID. Each is stored exactly as assigned
    ''' and compared against only its own old value when deciding whether to raise events.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TAXAMNT", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property TAXAMNT() As Decimal
        Get
            Return Me._TAXAMNT
        End Get
        Set
            If ((Me._TAXAMNT = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._TAXAMNT = value
                Me.SendPropertyChanged("TAXAMNT")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ORTAXAMT", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property ORTAXAMT() As Decimal
        Get
            Return Me._ORTAXAMT
        End Get
        Set
            If ((Me._ORTAXAMT = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ORTAXAMT = value
                Me.SendPropertyChanged("ORTAXAMT")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TXBTXAMT", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property TXBTXAMT() As Decimal
        Get
            Return Me._TXBTXAMT
        End Get
        Set
            If ((Me._TXBTXAMT = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._TXBTXAMT = value
                Me.SendPropertyChanged("TXBTXAMT")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OTAXTAMT", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property OTAXTAMT() As Decimal
        Get
            Return Me._OTAXTAMT
        End Get
        Set
            If ((Me._OTAXTAMT = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._OTAXTAMT = value
                Me.SendPropertyChanged("OTAXTAMT")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' TinyInt maps to Byte, with a range of 0 to 255. Converting 256 or -1 with CByte throws
    ''' OverflowException before the setter is reached, and because Byte is unsigned, no negative
    ''' value can be stored here.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BSIVCTTL", DbType:="TinyInt NOT NULL")>  _
    Public Property BSIVCTTL() As Byte
        Get
            Return Me._BSIVCTTL
        End Get
        Set
            If ((Me._BSIVCTTL = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._BSIVCTTL = value
                Me.SendPropertyChanged("BSIVCTTL")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TRDISAMT", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property TRDISAMT() As Decimal
        Get
            Return Me._TRDISAMT
        End Get
        Set
            If ((Me._TRDISAMT = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._TRDISAMT = value
                Me.SendPropertyChanged("TRDISAMT")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ORTDISAM", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property ORTDISAM() As Decimal
        Get
            Return Me._ORTDISAM
        End Get
        Set
            If ((Me._ORTDISAM = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ORTDISAM = value
                Me.SendPropertyChanged("ORTDISAM")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DISCSALE", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property DISCSALE() As Decimal
        Get
            Return Me._DISCSALE
        End Get
        Set
            If ((Me._DISCSALE = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._DISCSALE = value
                Me.SendPropertyChanged("DISCSALE")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ORDAVSLS", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property ORDAVSLS() As Decimal
        Get
            Return Me._ORDAVSLS
        End Get
        Set
            If ((Me._ORDAVSLS = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ORDAVSLS = value
                Me.SendPropertyChanged("ORDAVSLS")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' QUANTITY starts at zero on a new object and, like every Decimal column here, keeps five
    ''' decimal places in the database, so 2.5 is read back as 2.50000. The setter treats 2.5 and
    ''' 2.50000 as equal, so re-assigning either form after a reload raises nothing.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_QUANTITY", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property QUANTITY() As Decimal
        Get
            Return Me._QUANTITY
        End Get
        Set
            If ((Me._QUANTITY = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._QUANTITY = value
                Me.SendPropertyChanged("QUANTITY")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The property name and the Storage string must both match the field exactly: LINQ to SQL
    ''' finds _ATYALLOC by that string at runtime, so a typo surfaces only when the mapping for this
    ''' class is first built, not at compile time.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ATYALLOC", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property ATYALLOC() As Decimal
        Get
            Return Me._ATYALLOC
        End Get
        Set
            If ((Me._ATYALLOC = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ATYALLOC = value
                Me.SendPropertyChanged("ATYALLOC")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_QTYINSVC", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property QTYINSVC() As Decimal
        Get
            Return Me._QTYINSVC
        End Get
        Set
            If ((Me._QTYINSVC = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._QTYINSVC = value
                Me.SendPropertyChanged("QTYINSVC")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_QTYINUSE", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property QTYINUSE() As Decimal
        Get
            Return Me._QTYINUSE
        End Get
        Set
            If ((Me._QTYINUSE = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._QTYINUSE = value
                Me.SendPropertyChanged("QTYINUSE")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_QTYDMGED", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property QTYDMGED() As Decimal
        Get
            Return Me._QTYDMGED
        End Get
        Set
            If ((Me._QTYDMGED = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._QTYDMGED = value
                Me.SendPropertyChanged("QTYDMGED")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_QTYRTRND", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property QTYRTRND() As Decimal
        Get
            Return Me._QTYRTRND
        End Get
        Set
            If ((Me._QTYRTRND = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._QTYRTRND = value
                Me.SendPropertyChanged("QTYRTRND")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_QTYONHND", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property QTYONHND() As Decimal
        Get
            Return Me._QTYONHND
        End Get
        Set
            If ((Me._QTYONHND = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._QTYONHND = value
                Me.SendPropertyChanged("QTYONHND")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_QTYCANCE", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property QTYCANCE() As Decimal
        Get
            Return Me._QTYCANCE
        End Get
        Set
            If ((Me._QTYCANCE = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._QTYCANCE = value
                Me.SendPropertyChanged("QTYCANCE")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_QTYCANOT", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property QTYCANOT() As Decimal
        Get
            Return Me._QTYCANOT
        End Get
        Set
            If ((Me._QTYCANOT = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._QTYCANOT = value
                Me.SendPropertyChanged("QTYCANOT")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_QTYONPO", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property QTYONPO() As Decimal
        Get
            Return Me._QTYONPO
        End Get
        Set
            If ((Me._QTYONPO = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._QTYONPO = value
                Me.SendPropertyChanged("QTYONPO")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' No setter compares one quantity with another. A QTYORDER smaller than QTYFULFI, for example,
    ''' is accepted here and saved as is.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_QTYORDER", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property QTYORDER() As Decimal
        Get
            Return Me._QTYORDER
        End Get
        Set
            If ((Me._QTYORDER = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._QTYORDER = value
                Me.SendPropertyChanged("QTYORDER")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_QTYPRBAC", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property QTYPRBAC() As Decimal
        Get
            Return Me._QTYPRBAC
        End Get
        Set
            If ((Me._QTYPRBAC = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._QTYPRBAC = value
                Me.SendPropertyChanged("QTYPRBAC")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_QTYPRBOO", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property QTYPRBOO() As Decimal
        Get
            Return Me._QTYPRBOO
        End Get
        Set
            If ((Me._QTYPRBOO = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._QTYPRBOO = value
                Me.SendPropertyChanged("QTYPRBOO")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_QTYPRINV", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property QTYPRINV() As Decimal
        Get
            Return Me._QTYPRINV
        End Get
        Set
            If ((Me._QTYPRINV = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._QTYPRINV = value
                Me.SendPropertyChanged("QTYPRINV")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_QTYPRORD", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property QTYPRORD() As Decimal
        Get
            Return Me._QTYPRORD
        End Get
        Set
            If ((Me._QTYPRORD = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._QTYPRORD = value
                Me.SendPropertyChanged("QTYPRORD")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' QTYPRVRECVD is an ordinary Decimal(19,5) column; its longer name has no effect on mapping
    ''' beyond becoming the column name in generated SQL, since no Name is given in the attribute.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_QTYPRVRECVD", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property QTYPRVRECVD() As Decimal
        Get
            Return Me._QTYPRVRECVD
        End Get
        Set
            If ((Me._QTYPRVRECVD = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._QTYPRVRECVD = value
                Me.SendPropertyChanged("QTYPRVRECVD")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_QTYRECVD", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property QTYRECVD() As Decimal
        Get
            Return Me._QTYRECVD
        End Get
        Set
            If ((Me._QTYRECVD = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._QTYRECVD = value
                Me.SendPropertyChanged("QTYRECVD")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_QTYREMAI", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property QTYREMAI() As Decimal
        Get
            Return Me._QTYREMAI
        End Get
        Set
            If ((Me._QTYREMAI = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._QTYREMAI = value
                Me.SendPropertyChanged("QTYREMAI")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_QTYREMBO", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property QTYREMBO() As Decimal
        Get
            Return Me._QTYREMBO
        End Get
        Set
            If ((Me._QTYREMBO = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._QTYREMBO = value
                Me.SendPropertyChanged("QTYREMBO")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_QTYTBAOR", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property QTYTBAOR() As Decimal
        Get
            Return Me._QTYTBAOR
        End Get
        Set
            If ((Me._QTYTBAOR = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._QTYTBAOR = value
                Me.SendPropertyChanged("QTYTBAOR")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_QTYTOINV", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property QTYTOINV() As Decimal
        Get
            Return Me._QTYTOINV
        End Get
        Set
            If ((Me._QTYTOINV = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._QTYTOINV = value
                Me.SendPropertyChanged("QTYTOINV")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_QTYTORDR", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property QTYTORDR() As Decimal
        Get
            Return Me._QTYTORDR
        End Get
        Set
            If ((Me._QTYTORDR = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._QTYTORDR = value
                Me.SendPropertyChanged("QTYTORDR")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_QTYFULFI", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property QTYFULFI() As Decimal
        Get
            Return Me._QTYFULFI
        End Get
        Set
            If ((Me._QTYFULFI = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._QTYFULFI = value
                Me.SendPropertyChanged("QTYFULFI")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_QTYSLCTD", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property QTYSLCTD() As Decimal
        Get
            Return Me._QTYSLCTD
        End Get
        Set
            If ((Me._QTYSLCTD = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._QTYSLCTD = value
                Me.SendPropertyChanged("QTYSLCTD")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' QTYBSUOM is stored independently of UOFM and QUANTITY; no conversion between them happens
    ''' anywhere in this class.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_QTYBSUOM", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property QTYBSUOM() As Decimal
        Get
            Return Me._QTYBSUOM
        End Get
        Set
            If ((Me._QTYBSUOM = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._QTYBSUOM = value
                Me.SendPropertyChanged("QTYBSUOM")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EXTQTYAL", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property EXTQTYAL() As Decimal
        Get
            Return Me._EXTQTYAL
        End Get
        Set
            If ((Me._EXTQTYAL = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._EXTQTYAL = value
                Me.SendPropertyChanged("EXTQTYAL")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EXTQTYSEL", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property EXTQTYSEL() As Decimal
        Get
            Return Me._EXTQTYSEL
        End Get
        Set
            If ((Me._EXTQTYSEL = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._EXTQTYSEL = value
                Me.SendPropertyChanged("EXTQTYSEL")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' A SQL Server datetime keeps time to roughly one three-hundredth of a second, rounding
    ''' milliseconds to .000, .003 or .007. A Date assigned with 12:00:00.005 is read back as
    ''' 12:00:00.007, so a reloaded ReqShipDate can differ from the Date originally assigned.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReqShipDate", DbType:="DateTime NOT NULL")>  _
    Public Property ReqShipDate() As Date
        Get
            Return Me._ReqShipDate
        End Get
        Set
            ' Date equality compares ticks only and ignores Kind. A Local and a Utc value with the
            ' same clock reading are equal and raise nothing, while the same instant written in
            ' two time zones counts as a change.
            If ((Me._ReqShipDate = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ReqShipDate = value
                Me.SendPropertyChanged("ReqShipDate")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The mapping does no time-zone conversion: the assigned Date is written as is, and values
    ''' read back have Kind Unspecified.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FUFILDAT", DbType:="DateTime NOT NULL")>  _
    Public Property FUFILDAT() As Date
        Get
            Return Me._FUFILDAT
        End Get
        Set
            If ((Me._FUFILDAT = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._FUFILDAT = value
                Me.SendPropertyChanged("FUFILDAT")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' No ordering is enforced among ReqShipDate, FUFILDAT and ACTLSHIP. Each setter checks only
    ''' its own old value, so any combination of dates in the datetime range is saved.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ACTLSHIP", DbType:="DateTime NOT NULL")>  _
    Public Property ACTLSHIP() As Date
        Get
            Return Me._ACTLSHIP
        End Get
        Set
            If ((Me._ACTLSHIP = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ACTLSHIP = value
                Me.SendPropertyChanged("ACTLSHIP")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' SHIPMTHD, SALSTERR, SLPRSNID and COMMNTID are separate Char(15) columns with identical
    ''' setters; none of them is looked up or validated here.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SHIPMTHD", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
    Public Property SHIPMTHD() As String
        Get
            Return Me._SHIPMTHD
        End Get
        Set
            If (String.Equals(Me._SHIPMTHD, value) = false) Then
                Me.SendPropertyChanging
                Me._SHIPMTHD = value
                Me.SendPropertyChanged("SHIPMTHD")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SALSTERR", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
    Public Property SALSTERR() As String
        Get
            Return Me._SALSTERR
        End Get
        Set
            If (String.Equals(Me._SALSTERR, value) = false) Then
                Me.SendPropertyChanging
                Me._SALSTERR = value
                Me.SendPropertyChanged("SALSTERR")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SLPRSNID", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
    Public Property SLPRSNID() As String
        Get
            Return Me._SLPRSNID
        End Get
        Set
            If (String.Equals(Me._SLPRSNID, value) = false) Then
                Me.SendPropertyChanging
                Me._SLPRSNID = value
                Me.SendPropertyChanged("SLPRSNID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Char(11) bounds PRCLEVEL to 11 characters, padded on read like the other fixed-width
    ''' strings.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PRCLEVEL", DbType:="Char(11) NOT NULL", CanBeNull:=false)>  _
    Public Property PRCLEVEL() As String
        Get
            Return Me._PRCLEVEL
        End Get
        Set
            If (String.Equals(Me._PRCLEVEL, value) = false) Then
                Me.SendPropertyChanging
                Me._PRCLEVEL = value
                Me.SendPropertyChanged("PRCLEVEL")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_COMMNTID", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
    Public Property COMMNTID() As String
        Get
            Return Me._COMMNTID
        End Get
        Set
            If (String.Equals(Me._COMMNTID, value) = false) Then
                Me.SendPropertyChanging
                Me._COMMNTID = value
                Me.SendPropertyChanged("COMMNTID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' BRKFLD1, BRKFLD2 and BRKFLD3 are three separate SmallInt columns. Their setters are
    ''' identical and nothing keeps the three values in step.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BRKFLD1", DbType:="SmallInt NOT NULL")>  _
    Public Property BRKFLD1() As Short
        Get
            Return Me._BRKFLD1
        End Get
        Set
            If ((Me._BRKFLD1 = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._BRKFLD1 = value
                Me.SendPropertyChanged("BRKFLD1")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BRKFLD2", DbType:="SmallInt NOT NULL")>  _
    Public Property BRKFLD2() As Short
        Get
            Return Me._BRKFLD2
        End Get
        Set
            If ((Me._BRKFLD2 = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._BRKFLD2 = value
                Me.SendPropertyChanged("BRKFLD2")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BRKFLD3", DbType:="SmallInt NOT NULL")>  _
    Public Property BRKFLD3() As Short
        Get
            Return Me._BRKFLD3
        End Get
        Set
            If ((Me._BRKFLD3 = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._BRKFLD3 = value
                Me.SendPropertyChanged("BRKFLD3")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' CURRNIDX is a plain Short; no currency handling or rounding in this class depends on it.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CURRNIDX", DbType:="SmallInt NOT NULL")>  _
    Public Property CURRNIDX() As Short
        Get
            Return Me._CURRNIDX
        End Get
        Set
            If ((Me._CURRNIDX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._CURRNIDX = value
                Me.SendPropertyChanged("CURRNIDX")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Char(13) bounds TRXSORCE to 13 characters, returned space-padded.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TRXSORCE", DbType:="Char(13) NOT NULL", CanBeNull:=false)>  _
    Public Property TRXSORCE() As String
        Get
            Return Me._TRXSORCE
        End Get
        Set
            If (String.Equals(Me._TRXSORCE, value) = false) Then
                Me.SendPropertyChanging
                Me._TRXSORCE = value
                Me.SendPropertyChanged("TRXSORCE")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' SOPLNERR is the only column marked UpdateCheck.Never, so its original value is left out of
    ''' the WHERE clause of UPDATE and DELETE statements. If another process changes it between load
    ''' and submit, no conflict is raised, and a submitted change to it simply overwrites. Binary(4)
    ''' is fixed at four bytes, and SQL Server pads shorter data with zero bytes.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SOPLNERR", DbType:="Binary(4) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property SOPLNERR() As System.Data.Linq.Binary
        Get
            Return Me._SOPLNERR
        End Get
        Set
            ' Object.Equals returns True when both values are Nothing and False when only one is;
            ' otherwise it defers to Binary.Equals, which compares the bytes rather than the
            ' references. Assigning a new Binary built from the same four bytes therefore raises
            ' nothing.
            If (Object.Equals(Me._SOPLNERR, value) = false) Then
                Me.SendPropertyChanging
                Me._SOPLNERR = value
                Me.SendPropertyChanged("SOPLNERR")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' ORGSEQNM is an ordinary Int and, unlike LNITMSEQ and CMPNTSEQ, is not part of the key, so it
    ''' can be changed on a tracked object.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ORGSEQNM", DbType:="Int NOT NULL")>  _
    Public Property ORGSEQNM() As Integer
        Get
            Return Me._ORGSEQNM
        End Get
        Set
            If ((Me._ORGSEQNM = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ORGSEQNM = value
                Me.SendPropertyChanged("ORGSEQNM")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' ITEMCODE (Char(15)) is independent of ITEMNMBR; changing one never changes the other.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ITEMCODE", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
    Public Property ITEMCODE() As String
        Get
            Return Me._ITEMCODE
        End Get
        Set
            If (String.Equals(Me._ITEMCODE, value) = false) Then
                Me.SendPropertyChanging
                Me._ITEMCODE = value
                Me.SendPropertyChanged("ITEMCODE")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' PURCHSTAT is stored as a raw Short; the class defines no enum or named values for it.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PURCHSTAT", DbType:="SmallInt NOT NULL")>  _
    Public Property PURCHSTAT() As Short
        Get
            Return Me._PURCHSTAT
        End Get
        Set
            If ((Me._PURCHSTAT = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._PURCHSTAT = value
                Me.SendPropertyChanged("PURCHSTAT")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' DECPLQTY, DECPLCUR and ODECPLCU are stored as plain Short values. No property rounds any
    ''' Decimal column according to them, so they affect nothing inside this class.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DECPLQTY", DbType:="SmallInt NOT NULL")>  _
    Public Property DECPLQTY() As Short
        Get
            Return Me._DECPLQTY
        End Get
        Set
            If ((Me._DECPLQTY = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._DECPLQTY = value
                Me.SendPropertyChanged("DECPLQTY")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DECPLCUR", DbType:="SmallInt NOT NULL")>  _
    Public Property DECPLCUR() As Short
        Get
            Return Me._DECPLCUR
        End Get
        Set
            If ((Me._DECPLCUR = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._DECPLCUR = value
                Me.SendPropertyChanged("DECPLCUR")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ODECPLCU", DbType:="SmallInt NOT NULL")>  _
    Public Property ODECPLCU() As Short
        Get
            Return Me._ODECPLCU
        End Get
        Set
            If ((Me._ODECPLCU = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ODECPLCU = value
                Me.SendPropertyChanged("ODECPLCU")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' QTYTOSHP shares the Decimal(19,5) rules above: five fractional digits kept and an overflow
    ''' past 14 integer digits.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_QTYTOSHP", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property QTYTOSHP() As Decimal
        Get
            Return Me._QTYTOSHP
        End Get
        Set
            If ((Me._QTYTOSHP = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._QTYTOSHP = value
                Me.SendPropertyChanged("QTYTOSHP")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Stored as a Byte. VB converts True to 255 through CByte, so a Boolean passed in that way
    ''' stores 255 rather than 1.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_XFRSHDOC", DbType:="TinyInt NOT NULL")>  _
    Public Property XFRSHDOC() As Byte
        Get
            Return Me._XFRSHDOC
        End Get
        Set
            If ((Me._XFRSHDOC = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._XFRSHDOC = value
                Me.SendPropertyChanged("XFRSHDOC")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' EXCEPTIONALDEMAND uses the same Byte pattern as XFRSHDOC, with the range 0 to 255 and no
    ''' conversion in the setter.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EXCEPTIONALDEMAND", DbType:="TinyInt NOT NULL")>  _
    Public Property EXCEPTIONALDEMAND() As Byte
        Get
            Return Me._EXCEPTIONALDEMAND
        End Get
        Set
            If ((Me._EXCEPTIONALDEMAND = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._EXCEPTIONALDEMAND = value
                Me.SendPropertyChanged("EXCEPTIONALDEMAND")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' TAXSCHID and TXSCHSRC are independent columns; setting one neither clears nor checks the
    ''' other.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TAXSCHID", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
    Public Property TAXSCHID() As String
        Get
            Return Me._TAXSCHID
        End Get
        Set
            If (String.Equals(Me._TAXSCHID, value) = false) Then
                Me.SendPropertyChanging
                Me._TAXSCHID = value
                Me.SendPropertyChanged("TAXSCHID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TXSCHSRC", DbType:="SmallInt NOT NULL")>  _
    Public Property TXSCHSRC() As Short
        Get
            Return Me._TXSCHSRC
        End Get
        Set
            If ((Me._TXSCHSRC = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._TXSCHSRC = value
                Me.SendPropertyChanged("TXSCHSRC")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' PRSTADCD is Char(15); no address columns below are loaded or refreshed when it changes.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PRSTADCD", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
    Public Property PRSTADCD() As String
        Get
            Return Me._PRSTADCD
        End Get
        Set
            If (String.Equals(Me._PRSTADCD, value) = false) Then
                Me.SendPropertyChanging
                Me._PRSTADCD = value
                Me.SendPropertyChanged("PRSTADCD")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' No Name is given in the ColumnAttribute, so the column name in generated SQL is the member
    ''' name, here ShipToName with its mixed case. Renaming the property therefore renames the
    ''' column LINQ to SQL looks for. Char(65) allows up to 65 characters.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ShipToName", DbType:="Char(65) NOT NULL", CanBeNull:=false)>  _
    Public Property ShipToName() As String
        Get
            Return Me._ShipToName
        End Get
        Set
            If (String.Equals(Me._ShipToName, value) = false) Then
                Me.SendPropertyChanging
                Me._ShipToName = value
                Me.SendPropertyChanged("ShipToName")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' CNTCPRSN is Char(61), like the three address lines that follow.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CNTCPRSN", DbType:="Char(61) NOT NULL", CanBeNull:=false)>  _
    Public Property CNTCPRSN() As String
        Get
            Return Me._CNTCPRSN
        End Get
        Set
            If (String.Equals(Me._CNTCPRSN, value) = false) Then
                Me.SendPropertyChanging
                Me._CNTCPRSN = value
                Me.SendPropertyChanged("CNTCPRSN")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' ADDRESS1, ADDRESS2 and ADDRESS3 are three separate Char(61) columns. Text too long for one
    ''' is not carried over to the next.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ADDRESS1", DbType:="Char(61) NOT NULL", CanBeNull:=false)>  _
    Public Property ADDRESS1() As String
        Get
            Return Me._ADDRESS1
        End Get
        Set
            If (String.Equals(Me._ADDRESS1, value) = false) Then
                Me.SendPropertyChanging
                Me._ADDRESS1 = value
                Me.SendPropertyChanged("ADDRESS1")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ADDRESS2", DbType:="Char(61) NOT NULL", CanBeNull:=false)>  _
    Public Property ADDRESS2() As String
        Get
            Return Me._ADDRESS2
        End Get
        Set
            If (String.Equals(Me._ADDRESS2, value) = false) Then
                Me.SendPropertyChanging
                Me._ADDRESS2 = value
                Me.SendPropertyChanged("ADDRESS2")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ADDRESS3", DbType:="Char(61) NOT NULL", CanBeNull:=false)>  _
    Public Property ADDRESS3() As String
        Get
            Return Me._ADDRESS3
        End Get
        Set
            If (String.Equals(Me._ADDRESS3, value) = false) Then
                Me.SendPropertyChanging
                Me._ADDRESS3 = value
                Me.SendPropertyChanged("ADDRESS3")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' CITY is Char(35).
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CITY", DbType:="Char(35) NOT NULL", CanBeNull:=false)>  _
    Public Property CITY() As String
        Get
            Return Me._CITY
        End Get
        Set
            If (String.Equals(Me._CITY, value) = false) Then
                Me.SendPropertyChanging
                Me._CITY = value
                Me.SendPropertyChanged("CITY")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' STATE is Char(29).
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_STATE", DbType:="Char(29) NOT NULL", CanBeNull:=false)>  _
    Public Property STATE() As String
        Get
            Return Me._STATE
        End Get
        Set
            If (String.Equals(Me._STATE, value) = false) Then
                Me.SendPropertyChanging
                Me._STATE = value
                Me.SendPropertyChanged("STATE")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' ZIPCODE is stored as Char(11) text, so leading zeros survive, and it is read back padded to
    ''' 11 characters.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ZIPCODE", DbType:="Char(11) NOT NULL", CanBeNull:=false)>  _
    Public Property ZIPCODE() As String
        Get
            Return Me._ZIPCODE
        End Get
        Set
            If (String.Equals(Me._ZIPCODE, value) = false) Then
                Me.SendPropertyChanging
                Me._ZIPCODE = value
                Me.SendPropertyChanged("ZIPCODE")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' CCode is Char(7), the narrowest string column in this class.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CCode", DbType:="Char(7) NOT NULL", CanBeNull:=false)>  _
    Public Property CCode() As String
        Get
            Return Me._CCode
        End Get
        Set
            If (String.Equals(Me._CCode, value) = false) Then
                Me.SendPropertyChanging
                Me._CCode = value
                Me.SendPropertyChanged("CCode")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_COUNTRY", DbType:="Char(61) NOT NULL", CanBeNull:=false)>  _
    Public Property COUNTRY() As String
        Get
            Return Me._COUNTRY
        End Get
        Set
            If (String.Equals(Me._COUNTRY, value) = false) Then
                Me.SendPropertyChanging
                Me._COUNTRY = value
                Me.SendPropertyChanged("COUNTRY")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' PHONE1, PHONE2, PHONE3 and FAXNUMBR are Char(21) text with no format check in their setters.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PHONE1", DbType:="Char(21) NOT NULL", CanBeNull:=false)>  _
    Public Property PHONE1() As String
        Get
            Return Me._PHONE1
        End Get
        Set
            If (String.Equals(Me._PHONE1, value) = false) Then
                Me.SendPropertyChanging
                Me._PHONE1 = value
                Me.SendPropertyChanged("PHONE1")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PHONE2", DbType:="Char(21) NOT NULL", CanBeNull:=false)>  _
    Public Property PHONE2() As String
        Get
            Return Me._PHONE2
        End Get
        Set
            If (String.Equals(Me._PHONE2, value) = false) Then
                Me.SendPropertyChanging
                Me._PHONE2 = value
                Me.SendPropertyChanged("PHONE2")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PHONE3", DbType:="Char(21) NOT NULL", CanBeNull:=false)>  _
    Public Property PHONE3() As String
        Get
            Return Me._PHONE3
        End Get
        Set
            If (String.Equals(Me._PHONE3, value) = false) Then
                Me.SendPropertyChanging
                Me._PHONE3 = value
                Me.SendPropertyChanged("PHONE3")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FAXNUMBR", DbType:="Char(21) NOT NULL", CanBeNull:=false)>  _
    Public Property FAXNUMBR() As String
        Get
            Return Me._FAXNUMBR
        End Get
        Set
            If (String.Equals(Me._FAXNUMBR, value) = false) Then
                Me.SendPropertyChanging
                Me._FAXNUMBR = value
                Me.SendPropertyChanged("FAXNUMBR")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Flags is a single Short. The class defines no named bits or enum for it, so any value from
    ''' -32768 to 32767 is accepted.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Flags", DbType:="SmallInt NOT NULL")>  _
    Public Property Flags() As Short
        Get
            Return Me._Flags
        End Get
        Set
            If ((Me._Flags = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Flags = value
                Me.SendPropertyChanged("Flags")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' BackoutTradeDisc and OrigBackoutTradeDisc are separate Decimal(19,5) columns; neither setter
    ''' copies its value into the other.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BackoutTradeDisc", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property BackoutTradeDisc() As Decimal
        Get
            Return Me._BackoutTradeDisc
        End Get
        Set
            If ((Me._BackoutTradeDisc = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._BackoutTradeDisc = value
                Me.SendPropertyChanged("BackoutTradeDisc")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OrigBackoutTradeDisc", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property OrigBackoutTradeDisc() As Decimal
        Get
            Return Me._OrigBackoutTradeDisc
        End Get
        Set
            If ((Me._OrigBackoutTradeDisc = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._OrigBackoutTradeDisc = value
                Me.SendPropertyChanged("OrigBackoutTradeDisc")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' GPSFOINTEGRATIONID and INTEGRATIONID are both Char(31) and independent of INTEGRATIONSOURCE;
    ''' the class checks no combination of the three.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GPSFOINTEGRATIONID", DbType:="Char(31) NOT NULL", CanBeNull:=false)>  _
    Public Property GPSFOINTEGRATIONID() As String
        Get
            Return Me._GPSFOINTEGRATIONID
        End Get
        Set
            If (String.Equals(Me._GPSFOINTEGRATIONID, value) = false) Then
                Me.SendPropertyChanging
                Me._GPSFOINTEGRATIONID = value
                Me.SendPropertyChanged("GPSFOINTEGRATIONID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_INTEGRATIONSOURCE", DbType:="SmallInt NOT NULL")>  _
    Public Property INTEGRATIONSOURCE() As Short
        Get
            Return Me._INTEGRATIONSOURCE
        End Get
        Set
            If ((Me._INTEGRATIONSOURCE = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._INTEGRATIONSOURCE = value
                Me.SendPropertyChanged("INTEGRATIONSOURCE")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_INTEGRATIONID", DbType:="Char(31) NOT NULL", CanBeNull:=false)>  _
    Public Property INTEGRATIONID() As String
        Get
            Return Me._INTEGRATIONID
        End Get
        Set
            If (String.Equals(Me._INTEGRATIONID, value) = false) Then
                Me.SendPropertyChanging
                Me._INTEGRATIONID = value
                Me.SendPropertyChanged("INTEGRATIONID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' CONTNBR is Char(11).
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CONTNBR", DbType:="Char(11) NOT NULL", CanBeNull:=false)>  _
    Public Property CONTNBR() As String
        Get
            Return Me._CONTNBR
        End Get
        Set
            If (String.Equals(Me._CONTNBR, value) = false) Then
                Me.SendPropertyChanging
                Me._CONTNBR = value
                Me.SendPropertyChanged("CONTNBR")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' CONTLNSEQNBR is a Decimal(19,5), not an Int, so values such as 1.5 are accepted and kept to
    ''' five fractional digits.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CONTLNSEQNBR", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property CONTLNSEQNBR() As Decimal
        Get
            Return Me._CONTLNSEQNBR
        End Get
        Set
            If ((Me._CONTLNSEQNBR = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._CONTLNSEQNBR = value
                Me.SendPropertyChanged("CONTLNSEQNBR")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' No check keeps CONTSTARTDTE on or before CONTENDDTE. On a new object, both dates must be
    ''' moved off Date.MinValue before insert, like every other date here.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CONTSTARTDTE", DbType:="DateTime NOT NULL")>  _
    Public Property CONTSTARTDTE() As Date
        Get
            Return Me._CONTSTARTDTE
        End Get
        Set
            If ((Me._CONTSTARTDTE = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._CONTSTARTDTE = value
                Me.SendPropertyChanged("CONTSTARTDTE")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CONTENDDTE", DbType:="DateTime NOT NULL")>  _
    Public Property CONTENDDTE() As Date
        Get
            Return Me._CONTENDDTE
        End Get
        Set
            If ((Me._CONTENDDTE = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._CONTENDDTE = value
                Me.SendPropertyChanged("CONTENDDTE")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' CONTITEMNBR (Char(31)) and CONTSERIALNBR (Char(21)) are stored independently of ITEMNMBR.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CONTITEMNBR", DbType:="Char(31) NOT NULL", CanBeNull:=false)>  _
    Public Property CONTITEMNBR() As String
        Get
            Return Me._CONTITEMNBR
        End Get
        Set
            If (String.Equals(Me._CONTITEMNBR, value) = false) Then
                Me.SendPropertyChanging
                Me._CONTITEMNBR = value
                Me.SendPropertyChanged("CONTITEMNBR")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CONTSERIALNBR", DbType:="Char(21) NOT NULL", CanBeNull:=false)>  _
    Public Property CONTSERIALNBR() As String
        Get
            Return Me._CONTSERIALNBR
        End Get
        Set
            If (String.Equals(Me._CONTSERIALNBR, value) = false) Then
                Me.SendPropertyChanging
                Me._CONTSERIALNBR = value
                Me.SendPropertyChanged("CONTSERIALNBR")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' BULKPICKPRNT, INDPICKPRNT, ISLINEINTRA and MULTIPLEBINS are each TinyInt mapped to Byte,
    ''' following the same rules as XFRSHDOC.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BULKPICKPRNT", DbType:="TinyInt NOT NULL")>  _
    Public Property BULKPICKPRNT() As Byte
        Get
            Return Me._BULKPICKPRNT
        End Get
        Set
            If ((Me._BULKPICKPRNT = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._BULKPICKPRNT = value
                Me.SendPropertyChanged("BULKPICKPRNT")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_INDPICKPRNT", DbType:="TinyInt NOT NULL")>  _
    Public Property INDPICKPRNT() As Byte
        Get
            Return Me._INDPICKPRNT
        End Get
        Set
            If ((Me._INDPICKPRNT = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._INDPICKPRNT = value
                Me.SendPropertyChanged("INDPICKPRNT")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ISLINEINTRA", DbType:="TinyInt NOT NULL")>  _
    Public Property ISLINEINTRA() As Byte
        Get
            Return Me._ISLINEINTRA
        End Get
        Set
            If ((Me._ISLINEINTRA = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ISLINEINTRA = value
                Me.SendPropertyChanged("ISLINEINTRA")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' SOFULFILLMENTBIN is Char(15) and is independent of LOCNCODE in this class.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SOFULFILLMENTBIN", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
    Public Property SOFULFILLMENTBIN() As String
        Get
            Return Me._SOFULFILLMENTBIN
        End Get
        Set
            If (String.Equals(Me._SOFULFILLMENTBIN, value) = false) Then
                Me.SendPropertyChanging
                Me._SOFULFILLMENTBIN = value
                Me.SendPropertyChanged("SOFULFILLMENTBIN")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MULTIPLEBINS", DbType:="TinyInt NOT NULL")>  _
    Public Property MULTIPLEBINS() As Byte
        Get
            Return Me._MULTIPLEBINS
        End Get
        Set
            If ((Me._MULTIPLEBINS = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._MULTIPLEBINS = value
                Me.SendPropertyChanged("MULTIPLEBINS")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Despite its name, DEX_ROW_TS is an ordinary DateTime column. It is not marked IsVersion, so
    ''' it is not refreshed after writes, and its original value is simply compared along with the
    ''' other columns. If the database changes it during an update, this object keeps the old value,
    ''' and a second submit from the same object can then conflict.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DEX_ROW_TS", DbType:="DateTime NOT NULL")>  _
    Public Property DEX_ROW_TS() As Date
        Get
            Return Me._DEX_ROW_TS
        End Get
        Set
            If ((Me._DEX_ROW_TS = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._DEX_ROW_TS = value
                Me.SendPropertyChanged("DEX_ROW_TS")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' IsDbGenerated on an IDENTITY column means LINQ to SQL leaves DEX_ROW_ID out of the INSERT
    ''' and lets the database assign it. With AutoSync.Always, it reads the value back after both
    ''' inserts and updates and writes it straight into _DEX_ROW_ID through Storage, so that refresh
    ''' fires no change events. It is not part of the key; rows are still identified by the four key
    ''' columns.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DEX_ROW_ID", AutoSync:=AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=true)>  _
    Public Property DEX_ROW_ID() As Integer
        Get
            Return Me._DEX_ROW_ID
        End Get
        Set
            ' The setter raises events like any other, but a value assigned to a new object is not
            ' sent with the insert and is replaced by the database's value afterwards.
            If ((Me._DEX_ROW_ID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._DEX_ROW_ID = value
                Me.SendPropertyChanged("DEX_ROW_ID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' This method is Overridable so a subclass can add behaviour. An override that does not call
    ''' this base method stops PropertyChanging from reaching the DataContext, which then cannot
    ''' copy the originals and does not see later edits to the object.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        ' PropertyChangingEvent is the hidden delegate field VB generates for the event. Testing
        ' it skips raising when nobody has subscribed, which RaiseEvent alone would also do.
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            ' Passes the shared arguments with an empty property name; the tracker reacts only to
            ' the fact that a change is pending, not to which column it affects.
            RaiseEvent PropertyChanging(Me, SOP10200.emptyChangingEventArgs)
        End If
    End Sub
    
    ''' <summary>
    ''' Called after the field is updated. propertyName is the literal from each setter and is
    ''' passed through unchanged, so a misspelt literal would notify a wrong or nonexistent property
    ''' without any error.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            ' A new PropertyChangedEventArgs is built for each notification because each carries a
            ' different name; the test above skips this allocation when there are no subscribers.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
