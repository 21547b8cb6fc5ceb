Option Strict On
Option Explicit On

Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Linq.Expressions
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
''' <summary>
''' Maps one row of dbo.SOP30300, and every mapped column is NOT NULL. No member is marked as a
''' version column, and only SOPLNERR turns its check off. Every other column's original value is
''' therefore compared in the WHERE of each UPDATE and DELETE. If any of them changed in the
''' database since loading, SubmitChanges raises a ChangeConflictException. Both notification
''' interfaces are implemented so the DataContext can learn of edits as they happen.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.SOP30300")>  _
Friend Class SOP30300
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' This one shared, nameless argument is passed for every property. The change tracker only
	''' needs to know that this record is about to change, so a PropertyChanging handler cannot tell
	''' which property is changing. PropertyChanged carries the name instead.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Fields start at their type's default: Nothing for strings and Binary, 0 for numbers, and
	''' 0001-01-01 for dates. The string, Binary and date defaults are not accepted by the NOT NULL
	''' DateTime and Char columns, so a new record must set them before insert.
	''' </summary>
	Private _SOPTYPE As Short
	
	''' <summary>
	''' LINQ to SQL reads and writes this field directly through the Storage name given on SOPNUMBE,
	''' bypassing the property. The field name and that Storage string must therefore change
	''' together. Each field below is paired with its property in the same way.
	''' </summary>
	Private _SOPNUMBE As String
	
	''' <summary>
	''' Numeric fields such as this start at 0, which the NOT NULL Int, SmallInt, TinyInt and
	''' Decimal columns all accept. A new record that never sets them inserts zeros instead of
	''' failing, unlike its unset strings and dates. As a key part, this 0 also counts toward the
	''' record's identity.
	''' </summary>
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
	''' Date is a value type, so this field is never Nothing. An unset date shows only as
	''' Date.MinValue, which is the 0001-01-01 that SQL DateTime refuses.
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
	''' Apart from the strings, this is the only field that holds a reference, not a value. A loaded
	''' record holds a four-byte Binary here, while a record built with New holds Nothing until it
	''' is assigned.
	''' </summary>
	Private _SOPLNERR As Binary
	
	Private _DOCNCORR As String
	
	Private _ORGSEQNM As Integer
	
	Private _ITEMCODE As String
	
	Private _PURCHSTAT As Short
	
	Private _DECPLQTY As Short
	
	Private _DECPLCUR As Short
	
	Private _ODECPLCU As Short
	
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
	
	Private _CONTNBR As String
	
	Private _CONTLNSEQNBR As Decimal
	
	Private _CONTSTARTDTE As Date
	
	Private _CONTENDDTE As Date
	
	Private _CONTITEMNBR As String
	
	Private _CONTSERIALNBR As String
	
	Private _ISLINEINTRA As Byte
	
	Private _DEX_ROW_TS As Date
	
	''' <summary>
	''' LINQ to SQL fills this in after each insert and update, not through the setter. It writes
	''' the value into the same instance, so a reference to the record taken before SubmitChanges
	''' sees the new number afterwards.
	''' </summary>
	Private _DEX_ROW_ID As Integer
	
    ''' <summary>
    ''' LINQ to SQL listens on PropertyChanging to begin tracking an edit. PropertyChanged is raised
    ''' only after the field is written.
    ''' </summary>
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
    ''' <summary>
    ''' VB backs this event with a hidden field named PropertyChangedEvent, which
    ''' SendPropertyChanged reads. Handlers receive the property name exactly as each setter's
    ''' string literal spells it, for example "QUANTITY".
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' SOPTYPE, SOPNUMBE, LNITMSEQ and CMPNTSEQ together form the primary key and the record's
	''' identity in the DataContext. One row loaded twice through the same context yields the same
	''' instance. LINQ to SQL does not accept a change to these members on an attached record, so
	''' set them before the record is inserted.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SOPTYPE", DbType:="SmallInt NOT NULL", IsPrimaryKey:=true)>  _
	Public Property SOPTYPE() As Short
		Get
			' Returns the raw field. Two new records that both keep 0 here and match in the other
			' three key members share one key, so the database cannot accept both of them.
			Return Me._SOPTYPE
		End Get
		Set
			If ((Me._SOPTYPE = value)  _
						= false) Then
				' The changing notification must come before the field is written. LINQ to SQL
				' copies the record's original values when it first hears of an edit. Raised after
				' the write, that copy would already hold the new value, the tracker would see no
				' difference, and the edit would be left out of the UPDATE. Every setter below
				' keeps this same order.
				Me.SendPropertyChanging
				Me._SOPTYPE = value
				' The literal must equal the property name. If the property is renamed but this
				' string is not, bindings that listen for "SOPTYPE" never learn of the edit. Every
				' setter passes its own name the same way.
				Me.SendPropertyChanged("SOPTYPE")
			End If
		End Set
	End Property
	
	''' <summary>
	''' No Name is given, so the column name comes from the member name, and renaming this property
	''' also changes the column LINQ to SQL queries. Storage makes it fill _SOPNUMBE directly when
	''' it builds a record from a row. Loading therefore raises no change events and leaves the
	''' record unmodified.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SOPNUMBE", DbType:="Char(21) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true)>  _
	Public Property SOPNUMBE() As String
		Get
			' A loaded value carries trailing spaces up to 21 characters. Matching it against an
			' unpadded key in code needs TrimEnd on this side or padding on the other.
			Return Me._SOPNUMBE
		End Get
		Set
			' String.Equals is ordinal and case-sensitive. Char(21) values come back from SQL
			' Server padded with trailing spaces to 21 characters. Assigning "ABC" over a loaded
			' "ABC" followed by 18 spaces therefore counts as a change and joins the UPDATE.
			' Likewise Nothing and "" are unequal. Every string column below behaves the same way
			' at its own width.
			If (String.Equals(Me._SOPNUMBE, value) = false) Then
				Me.SendPropertyChanging
				' The field keeps the caller's string reference. Strings are immutable, so nothing
				' the caller does afterwards can alter what is stored here.
				Me._SOPNUMBE = value
				Me.SendPropertyChanged("SOPNUMBE")
			End If
		End Set
	End Property
	
	''' <summary>
	''' IsPrimaryKey on this member alone does not make LNITMSEQ unique. Only the combination of all
	''' four key members must be unique, so the same LNITMSEQ can appear under different SOPTYPE and
	''' SOPNUMBE values.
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
	''' Unlike DEX_ROW_ID, this member is not marked IsDbGenerated, so the database does not assign
	''' it. Whatever code leaves here, 0 included, is what the insert writes.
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
	''' CanBeNull:=false matches the NOT NULL column, but the field still starts as Nothing. A new
	''' record inserted without a value here is rejected by the database, and the same holds for
	''' every string column below.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ITEMNMBR", DbType:="Char(31) NOT NULL", CanBeNull:=false)>  _
	Public Property ITEMNMBR() As String
		Get
			Return Me._ITEMNMBR
		End Get
		Set
			' The setter neither trims nor measures the value. A string longer than 31 characters
			' is accepted here and meets the column's limit only when SubmitChanges sends it. The
			' same holds for every Char column.
			If (String.Equals(Me._ITEMNMBR, value) = false) Then
				Me.SendPropertyChanging
				Me._ITEMNMBR = value
				Me.SendPropertyChanged("ITEMNMBR")
			End If
		End Set
	End Property
	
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
	''' SmallInt maps to Short, which holds -32768 to 32767. The same range applies to every Short
	''' column in this class.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NONINVEN", DbType:="SmallInt NOT NULL")>  _
	Public Property NONINVEN() As Short
		Get
			Return Me._NONINVEN
		End Get
		Set
			' Under Option Strict, an Integer variable must go through CShort before it can be
			' assigned here. With VB's default overflow checking, CShort of 40000 throws
			' OverflowException before this setter is entered.
			If ((Me._NONINVEN = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._NONINVEN = value
				Me.SendPropertyChanged("NONINVEN")
			End If
		End Set
	End Property
	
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
	''' Decimal(19,5) keeps 14 digits before the point and 5 after, so the largest value is
	''' 99,999,999,999,999.99999. A value with more places, such as 1.234567, does not survive the
	''' round trip unchanged. All Decimal columns in this class share this type.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UNITCOST", DbType:="Decimal(19,5) NOT NULL")>  _
	Public Property UNITCOST() As Decimal
		Get
			' A value read from the database carries the column's five decimal places, so 2.5
			' saved comes back as 2.50000 on a fresh load. It prints that way unless formatted,
			' though the setter's equality test treats the two as the same.
			Return Me._UNITCOST
		End Get
		Set
			' Equal values raise no events, so assigning the value already held never marks the
			' record modified. Decimal equality ignores scale: 2.5 and 2.50000 compare equal and
			' the assignment is skipped entirely, so the field keeps its old scale.
			If ((Me._UNITCOST = value)  _
						= false) Then
				Me.SendPropertyChanging
				' The tracker compares current values with its first copy only at SubmitChanges,
				' so events alone do not force an UPDATE. For example, changing 5 to 6 and back to
				' 5 raises both events twice. The member then matches its original and is left out
				' of the statement.
				Me._UNITCOST = value
				Me.SendPropertyChanged("UNITCOST")
			End If
		End Set
	End Property
	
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
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_XTNDPRCE", DbType:="Decimal(19,5) NOT NULL")>  _
	Public Property XTNDPRCE() As Decimal
		Get
			Return Me._XTNDPRCE
		End Get
		Set
			If ((Me._XTNDPRCE = value)  _
						= false) Then
				' Each setter writes only its own field, and no property here updates another.
				' Columns whose values must agree are kept in step only by the code that assigns
				' them.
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
			' Negative amounts are accepted. Neither this setter nor the Decimal(19,5) mapping
			' limits the sign, only the magnitude.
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
	''' TinyInt maps to Byte, which holds 0 to 255. Under Option Strict, a wider value must be
	''' converted with CByte or similar, and that conversion throws OverflowException when the value
	''' is out of range.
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
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_QUANTITY", DbType:="Decimal(19,5) NOT NULL")>  _
	Public Property QUANTITY() As Decimal
		Get
			Return Me._QUANTITY
		End Get
		Set
			' At SubmitChanges, the UPDATE's SET list holds only members whose current value
			' differs from the original copy. Its WHERE still carries the original value of every
			' checked member. Editing QUANTITY alone therefore sends one SET but still tests every
			' other column's loaded value.
			If ((Me._QUANTITY = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._QUANTITY = value
				Me.SendPropertyChanged("QUANTITY")
			End If
		End Set
	End Property
	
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
	''' An unset Date holds 0001-01-01, below the 1753-01-01 floor of SQL DateTime. Inserting a new
	''' record without a value here fails with an out-of-range error, and the same holds for every
	''' DateTime column in this class. DateTime also stores only about 1/300 of a second, so
	''' 12:00:00.001 comes back as 12:00:00.000, and a reloaded value can compare unequal to the one
	''' saved.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReqShipDate", DbType:="DateTime NOT NULL")>  _
	Public Property ReqShipDate() As Date
		Get
			Return Me._ReqShipDate
		End Get
		Set
			' Date equality compares ticks and ignores Kind. Assigning a Utc value whose ticks
			' equal the loaded value raises no events and saves nothing, even though the two stand
			' for different instants.
			If ((Me._ReqShipDate = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ReqShipDate = value
				Me.SendPropertyChanged("ReqShipDate")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_FUFILDAT", DbType:="DateTime NOT NULL")>  _
	Public Property FUFILDAT() As Date
		Get
			Return Me._FUFILDAT
		End Get
		Set
			' Time of day takes part in the comparison. A loaded value at midnight and Now on the
			' same day are unequal, so assigning Now marks the record modified and sends the full
			' time.
			If ((Me._FUFILDAT = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._FUFILDAT = value
				Me.SendPropertyChanged("FUFILDAT")
			End If
		End Set
	End Property
	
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
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SHIPMTHD", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
	Public Property SHIPMTHD() As String
		Get
			Return Me._SHIPMTHD
		End Get
		Set
			' String.Equals finds Nothing unequal to any string, so assigning Nothing over a
			' loaded value counts as a change and marks the record modified. SubmitChanges then
			' cannot store it, because the column is NOT NULL.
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
	''' Binary is a reference type, so Object.Equals is used here. It compares the four bytes by
	''' content, so assigning a new Binary holding the same bytes raises no events. Two Nothing
	''' values also count as equal. UpdateCheck.Never leaves this column out of the concurrency
	''' check, so a change made to it in the database since loading never causes a conflict. The
	''' field starts as Nothing although the column is NOT NULL.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SOPLNERR", DbType:="Binary(4) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property SOPLNERR() As Binary
		Get
			' A record built with New returns Nothing here. Test for Nothing before reading Length
			' or calling ToArray.
			Return Me._SOPLNERR
		End Get
		Set
			' Object.Equals returns True at once for the same reference and False when only one
			' side is Nothing. Replacing a loaded Binary with Nothing, or the reverse, therefore
			' raises both events.
			If (Object.Equals(Me._SOPLNERR, value) = false) Then
				Me.SendPropertyChanging
				Me._SOPLNERR = value
				Me.SendPropertyChanged("SOPLNERR")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DOCNCORR", DbType:="Char(21) NOT NULL", CanBeNull:=false)>  _
	Public Property DOCNCORR() As String
		Get
			Return Me._DOCNCORR
		End Get
		Set
			If (String.Equals(Me._DOCNCORR, value) = false) Then
				Me.SendPropertyChanging
				Me._DOCNCORR = value
				Me.SendPropertyChanged("DOCNCORR")
			End If
		End Set
	End Property
	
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
	''' This member is Decimal(19,5), unlike the Integer key parts LNITMSEQ and CMPNTSEQ, and it is
	''' not part of the key. It can hold a fraction such as 16384.5, and changing it on an attached
	''' record is an ordinary tracked edit.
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
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CONTSTARTDTE", DbType:="DateTime NOT NULL")>  _
	Public Property CONTSTARTDTE() As Date
		Get
			Return Me._CONTSTARTDTE
		End Get
		Set
			' Nothing here compares this value with CONTENDDTE. A start later than the end is
			' accepted by the setter and written as given.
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
	''' This column is not marked as generated, so whatever it holds is written on insert and
	''' compared on update. Left unset it is 0001-01-01, which SQL DateTime rejects.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DEX_ROW_TS", DbType:="DateTime NOT NULL")>  _
	Public Property DEX_ROW_TS() As Date
		Get
			Return Me._DEX_ROW_TS
		End Get
		Set
			' Setting this in code puts the new value in the UPDATE's SET list, while the loaded
			' value stays in its WHERE, like any other checked member.
			If ((Me._DEX_ROW_TS = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._DEX_ROW_TS = value
				Me.SendPropertyChanged("DEX_ROW_TS")
			End If
		End Set
	End Property
	
	''' <summary>
	''' This column is IDENTITY and marked IsDbGenerated, so the database assigns it and any value
	''' set in code is not sent on insert. AutoSync.Always reads it back after every insert and
	''' update. Because Storage names the field, that read-back writes the field directly, bypassing
	''' this setter, so no change events fire for it. A new record holds 0 until its first
	''' SubmitChanges.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DEX_ROW_ID", AutoSync:=AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=true)>  _
	Public Property DEX_ROW_ID() As Integer
		Get
			' After SubmitChanges inserts a new record, this returns the database-assigned number
			' from the same instance. Before that, every new record reads 0 here, so the value
			' cannot tell new records apart.
			Return Me._DEX_ROW_ID
		End Get
		Set
			If ((Me._DEX_ROW_ID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._DEX_ROW_ID = value
				Me.SendPropertyChanged("DEX_ROW_ID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Called by every setter before its field changes, and it passes the shared nameless argument.
	''' If a handler throws, the setter stops before the assignment and the field keeps its old
	''' value. An override that does not call this base stops the change tracker from seeing edits.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		' PropertyChangingEvent is the hidden delegate field VB declares for the PropertyChanging
		' event. It is Nothing until a handler is added, as the change tracker does for a record
		' it tracks. While it is Nothing, setters only write their fields.
		If (Not (Me.PropertyChangingEvent) Is Nothing) Then
			' Handlers run synchronously, in the order they were added, before the calling setter
			' writes its field. A slow handler therefore delays every assignment on this record.
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' Called after the field already holds the new value. If a handler throws here, the new value
	''' stays in place and the changing notification has already gone out, so the record remains
	''' marked modified. The check skips building the argument when nothing is subscribed.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			' A handler that reads the property inside this event already sees the new value. Each
			' call builds its own argument, so a handler may keep it without it changing later.
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class
