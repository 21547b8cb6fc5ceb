' Maps two SQL Server tables to LINQ to SQL entity classes, so that a DataContext can read, insert
' and update their rows. Every property setter follows the same steps: compare the new value with
' the stored one, raise PropertyChanging, store the value, then raise PropertyChanged with the
' property name. The change tracker listens to these events to find out which entities are dirty
' and to keep their original values for the update. SOP10106 is keyed on SOPTYPE and SOPNUMBE.
' SOP10102 adds SEQNUMBR to that key, so one SOPTYPE/SOPNUMBE pair can own many rows there.
Imports System.ComponentModel

''' <summary>
''' One row per SOPTYPE/SOPNUMBE pair, holding two dates, several fixed-width text fields, four
''' comment lines and a long text column. Only mapped members are persisted, because LINQ to SQL
''' ignores members that have no ColumnAttribute.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.SOP10106")>  _
Friend Class SOP10106
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	''' <summary>
	''' Shared by every instance and every setter, so raising PropertyChanging allocates nothing.
	''' The empty name is fine because the tracker reacts to the event itself and does not read
	''' which property is changing.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _SOPTYPE As Short
	
	Private _SOPNUMBE As String
	
	Private _USRDAT01 As Date
	
	Private _USRDAT02 As Date
	
	Private _USRTAB01 As String
	
	Private _USRTAB09 As String
	
	Private _USRTAB03 As String
	
	Private _USERDEF1 As String
	
	Private _USERDEF2 As String
	
	Private _USRDEF03 As String
	
	Private _USRDEF04 As String
	
	Private _USRDEF05 As String
	
	Private _COMMENT_1 As String
	
	Private _COMMENT_2 As String
	
	Private _COMMENT_3 As String
	
	Private _COMMENT_4 As String
	
	Private _DEX_ROW_ID As Integer
	
	Private _CMMTTEXT As String
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' SOPTYPE and SOPNUMBE together form the composite key. LINQ to SQL will not accept a change
	''' to a key member of an entity it already tracks, so set both before calling InsertOnSubmit or
	''' Attach.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SOPTYPE", DbType:="SmallInt NOT NULL", IsPrimaryKey:=true)>  _
	Public Property SOPTYPE() As Short
		Get
			Return Me._SOPTYPE
		End Get
		Set
			' Assigning the current value again raises no events, so the entity is not marked
			' dirty. SmallInt limits the value to -32768 through 32767, which the Short type
			' already enforces.
			If ((Me._SOPTYPE = value)  _
						= false) Then
				' PropertyChanging must be raised before the field changes, because the tracker
				' copies the original values when it receives it. If the order is swapped, the
				' edit is not detected and the row is not updated.
				Me.SendPropertyChanging
				Me._SOPTYPE = value
				Me.SendPropertyChanged("SOPTYPE")
			End If
		End Set
	End Property
	
	''' <summary>
	''' SQL Server pads Char(21) values with trailing spaces. A value read back as "A1" followed by
	''' 19 spaces therefore differs from a freshly assigned "A1", and assigning the shorter string
	''' counts as a change.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SOPNUMBE", DbType:="Char(21) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true)>  _
	Public Property SOPNUMBE() As String
		Get
			Return Me._SOPNUMBE
		End Get
		Set
			' String.Equals compares ordinally and case-sensitively. Two Nothing values count as
			' equal, but Nothing and an empty string do not. The mapping declares the column
			' non-nullable, so a non-Nothing string must be assigned before insert.
			If (String.Equals(Me._SOPNUMBE, value) = false) Then
				Me.SendPropertyChanging
				Me._SOPNUMBE = value
				Me.SendPropertyChanged("SOPNUMBE")
			End If
		End Set
	End Property
	
	''' <summary>
	''' NOT NULL with a non-nullable Date means an unset field is sent as the default Date value.
	''' That value lies below the earliest value a SQL DateTime column accepts, so set both dates
	''' before inserting.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_USRDAT01", DbType:="DateTime NOT NULL")>  _
	Public Property USRDAT01() As Date
		Get
			Return Me._USRDAT01
		End Get
		Set
			' Date equality compares the full tick count. Two values on the same day but with
			' different times therefore count as a change.
			If ((Me._USRDAT01 = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._USRDAT01 = value
				Me.SendPropertyChanged("USRDAT01")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_USRDAT02", DbType:="DateTime NOT NULL")>  _
	Public Property USRDAT02() As Date
		Get
			Return Me._USRDAT02
		End Get
		Set
			If ((Me._USRDAT02 = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._USRDAT02 = value
				Me.SendPropertyChanged("USRDAT02")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The three USRTAB and five USERDEF/USRDEF fields share the same Char(21) mapping and setter
	''' rules as SOPNUMBE, apart from the key role.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_USRTAB01", DbType:="Char(21) NOT NULL", CanBeNull:=false)>  _
	Public Property USRTAB01() As String
		Get
			Return Me._USRTAB01
		End Get
		Set
			If (String.Equals(Me._USRTAB01, value) = false) Then
				Me.SendPropertyChanging
				Me._USRTAB01 = value
				Me.SendPropertyChanged("USRTAB01")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_USRTAB09", DbType:="Char(21) NOT NULL", CanBeNull:=false)>  _
	Public Property USRTAB09() As String
		Get
			Return Me._USRTAB09
		End Get
		Set
			If (String.Equals(Me._USRTAB09, value) = false) Then
				Me.SendPropertyChanging
				Me._USRTAB09 = value
				Me.SendPropertyChanged("USRTAB09")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_USRTAB03", DbType:="Char(21) NOT NULL", CanBeNull:=false)>  _
	Public Property USRTAB03() As String
		Get
			Return Me._USRTAB03
		End Get
		Set
			If (String.Equals(Me._USRTAB03, value) = false) Then
				Me.SendPropertyChanging
				Me._USRTAB03 = value
				Me.SendPropertyChanged("USRTAB03")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_USERDEF1", DbType:="Char(21) NOT NULL", CanBeNull:=false)>  _
	Public Property USERDEF1() As String
		Get
			Return Me._USERDEF1
		End Get
		Set
			If (String.Equals(Me._USERDEF1, value) = false) Then
				Me.SendPropertyChanging
				Me._USERDEF1 = value
				Me.SendPropertyChanged("USERDEF1")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_USERDEF2", DbType:="Char(21) NOT NULL", CanBeNull:=false)>  _
	Public Property USERDEF2() As String
		Get
			Return Me._USERDEF2
		End Get
		Set
			If (String.Equals(Me._USERDEF2, value) = false) Then
				Me.SendPropertyChanging
				Me._USERDEF2 = value
				Me.SendPropertyChanged("USERDEF2")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_USRDEF03", DbType:="Char(21) NOT NULL", CanBeNull:=false)>  _
	Public Property USRDEF03() As String
		Get
			Return Me._USRDEF03
		End Get
		Set
			If (String.Equals(Me._USRDEF03, value) = false) Then
				Me.SendPropertyChanging
				Me._USRDEF03 = value
				Me.SendPropertyChanged("USRDEF03")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_USRDEF04", DbType:="Char(21) NOT NULL", CanBeNull:=false)>  _
	Public Property USRDEF04() As String
		Get
			Return Me._USRDEF04
		End Get
		Set
			If (String.Equals(Me._USRDEF04, value) = false) Then
				Me.SendPropertyChanging
				Me._USRDEF04 = value
				Me.SendPropertyChanged("USRDEF04")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_USRDEF05", DbType:="Char(21) NOT NULL", CanBeNull:=false)>  _
	Public Property USRDEF05() As String
		Get
			Return Me._USRDEF05
		End Get
		Set
			If (String.Equals(Me._USRDEF05, value) = false) Then
				Me.SendPropertyChanging
				Me._USRDEF05 = value
				Me.SendPropertyChanged("USRDEF05")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Char(51) gives each comment line room for 51 characters. The setter does no length check, so
	''' a longer string reaches SQL Server unchanged when changes are submitted.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_COMMENT_1", DbType:="Char(51) NOT NULL", CanBeNull:=false)>  _
	Public Property COMMENT_1() As String
		Get
			Return Me._COMMENT_1
		End Get
		Set
			If (String.Equals(Me._COMMENT_1, value) = false) Then
				Me.SendPropertyChanging
				Me._COMMENT_1 = value
				Me.SendPropertyChanged("COMMENT_1")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_COMMENT_2", DbType:="Char(51) NOT NULL", CanBeNull:=false)>  _
	Public Property COMMENT_2() As String
		Get
			Return Me._COMMENT_2
		End Get
		Set
			If (String.Equals(Me._COMMENT_2, value) = false) Then
				Me.SendPropertyChanging
				Me._COMMENT_2 = value
				Me.SendPropertyChanged("COMMENT_2")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_COMMENT_3", DbType:="Char(51) NOT NULL", CanBeNull:=false)>  _
	Public Property COMMENT_3() As String
		Get
			Return Me._COMMENT_3
		End Get
		Set
			If (String.Equals(Me._COMMENT_3, value) = false) Then
				Me.SendPropertyChanging
				Me._COMMENT_3 = value
				Me.SendPropertyChanged("COMMENT_3")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_COMMENT_4", DbType:="Char(51) NOT NULL", CanBeNull:=false)>  _
	Public Property COMMENT_4() As String
		Get
			Return Me._COMMENT_4
		End Get
		Set
			If (String.Equals(Me._COMMENT_4, value) = false) Then
				Me.SendPropertyChanging
				Me._COMMENT_4 = value
				Me.SendPropertyChanged("COMMENT_4")
			End If
		End Set
	End Property
	
	''' <summary>
	''' IsDbGenerated leaves this identity column out of INSERT statements. AutoSync.Always makes
	''' LINQ to SQL read the generated value back into _DEX_ROW_ID after each insert and update, so
	''' its value before SubmitChanges does not reach the database.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DEX_ROW_ID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=true)>  _
	Public Property DEX_ROW_ID() As Integer
		Get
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
	''' UpdateCheck.Never keeps this column out of the optimistic-concurrency WHERE clause. SQL
	''' Server cannot compare Text values for equality there. Every other column keeps the default
	''' check, which compares its original value on update.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CMMTTEXT", DbType:="Text NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property CMMTTEXT() As String
		Get
			Return Me._CMMTTEXT
		End Get
		Set
			If (String.Equals(Me._CMMTTEXT, value) = false) Then
				Me.SendPropertyChanging
				Me._CMMTTEXT = value
				Me.SendPropertyChanged("CMMTTEXT")
			End If
		End Set
	End Property
	
	''' <summary>
	''' LINQ to SQL attaches its handler here for entities it tracks. While no handler is attached,
	''' both Send methods do nothing.
	''' </summary>
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' PropertyChangingEvent is the hidden backing field that VB creates for the event. Testing it
	''' for Nothing skips raising when there are no subscribers.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If (Not (Me.PropertyChangingEvent) Is Nothing) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' A new args object is built on each call because it carries the specific property name that
	''' bound listeners need. Overridable lets a subclass add work around each notification.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

''' <summary>
''' Rows keyed on SOPTYPE, SOPNUMBE and SEQNUMBR. Each row carries an account index, debit and
''' credit amounts in two forms, a currency index, a source string and a posted flag. It uses the
''' same notification pattern as SOP10106.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.SOP10102")>  _
Friend Class SOP10102
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	''' <summary>
	''' Each class holds its own shared instance. The two classes share no state.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _SOPTYPE As Short
	
	Private _SOPNUMBE As String
	
	Private _SEQNUMBR As Integer
	
	Private _DISTTYPE As Short
	
	Private _DistRef As String
	
	Private _ACTINDX As Integer
	
	Private _DEBITAMT As Decimal
	
	Private _ORDBTAMT As Decimal
	
	Private _CRDTAMNT As Decimal
	
	Private _ORCRDAMT As Decimal
	
	Private _CURRNIDX As Short
	
	Private _TRXSORCE As String
	
	Private _POSTED As Byte
	
	Private _Contract_Exchange_Rate As Decimal
	
	Private _DEX_ROW_ID As Integer
	
	Public Sub New()
		MyBase.New
	End Sub
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SOPTYPE", DbType:="SmallInt NOT NULL", IsPrimaryKey:=true)>  _
	Public Property SOPTYPE() As Short
		Get
			Return Me._SOPTYPE
		End Get
		Set
			If ((Me._SOPTYPE = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._SOPTYPE = value
				Me.SendPropertyChanged("SOPTYPE")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SOPNUMBE", DbType:="Char(21) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true)>  _
	Public Property SOPNUMBE() As String
		Get
			Return Me._SOPNUMBE
		End Get
		Set
			If (String.Equals(Me._SOPNUMBE, value) = false) Then
				Me.SendPropertyChanging
				Me._SOPNUMBE = value
				Me.SendPropertyChanged("SOPNUMBE")
			End If
		End Set
	End Property
	
	''' <summary>
	''' SEQNUMBR completes the three-part key, so two rows with the same SOPTYPE and SOPNUMBE must
	''' differ here. A duplicate triple makes the insert fail on the primary key.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SEQNUMBR", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
	Public Property SEQNUMBR() As Integer
		Get
			Return Me._SEQNUMBR
		End Get
		Set
			If ((Me._SEQNUMBR = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._SEQNUMBR = value
				Me.SendPropertyChanged("SEQNUMBR")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DISTTYPE", DbType:="SmallInt NOT NULL")>  _
	Public Property DISTTYPE() As Short
		Get
			Return Me._DISTTYPE
		End Get
		Set
			If ((Me._DISTTYPE = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._DISTTYPE = value
				Me.SendPropertyChanged("DISTTYPE")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Char(31) is padded the same way as the Char(21) fields, so the equality check also treats
	''' trailing spaces as significant here.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DistRef", DbType:="Char(31) NOT NULL", CanBeNull:=false)>  _
	Public Property DistRef() As String
		Get
			Return Me._DistRef
		End Get
		Set
			If (String.Equals(Me._DistRef, value) = false) Then
				Me.SendPropertyChanging
				Me._DistRef = value
				Me.SendPropertyChanged("DistRef")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ACTINDX", DbType:="Int NOT NULL")>  _
	Public Property ACTINDX() As Integer
		Get
			Return Me._ACTINDX
		End Get
		Set
			If ((Me._ACTINDX = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ACTINDX = value
				Me.SendPropertyChanged("ACTINDX")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Decimal(19,5) keeps five decimal places, so SQL Server stores 12.345678 as 12.34568. Values
	''' read back can differ from what was assigned.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DEBITAMT", DbType:="Decimal(19,5) NOT NULL")>  _
	Public Property DEBITAMT() As Decimal
		Get
			Return Me._DEBITAMT
		End Get
		Set
			' Decimal equality compares numeric value, not scale. Assigning 1.00 over a stored 1.0
			' raises no events and leaves the entity unchanged.
			If ((Me._DEBITAMT = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._DEBITAMT = value
				Me.SendPropertyChanged("DEBITAMT")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ORDBTAMT", DbType:="Decimal(19,5) NOT NULL")>  _
	Public Property ORDBTAMT() As Decimal
		Get
			Return Me._ORDBTAMT
		End Get
		Set
			If ((Me._ORDBTAMT = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ORDBTAMT = value
				Me.SendPropertyChanged("ORDBTAMT")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CRDTAMNT", DbType:="Decimal(19,5) NOT NULL")>  _
	Public Property CRDTAMNT() As Decimal
		Get
			Return Me._CRDTAMNT
		End Get
		Set
			If ((Me._CRDTAMNT = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._CRDTAMNT = value
				Me.SendPropertyChanged("CRDTAMNT")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ORCRDAMT", DbType:="Decimal(19,5) NOT NULL")>  _
	Public Property ORCRDAMT() As Decimal
		Get
			Return Me._ORCRDAMT
		End Get
		Set
			If ((Me._ORCRDAMT = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ORCRDAMT = value
				Me.SendPropertyChanged("ORCRDAMT")
			End If
		End Set
	End Property
	
	''' <summary>
	''' SmallInt range, the same as SOPTYPE, and enforced by the Short type.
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
	''' TinyInt holds 0 through 255, the same range as Byte. A caller converting a larger number
	''' gets an overflow before the setter runs.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_POSTED", DbType:="TinyInt NOT NULL")>  _
	Public Property POSTED() As Byte
		Get
			Return Me._POSTED
		End Get
		Set
			If ((Me._POSTED = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._POSTED = value
				Me.SendPropertyChanged("POSTED")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Seven decimal places rather than five: 1.23456789 is stored as 1.2345679.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Contract_Exchange_Rate", DbType:="Decimal(19,7) NOT NULL")>  _
	Public Property Contract_Exchange_Rate() As Decimal
		Get
			Return Me._Contract_Exchange_Rate
		End Get
		Set
			If ((Me._Contract_Exchange_Rate = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._Contract_Exchange_Rate = value
				Me.SendPropertyChanged("Contract_Exchange_Rate")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Identity column with the same insert and refresh behavior as SOP10106.DEX_ROW_ID. It is not
	''' part of the key, which is the three mapped columns above.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DEX_ROW_ID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=true)>  _
	Public Property DEX_ROW_ID() As Integer
		Get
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
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before each field write, with the shared empty-name args, so the tracker can copy the
	''' original values first.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If (Not (Me.PropertyChangingEvent) Is Nothing) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' Raised after each field write with the changed property's name. It runs only when a handler
	''' is attached.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class
