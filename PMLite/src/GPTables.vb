Imports System.Data.Linq.Mapping

' Entities of the GP tables the context classes name, with the columns the code reads.

''' <summary>
''' Work header of a sales document (dbo.SOP10100), keyed by SOPTYPE and SOPNUMBE.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.SOP10100")> _
Friend Class SOP10100
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' Together with _SOPNUMBE this field forms the two-column key that LINQ to SQL tracks SOP10100
    ''' objects by. With object tracking on, loading the same SOPTYPE/SOPNUMBE pair twice through
    ''' one context returns the same object.
    ''' </summary>
    Private _SOPTYPE As Short

    Private _SOPNUMBE As String

    ''' <summary>
    ''' Holds the identity value the server assigns. It is not part of the mapped key, so rows are
    ''' told apart only by SOPTYPE and SOPNUMBE.
    ''' </summary>
    Private _DEX_ROW_ID As Integer

    ''' <summary>
    ''' One shared instance serves every setter of every SOP10100 object, so announcing a change
    ''' allocates nothing. Its property name is empty, so a PropertyChanging listener learns that
    ''' the object is about to change, not which property.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' LINQ to SQL needs a parameterless constructor to create an object for each row it reads.
    ''' Nothing is initialized here, so fields stay 0 or Nothing until a row is loaded or a setter
    ''' runs.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Storage makes LINQ to SQL read and write _SOPTYPE directly. Rows loaded from the database
    ''' therefore bypass this setter and raise neither event.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SOPTYPE", DbType:="SmallInt NOT NULL", IsPrimaryKey:=True)> _
    Public Property SOPTYPE() As Short
        Get
            Return Me._SOPTYPE
        End Get
        Set(ByVal value As Short)
            ' Assigning the value already held does nothing. For example, setting 3 over 3 raises
            ' no event, and the change tracker never sees the object as modified.
            If ((Me._SOPTYPE = value) = False) Then
                ' The changing notice goes out before the field is overwritten, so a listener can
                ' still capture the old value. Raising it after the assignment would hand the
                ' tracker the new value as the original.
                Me.SendPropertyChanging()
                Me._SOPTYPE = value
                ' Raised only after the new value is stored, so a handler that reads SOPTYPE sees
                ' the updated number.
                Me.SendPropertyChanged("SOPTYPE")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Values read from a Char(21) column come back space-padded to 21 characters. Code comparing
    ''' SOPNUMBE with a typed document number has to pad or trim one side first.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SOPNUMBE", DbType:="Char(21) NOT NULL", CanBeNull:=False, IsPrimaryKey:=True)> _
    Public Property SOPNUMBE() As String
        Get
            Return Me._SOPNUMBE
        End Get
        Set(ByVal value As String)
            ' The shared String.Equals compares ordinally and accepts Nothing on either side.
            ' Changing case, adding trailing spaces, or replacing Nothing with a number all count
            ' as changes and raise both events.
            If (String.Equals(Me._SOPNUMBE, value) = False) Then
                Me.SendPropertyChanging()
                Me._SOPNUMBE = value
                Me.SendPropertyChanged("SOPNUMBE")
            End If
        End Set
    End Property

    ''' <summary>
    ''' IsDbGenerated keeps DEX_ROW_ID out of the INSERT statement. AutoSync.Always copies the
    ''' server's value back after every insert and update; that write goes through the storage
    ''' field, so it raises no event.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DEX_ROW_ID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=True)> _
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
    ''' LINQ to SQL's change tracker listens for this event. It can then snapshot original values
    ''' only for objects that announce a change, instead of copying every object it loads.
    ''' </summary>
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' VB exposes an event's delegate list as the hidden field PropertyChangingEvent. It is Nothing
    ''' while no handler is attached, and in that case the method returns without raising anything.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Me.PropertyChangingEvent IsNot Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the changing notice, this one carries the property name, so a new
    ''' PropertyChangedEventArgs is built on each call rather than shared.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Me.PropertyChangedEvent IsNot Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

''' <summary>
''' History header of a posted sales document (dbo.SOP30200), keyed by SOPTYPE and SOPNUMBE.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.SOP30200")> _
Friend Class SOP30200
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' First half of the SOPTYPE/SOPNUMBE key, the same pair that keys SOP10100. A document found
    ''' in one of the two tables can be looked up in the other with identical values.
    ''' </summary>
    Private _SOPTYPE As Short

    Private _SOPNUMBE As String

    Private _BACHNUMB As String

    Private _BCHSOURC As String

    ''' <summary>
    ''' A Short, so the setter compares with plain numeric equality; writing 1 over 1 is a no-op.
    ''' </summary>
    Private _VOIDSTTS As Short

    Private _TRXSORCE As String

    Private _CUSTNMBR As String

    ''' <summary>
    ''' Stays at Date.MinValue until a row is loaded or the property is set. The NOT NULL column
    ''' guarantees that a loaded row fills it.
    ''' </summary>
    Private _DOCDATE As Date

    Private _DEX_ROW_ID As Integer

    ''' <summary>
    ''' Shared by all SOP30200 objects, so handlers cannot use the changing event's property name to
    ''' tell fields apart.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    Public Sub New()
        MyBase.New()
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SOPTYPE", DbType:="SmallInt NOT NULL", IsPrimaryKey:=True)> _
    Public Property SOPTYPE() As Short
        Get
            Return Me._SOPTYPE
        End Get
        Set(ByVal value As Short)
            If ((Me._SOPTYPE = value) = False) Then
                Me.SendPropertyChanging()
                Me._SOPTYPE = value
                Me.SendPropertyChanged("SOPTYPE")
            End If
        End Set
    End Property

    ''' <summary>
    ''' With SOPTYPE this is the full key. Changing either part on a tracked object changes its
    ''' identity, and LINQ to SQL does not allow that on submit.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SOPNUMBE", DbType:="Char(21) NOT NULL", CanBeNull:=False, IsPrimaryKey:=True)> _
    Public Property SOPNUMBE() As String
        Get
            Return Me._SOPNUMBE
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._SOPNUMBE, value) = False) Then
                Me.SendPropertyChanging()
                Me._SOPNUMBE = value
                Me.SendPropertyChanged("SOPNUMBE")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Char(15): a value such as "B1" loaded from the database arrives as "B1" followed by 13
    ''' spaces.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BACHNUMB", DbType:="Char(15) NOT NULL", CanBeNull:=False)> _
    Public Property BACHNUMB() As String
        Get
            Return Me._BACHNUMB
        End Get
        Set(ByVal value As String)
            ' Ordinal comparison, so "b1" replacing "B1" is a change, and a trimmed value
            ' replacing the padded one also registers as a change even though the stored column
            ' would look the same.
            If (String.Equals(Me._BACHNUMB, value) = False) Then
                Me.SendPropertyChanging()
                Me._BACHNUMB = value
                Me.SendPropertyChanged("BACHNUMB")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BCHSOURC", DbType:="Char(15) NOT NULL", CanBeNull:=False)> _
    Public Property BCHSOURC() As String
        Get
            Return Me._BCHSOURC
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._BCHSOURC, value) = False) Then
                Me.SendPropertyChanging()
                Me._BCHSOURC = value
                Me.SendPropertyChanged("BCHSOURC")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_VOIDSTTS", DbType:="SmallInt NOT NULL")> _
    Public Property VOIDSTTS() As Short
        Get
            Return Me._VOIDSTTS
        End Get
        Set(ByVal value As Short)
            If ((Me._VOIDSTTS = value) = False) Then
                Me.SendPropertyChanging()
                Me._VOIDSTTS = value
                Me.SendPropertyChanged("VOIDSTTS")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Char(13) NOT NULL; CanBeNull:=False tells LINQ to SQL the column never holds NULL, so
    ''' queries need no null handling for it.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TRXSORCE", DbType:="Char(13) NOT NULL", CanBeNull:=False)> _
    Public Property TRXSORCE() As String
        Get
            Return Me._TRXSORCE
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._TRXSORCE, value) = False) Then
                Me.SendPropertyChanging()
                Me._TRXSORCE = value
                Me.SendPropertyChanged("TRXSORCE")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CUSTNMBR", DbType:="Char(15) NOT NULL", CanBeNull:=False)> _
    Public Property CUSTNMBR() As String
        Get
            Return Me._CUSTNMBR
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._CUSTNMBR, value) = False) Then
                Me.SendPropertyChanging()
                Me._CUSTNMBR = value
                Me.SendPropertyChanged("CUSTNMBR")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DOCDATE", DbType:="DateTime NOT NULL")> _
    Public Property DOCDATE() As Date
        Get
            Return Me._DOCDATE
        End Get
        Set(ByVal value As Date)
            ' DateTime equality compares ticks and ignores Kind. A Utc value with the same clock
            ' time as the held Local value raises no event and is not seen as a change.
            If ((Me._DOCDATE = value) = False) Then
                Me.SendPropertyChanging()
                Me._DOCDATE = value
                Me.SendPropertyChanged("DOCDATE")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same identity handling as in SOP10100: the server's value is copied back after inserts and
    ''' updates, without raising events.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DEX_ROW_ID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=True)> _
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

    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Overridable, so a subclass can add to or suppress the notice, which also changes what the
    ''' change tracker sees.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Me.PropertyChangingEvent IsNot Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Only runs when a handler is attached, so entities nobody binds to pay nothing for the call.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Me.PropertyChangedEvent IsNot Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

''' <summary>
''' Line of an inventory transaction (dbo.IV10001), keyed by IVDOCTYP, IVDOCNBR and LNSEQNBR.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.IV10001")> _
Friend Class IV10001
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' First of three key columns. LINQ to SQL treats an IV10001 object as the same row only when
    ''' IVDOCNBR, IVDOCTYP and LNSEQNBR all match.
    ''' </summary>
    Private _IVDOCNBR As String

    Private _IVDOCTYP As Short

    ''' <summary>
    ''' A Decimal key: Decimal equality ignores scale, so 16384 and 16384.00000 are the same key
    ''' value.
    ''' </summary>
    Private _LNSEQNBR As Decimal

    Private _ITEMNMBR As String

    Private _IVIVOFIX As Integer

    Private _DECPLCUR As Short

    Private _DECPLQTY As Short

    Private _DEX_ROW_ID As Integer

    ''' <summary>
    ''' One empty-named instance per class, shared by every IV10001 object, as in the other entities
    ''' here.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Char(17) and part of the key; padding matters when matching a number typed without trailing
    ''' spaces.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IVDOCNBR", DbType:="Char(17) NOT NULL", CanBeNull:=False, IsPrimaryKey:=True)> _
    Public Property IVDOCNBR() As String
        Get
            Return Me._IVDOCNBR
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._IVDOCNBR, value) = False) Then
                Me.SendPropertyChanging()
                Me._IVDOCNBR = value
                Me.SendPropertyChanged("IVDOCNBR")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Key part held as a Short; combined with IVDOCNBR, the same document number under two
    ''' IVDOCTYP values is two different rows.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IVDOCTYP", DbType:="SmallInt NOT NULL", IsPrimaryKey:=True)> _
    Public Property IVDOCTYP() As Short
        Get
            Return Me._IVDOCTYP
        End Get
        Set(ByVal value As Short)
            If ((Me._IVDOCTYP = value) = False) Then
                Me.SendPropertyChanging()
                Me._IVDOCTYP = value
                Me.SendPropertyChanged("IVDOCTYP")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Decimal(19,5) keeps five fractional digits, so a sequence stored as 16384 reads back as
    ''' 16384.00000. That still equals 16384 in the setter check and in key matching.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LNSEQNBR", DbType:="Decimal(19,5) NOT NULL", IsPrimaryKey:=True)> _
    Public Property LNSEQNBR() As Decimal
        Get
            Return Me._LNSEQNBR
        End Get
        Set(ByVal value As Decimal)
            ' Because scale is ignored, assigning 16384 over 16384.00000 raises no event and
            ' leaves the entity unchanged.
            If ((Me._LNSEQNBR = value) = False) Then
                Me.SendPropertyChanging()
                Me._LNSEQNBR = value
                Me.SendPropertyChanged("LNSEQNBR")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Char(31) NOT NULL; loaded values carry trailing spaces up to 31 characters.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ITEMNMBR", DbType:="Char(31) NOT NULL", CanBeNull:=False)> _
    Public Property ITEMNMBR() As String
        Get
            Return Me._ITEMNMBR
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._ITEMNMBR, value) = False) Then
                Me.SendPropertyChanging()
                Me._ITEMNMBR = value
                Me.SendPropertyChanged("ITEMNMBR")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IVIVOFIX", DbType:="Int NOT NULL")> _
    Public Property IVIVOFIX() As Integer
        Get
            Return Me._IVIVOFIX
        End Get
        Set(ByVal value As Integer)
            ' Int column compared numerically; only a different number raises the events.
            If ((Me._IVIVOFIX = value) = False) Then
                Me.SendPropertyChanging()
                Me._IVIVOFIX = value
                Me.SendPropertyChanged("IVIVOFIX")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DECPLCUR", DbType:="SmallInt NOT NULL")> _
    Public Property DECPLCUR() As Short
        Get
            Return Me._DECPLCUR
        End Get
        Set(ByVal value As Short)
            ' Plain Short with no range check here; any value that fits a SmallInt is accepted and
            ' sent on submit.
            If ((Me._DECPLCUR = value) = False) Then
                Me.SendPropertyChanging()
                Me._DECPLCUR = value
                Me.SendPropertyChanged("DECPLCUR")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DECPLQTY", DbType:="SmallInt NOT NULL")> _
    Public Property DECPLQTY() As Short
        Get
            Return Me._DECPLQTY
        End Get
        Set(ByVal value As Short)
            If ((Me._DECPLQTY = value) = False) Then
                Me.SendPropertyChanging()
                Me._DECPLQTY = value
                Me.SendPropertyChanged("DECPLQTY")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Identity, read back after insert and update through the storage field.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DEX_ROW_ID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=True)> _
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

    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Sends the shared args; a listener has to compare field values itself to learn which one is
    ''' about to change.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Me.PropertyChangingEvent IsNot Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Receives the literal property name from each setter. A name that does not match the property
    ''' would mislead bound controls, so it must change whenever a property is renamed.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Me.PropertyChangedEvent IsNot Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

''' <summary>
''' Account index to account number string (dbo.GL00105), keyed by ACTINDX.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.GL00105")> _
Friend Class GL00105
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' Sole key column: with object tracking on, one context holds at most one GL00105 object per
    ''' ACTINDX.
    ''' </summary>
    Private _ACTINDX As Integer

    Private _ACTNUMST As String

    Private _DEX_ROW_ID As Integer

    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Int key, so a lookup such as ACTINDX = 42 either finds exactly one row or none.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ACTINDX", DbType:="Int NOT NULL", IsPrimaryKey:=True)> _
    Public Property ACTINDX() As Integer
        Get
            Return Me._ACTINDX
        End Get
        Set(ByVal value As Integer)
            If ((Me._ACTINDX = value) = False) Then
                Me.SendPropertyChanging()
                Me._ACTINDX = value
                Me.SendPropertyChanged("ACTINDX")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Char(129): ACTNUMST is returned padded to 129 characters, so display or comparison code
    ''' usually trims it.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ACTNUMST", DbType:="Char(129) NOT NULL", CanBeNull:=False)> _
    Public Property ACTNUMST() As String
        Get
            Return Me._ACTNUMST
        End Get
        Set(ByVal value As String)
            ' Ordinal comparison; a trimmed value written back over the padded one counts as a
            ' change.
            If (String.Equals(Me._ACTNUMST, value) = False) Then
                Me.SendPropertyChanging()
                Me._ACTNUMST = value
                Me.SendPropertyChanged("ACTNUMST")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Not part of the key; it only mirrors the server's identity after inserts and updates.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DEX_ROW_ID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=True)> _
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

    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Returns quietly when nothing is attached to PropertyChanging.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Me.PropertyChangingEvent IsNot Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' A new args object per call, named after the property that changed.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Me.PropertyChangedEvent IsNot Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

''' <summary>
''' Company master of the system database (dbo.SY01500), keyed by INTERID; NOTEINDX is the next note index.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.SY01500")> _
Friend Class SY01500
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' Char(5) key; a short value loaded from the database arrives padded to five characters.
    ''' </summary>
    Private _INTERID As String

    ''' <summary>
    ''' Decimal to match the Decimal(19,5) column; whole numbers come back with five zero decimals.
    ''' </summary>
    Private _NOTEINDX As Decimal

    Private _DEX_ROW_ID As Integer

    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Single-column key, so one SY01500 object per INTERID in a tracking context.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_INTERID", DbType:="Char(5) NOT NULL", CanBeNull:=False, IsPrimaryKey:=True)> _
    Public Property INTERID() As String
        Get
            Return Me._INTERID
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._INTERID, value) = False) Then
                Me.SendPropertyChanging()
                Me._INTERID = value
                Me.SendPropertyChanged("INTERID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Read as a Decimal; converting it to an Integer for use elsewhere needs an explicit
    ''' conversion.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NOTEINDX", DbType:="Decimal(19,5) NOT NULL")> _
    Public Property NOTEINDX() As Decimal
        Get
            Return Me._NOTEINDX
        End Get
        Set(ByVal value As Decimal)
            ' Scale is ignored here too: 5 and 5.00000 compare equal, so writing one over the
            ' other raises no event.
            If ((Me._NOTEINDX = value) = False) Then
                Me.SendPropertyChanging()
                Me._NOTEINDX = value
                Me.SendPropertyChanged("NOTEINDX")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Server-assigned identity, refreshed after inserts and updates.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DEX_ROW_ID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=True)> _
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

    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Raised before the write, so a tracker can save the original NOTEINDX.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Me.PropertyChangingEvent IsNot Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Tells listeners which property changed, with the new value already stored.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Me.PropertyChangedEvent IsNot Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

''' <summary>
''' System database table dbo.SY03500; no column of it is read.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.SY03500")> _
Friend Class SY03500
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' The only mapped column, and it is not marked as a key, so the entity has no primary key.
    ''' LINQ to SQL can still query it but will not update or delete rows through the context.
    ''' </summary>
    Private _DEX_ROW_ID As Integer

    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' Parameterless so LINQ to SQL can create one object per row it returns.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' With no key, AutoSync has nothing to refresh through tracked updates; queries return only
    ''' this column.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DEX_ROW_ID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=True)> _
    Public Property DEX_ROW_ID() As Integer
        Get
            Return Me._DEX_ROW_ID
        End Get
        Set(ByVal value As Integer)
            ' The equality guard still applies: setting the same identity value twice raises
            ' nothing.
            If ((Me._DEX_ROW_ID = value) = False) Then
                Me.SendPropertyChanging()
                Me._DEX_ROW_ID = value
                Me.SendPropertyChanged("DEX_ROW_ID")
            End If
        End Set
    End Property

    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Same guarded raise as the other entities; does nothing while no handler is attached.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Me.PropertyChangingEvent IsNot Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Me.PropertyChangedEvent IsNot Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

''' <summary>
''' Currency setup of the system database (dbo.MC40200); no column of it is read.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.MC40200")> _
Friend Class MC40200
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' Only DEX_ROW_ID is mapped, and not as a key, so rows of MC40200 are read-only through the
    ''' data context.
    ''' </summary>
    Private _DEX_ROW_ID As Integer

    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' Needed by LINQ to SQL to materialize rows; no other setup.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Int identity, IsDbGenerated, so it is never written by an INSERT.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DEX_ROW_ID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=True)> _
    Public Property DEX_ROW_ID() As Integer
        Get
            Return Me._DEX_ROW_ID
        End Get
        Set(ByVal value As Integer)
            ' Numeric comparison; only a different integer triggers the events.
            If ((Me._DEX_ROW_ID = value) = False) Then
                Me.SendPropertyChanging()
                Me._DEX_ROW_ID = value
                Me.SendPropertyChanged("DEX_ROW_ID")
            End If
        End Set
    End Property

    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Uses the shared empty-named args, as in every class here.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Me.PropertyChangingEvent IsNot Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Builds a named args object so a listener can tell which property changed.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Me.PropertyChangedEvent IsNot Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
