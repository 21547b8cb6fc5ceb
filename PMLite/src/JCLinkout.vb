''' <summary>
''' Maps one row of dbo.TALROTO00401_TEMP. Each setter raises PropertyChanging, writes the field,
''' then raises PropertyChanged. When the new value equals the old one it does nothing, so
''' reassigning the same value never marks the row dirty.
''' </summary>
<System.Data.Linq.Mapping.Table(Name:="dbo.TALROTO00401_TEMP")> _
Friend Class TALROTO_Voucher_HDR_TEMP
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

#Region "Fields"
    ''' <summary>
    ''' The string fields start as Nothing, while their columns are declared NOT NULL with
    ''' CanBeNull:=False, so each one must be given a value, even an empty string, before a new row
    ''' is inserted.
    ''' </summary>
    Private _VCHRNMBR As String
    Private _CNTRLTYP As Short
    Private _CALLEDBY As Short
    ''' <summary>
    ''' Date fields start at Date.MinValue, which is the year 1. SQL Server's datetime type begins
    ''' in 1753, so POSTEDDT, VOIDDATE and Transmitted_Date must each be set to a later date before
    ''' a new row is inserted, or the database rejects the value.
    ''' </summary>
    Private _POSTEDDT As Date
    Private _PSTGSTUS As Short
    Private _VOIDDATE As Date
    Private _VOIDSTTS As Short
    Private _Transmitted_Date As Date
    Private _Transmitted_Status As Short
    Private _DOCNUMBR As String
    Private _State_Confirm_Number As String
    Private _Billing_Code As String
    Private _PCS_Code As String
    Private _DEPRTMNT As String
    ''' <summary>
    ''' Filled from the database, not by the client. After an insert or update, LINQ to SQL reads
    ''' the identity back into this field through the Storage mapping on DEX_ROW_ID.
    ''' </summary>
    Private _DEX_ROW_ID As Integer
#End Region

#Region "Events"
    ''' <summary>
    ''' LINQ to SQL subscribes to this event once the object is attached to a DataContext. It then
    ''' records a row's original values only when a change is about to happen, which is why every
    ''' setter raises it before writing the field.
    ''' </summary>
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    ''' <summary>
    ''' Raised after the field already holds the new value, so a handler that reads the property
    ''' back, such as a data binding, sees the updated value.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
#End Region

#Region "Events"
    ''' <summary>
    ''' Every call passes the same shared args with an empty property name, so a PropertyChanging
    ''' handler cannot tell which property is about to change; it only learns that the row is about
    ''' to become dirty. Overridable lets a subclass add its own step before the write.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
    End Sub
    ''' <summary>
    ''' Declared after the method that uses it, but shared fields are initialized by the type's
    ''' shared initializer before any instance can call SendPropertyChanging, so the raised args are
    ''' never Nothing.
    ''' </summary>
    Private Shared emptyChangingEventArgs As New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    ''' <summary>
    ''' A new args object is allocated on each call. The name passed in must match the property name
    ''' exactly, because binding listeners look the property up by that string; renaming a property
    ''' without its literal leaves those listeners silent.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
#End Region

    ''' <summary>
    ''' Storage names the backing field, so LINQ to SQL writes _VCHRNMBR directly when it builds an
    ''' object from a query, and no change events fire while rows are loaded. VCHRNMBR and CNTRLTYP
    ''' together form this table's key.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_VCHRNMBR", DBtype:="Char(21) NOT NULL", CanBeNull:=False, isPrimaryKey:=True)> _
    Public Property VCHRNMBR() As String
        Get
            Return Me._VCHRNMBR
        End Get
        Set(ByVal value As String)
            ' The shared String.Equals is ordinal and case-sensitive, and it treats Nothing equal
            ' only to Nothing. "V001" versus "v001" raises both events. A Char(21) value read from
            ' SQL Server comes back padded with trailing spaces, so assigning the trimmed "V001"
            ' over "V001" plus 17 spaces also counts as a change.
            If (Not String.Equals(Me._VCHRNMBR, value)) Then
                Me.SendPropertyChanging()
                Me._VCHRNMBR = value
                Me.SendPropertyChanged("VCHRNMBR")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This is the second key member. LINQ to SQL rejects a changed key value on an entity it is
    ''' tracking when changes are submitted, so a row that needs a new VCHRNMBR or CNTRLTYP has to
    ''' be deleted and inserted again.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_CNTRLTYP", DBtype:="SmallInt NOT NULL", isPrimaryKey:=True)> _
    Public Property CNTRLTYP() As Short
        Get
            Return Me._CNTRLTYP
        End Get
        Set(ByVal value As Short)
            ' (x = value) = False is plain inequality on Short. Any different number, including a
            ' sign change such as 1 to -1, raises both events.
            If ((Me._CNTRLTYP = value) = False) Then
                Me.SendPropertyChanging()
                Me._CNTRLTYP = value
                Me.SendPropertyChanged("CNTRLTYP")
            End If
        End Set
    End Property

    ''' <summary>
    ''' No member sets IsVersion or UpdateCheck, so by default LINQ to SQL puts each mapped column's
    ''' original value into the WHERE clause of an UPDATE or DELETE. If another process changed the
    ''' row after it was loaded, SubmitChanges raises a ChangeConflictException.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_CALLEDBY", DBtype:="SmallInt NOT NULL", isPrimaryKey:=False)> _
    Public Property CALLEDBY() As Short
        Get
            Return Me._CALLEDBY
        End Get
        Set(ByVal value As Short)
            If ((Me._CALLEDBY = value) = False) Then
                Me.SendPropertyChanging()
                Me._CALLEDBY = value
                Me.SendPropertyChanged("CALLEDBY")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_POSTEDDT", DBtype:="DateTime NOT NULL", isPrimaryKey:=False)> _
    Public Property POSTEDDT() As Date
        Get
            Return Me._POSTEDDT
        End Get
        Set(ByVal value As Date)
            ' Date.Compare looks only at Ticks and ignores Kind. A Local and a Utc value with the
            ' same ticks count as equal, so no event fires. SQL Server's datetime stores time in
            ' steps of about 3 ms, so a value written as 10:00:00.001 comes back as 10:00:00.000.
            If (Date.Compare(Me._POSTEDDT, value) <> 0) Then
                Me.SendPropertyChanging()
                Me._POSTEDDT = value
                Me.SendPropertyChanged("POSTEDDT")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_PSTGSTUS", DBtype:="SmallInt NOT NULL", isPrimaryKey:=False)> _
    Public Property PSTGSTUS() As Short
        Get
            Return Me._PSTGSTUS
        End Get
        Set(ByVal value As Short)
            If ((Me._PSTGSTUS = value) = False) Then
                Me.SendPropertyChanging()
                Me._PSTGSTUS = value
                Me.SendPropertyChanged("PSTGSTUS")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Declared Friend, unlike the other properties, so only code in this assembly can read or set
    ''' it. LINQ to SQL still maps the column through the _VOIDDATE storage field.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_VOIDDATE", DBtype:="DateTime NOT NULL", isPrimaryKey:=False)> _
    Friend Property VOIDDATE() As Date
        Get
            Return Me._VOIDDATE
        End Get
        Set(ByVal value As Date)
            ' Reassigning the exact instant that was read from the database compares as 0 here, so
            ' it leaves the row unchanged and SubmitChanges sends no UPDATE for it.
            If (Date.Compare(Me._VOIDDATE, value) <> 0) Then
                Me.SendPropertyChanging()
                Me._VOIDDATE = value
                Me.SendPropertyChanged("VOIDDATE")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_VOIDSTTS", DBtype:="SmallInt NOT NULL", isPrimaryKey:=False)> _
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

    <System.Data.Linq.Mapping.Column(Storage:="_Transmitted_Date", DBtype:="DateTime NOT NULL", isPrimaryKey:=False)> _
    Public Property Transmitted_Date() As Date
        Get
            Return Me._Transmitted_Date
        End Get
        Set(ByVal value As Date)
            ' Uses the same tick comparison as POSTEDDT. A value that differs by one tick, for
            ' example 100 nanoseconds, still counts as a change and marks the row dirty.
            If (Date.Compare(Me._Transmitted_Date, value) <> 0) Then
                Me.SendPropertyChanging()
                Me._Transmitted_Date = value
                Me.SendPropertyChanged("Transmitted_Date")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_Transmitted_Status", DBtype:="SmallInt NOT NULL", isPrimaryKey:=False)> _
    Public Property Transmitted_Status() As Short
        Get
            Return Me._Transmitted_Status
        End Get
        Set(ByVal value As Short)
            If ((Me._Transmitted_Status = value) = False) Then
                Me.SendPropertyChanging()
                Me._Transmitted_Status = value
                Me.SendPropertyChanged("Transmitted_Status")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Char(21) holds at most 21 characters. Under SQL Server's default settings, a longer string
    ''' makes the INSERT or UPDATE fail instead of being cut short, so callers must keep values
    ''' within the column width.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_DOCNUMBR", DBtype:="Char(21) NOT NULL", CanBeNull:=False, isPrimaryKey:=False)> _
    Public Property DOCNUMBR() As String
        Get
            Return Me._DOCNUMBR
        End Get
        Set(ByVal value As String)
            If (Not String.Equals(Me._DOCNUMBR, value)) Then
                Me.SendPropertyChanging()
                Me._DOCNUMBR = value
                Me.SendPropertyChanged("DOCNUMBR")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_State_Confirm_Number", DBtype:="Char(21) NOT NULL", CanBeNull:=False, isPrimaryKey:=False)> _
    Public Property State_Confirm_Number() As String
        Get
            Return Me._State_Confirm_Number
        End Get
        Set(ByVal value As String)
            If (Not String.Equals(Me._State_Confirm_Number, value)) Then
                Me.SendPropertyChanging()
                Me._State_Confirm_Number = value
                Me.SendPropertyChanged("State_Confirm_Number")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Billing_Code is wider than the other string columns at 31 characters. Shorter values come
    ''' back right-padded with spaces to 31 characters.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_Billing_Code", DBtype:="Char(31) NOT NULL", CanBeNull:=False, isPrimaryKey:=False)> _
    Public Property Billing_Code() As String
        Get
            Return Me._Billing_Code
        End Get
        Set(ByVal value As String)
            If (Not String.Equals(Me._Billing_Code, value)) Then
                Me.SendPropertyChanging()
                Me._Billing_Code = value
                Me.SendPropertyChanged("Billing_Code")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_PCS_Code", DBtype:="Char(21) NOT NULL", CanBeNull:=False, isPrimaryKey:=False)> _
    Public Property PCS_Code() As String
        Get
            Return Me._PCS_Code
        End Get
        Set(ByVal value As String)
            If (Not String.Equals(Me._PCS_Code, value)) Then
                Me.SendPropertyChanging()
                Me._PCS_Code = value
                Me.SendPropertyChanged("PCS_Code")
            End If
        End Set
    End Property

    ''' <summary>
    ''' DEPRTMNT is the narrowest column at 7 characters. A value such as "SALES-01", which is 8
    ''' characters, does not fit.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_DEPRTMNT", DBtype:="Char(7) NOT NULL", CanBeNull:=False, isPrimaryKey:=False)> _
    Public Property DEPRTMNT() As String
        Get
            Return Me._DEPRTMNT
        End Get
        Set(ByVal value As String)
            If (Not String.Equals(Me._DEPRTMNT, value)) Then
                Me.SendPropertyChanging()
                Me._DEPRTMNT = value
                Me.SendPropertyChanged("DEPRTMNT")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The auto-increment DEX_ROW_ID to be used as the ID to go back to this table.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DEX_ROW_ID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=True)> _
    Public Property DEX_ROW_ID() As Integer
        Get
            Return Me._DEX_ROW_ID
        End Get
        Set(ByVal value As Integer)
            ' These events fire only when application code assigns DEX_ROW_ID. The value that
            ' AutoSync.Always reads back goes through the storage field directly. Because
            ' IsDbGenerated is set, a value assigned here is left out of the INSERT, and since
            ' this column is not part of the key, updates still find the row by VCHRNMBR and
            ' CNTRLTYP.
            If ((Me._DEX_ROW_ID = value) = False) Then
                Me.SendPropertyChanging()
                Me._DEX_ROW_ID = value
                Me.SendPropertyChanged("DEX_ROW_ID")
            End If
        End Set
    End Property

End Class


''' <summary>
''' Maps dbo.SOLRONOR00500 with the same change-notification setters as TALROTO_Voucher_HDR_TEMP.
''' Only LNITMSEQ is marked as key, and that single value identifies a row to LINQ to SQL for
''' updates, deletes and its identity cache.
''' </summary>
<System.Data.Linq.Mapping.Table(Name:="dbo.SOLRONOR00500")> _
Friend Class SOLRONOR_KeysMstrs
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged


#Region "Fields"
    ''' <summary>
    ''' This is the only key member. Within one DataContext, two query results with the same
    ''' LNITMSEQ resolve to the same tracked object instance, so a second read returns the cached
    ''' values rather than fresh ones.
    ''' </summary>
    Private _LNITMSEQ As Integer
    Private _BACHNUMB As String
    Private _BCHSOURC As String
    Private _CNTRLNUM As String
    Private _CNTRLTYP As Short
    ''' <summary>
    ''' A Byte holds only 0 to 255, which matches TinyInt. Converting an out-of-range number such as
    ''' 256 with CByte throws an OverflowException before the setter runs.
    ''' </summary>
    Private _Orinination_From_WELVOVEX As Byte
    Private _RCRDSTTS As Short
    Private _Case_Number As String
    Private _CUSTNMBR As String
    Private _EMPLOYID As String
    Private _VENDORID As String
    Private _Billing_Type As Short
    Private _WIP_Status As Short
    Private _VCHRNMBR As String
    Private _JRNENTRY As Integer
    Private _DOCNUMBR As String
    Private _PMNTNMBR As String
    Private _DEX_ROW_ID As Integer
    ''' <summary>
    ''' Part of this table's mapped columns but not of its key, so a change to it is sent as an
    ''' ordinary UPDATE located by LNITMSEQ.
    ''' </summary>
    Private _RCRDTYPE As Short
#End Region

#Region "Events"
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
#End Region

#Region "Events"
    Protected Overridable Sub SendPropertyChanging()
        RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
    End Sub
    ''' <summary>
    ''' Each class declares its own shared instance, so the three entity types never share event
    ''' args objects with one another.
    ''' </summary>
    Private Shared emptyChangingEventArgs As New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
#End Region

    <System.Data.Linq.Mapping.Column(Storage:="_LNITMSEQ", DBtype:="Int NOT NULL", isPrimaryKey:=True)> _
    Public Property LNITMSEQ() As Integer
        Get
            Return Me._LNITMSEQ
        End Get
        Set(ByVal value As Integer)
            ' A plain Integer inequality. Because LNITMSEQ is the key, assigning a new value to a
            ' tracked object is rejected when changes are submitted, while setting it on a new
            ' object before insert is allowed.
            If ((Me._LNITMSEQ = value) = False) Then
                Me.SendPropertyChanging()
                Me._LNITMSEQ = value
                Me.SendPropertyChanged("LNITMSEQ")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The Char(15) columns here, BACHNUMB, BCHSOURC, CUSTNMBR, EMPLOYID and VENDORID, are read
    ''' back padded with spaces to 15 characters. A trimmed assignment therefore compares unequal
    ''' and marks the row dirty.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_BACHNUMB", DBtype:="Char(15) NOT NULL", CanBeNull:=False, isPrimaryKey:=False)> _
    Public Property BACHNUMB() As String
        Get
            Return Me._BACHNUMB
        End Get
        Set(ByVal value As String)
            If (Not String.Equals(Me._BACHNUMB, value)) Then
                Me.SendPropertyChanging()
                Me._BACHNUMB = value
                Me.SendPropertyChanged("BACHNUMB")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_BCHSOURC", DBtype:="Char(15) NOT NULL", CanBeNull:=False, isPrimaryKey:=False)> _
    Public Property BCHSOURC() As String
        Get
            Return Me._BCHSOURC
        End Get
        Set(ByVal value As String)
            If (Not String.Equals(Me._BCHSOURC, value)) Then
                Me.SendPropertyChanging()
                Me._BCHSOURC = value
                Me.SendPropertyChanged("BCHSOURC")
            End If
        End Set
    End Property

    ''' <summary>
    ''' CNTRLNUM is not a key here, but it is one in TALROTO_Trx_Job_Link. The same trailing-space
    ''' comparison rules apply to both.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_CNTRLNUM", DBtype:="Char(21) NOT NULL", CanBeNull:=False, isPrimaryKey:=False)> _
    Public Property CNTRLNUM() As String
        Get
            Return Me._CNTRLNUM
        End Get
        Set(ByVal value As String)
            If (Not String.Equals(Me._CNTRLNUM, value)) Then
                Me.SendPropertyChanging()
                Me._CNTRLNUM = value
                Me.SendPropertyChanged("CNTRLNUM")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_CNTRLTYP", DBtype:="SmallInt NOT NULL", isPrimaryKey:=False)> _
    Public Property CNTRLTYP() As Short
        Get
            Return Me._CNTRLTYP
        End Get
        Set(ByVal value As Short)
            If ((Me._CNTRLTYP = value) = False) Then
                Me.SendPropertyChanging()
                Me._CNTRLTYP = value
                Me.SendPropertyChanged("CNTRLTYP")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_Orinination_From_WELVOVEX", DBtype:="TinyInt NOT NULL", isPrimaryKey:=False)> _
    Public Property Orinination_From_WELVOVEX() As Byte
        Get
            Return Me._Orinination_From_WELVOVEX
        End Get
        Set(ByVal value As Byte)
            ' The test compares the Byte values directly, so a change from 0 to 1 raises both
            ' events, and assigning the current value again raises none.
            If ((Me._Orinination_From_WELVOVEX = value) = False) Then
                Me.SendPropertyChanging()
                Me._Orinination_From_WELVOVEX = value
                Me.SendPropertyChanged("Orinination_From_WELVOVEX")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_RCRDSTTS", DBtype:="SmallInt NOT NULL", isPrimaryKey:=False)> _
    Public Property RCRDSTTS() As Short
        Get
            Return Me._RCRDSTTS
        End Get
        Set(ByVal value As Short)
            If ((Me._RCRDSTTS = value) = False) Then
                Me.SendPropertyChanging()
                Me._RCRDSTTS = value
                Me.SendPropertyChanged("RCRDSTTS")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Char(31), the same width as Case_Number in TALROTO_Trx_Job_Link.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_Case_Number", DBtype:="Char(31) NOT NULL", CanBeNull:=False, isPrimaryKey:=False)> _
    Public Property Case_Number() As String
        Get
            Return Me._Case_Number
        End Get
        Set(ByVal value As String)
            If (Not String.Equals(Me._Case_Number, value)) Then
                Me.SendPropertyChanging()
                Me._Case_Number = value
                Me.SendPropertyChanged("Case_Number")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_CUSTNMBR", DBtype:="Char(15) NOT NULL", CanBeNull:=False, isPrimaryKey:=False)> _
    Public Property CUSTNMBR() As String
        Get
            Return Me._CUSTNMBR
        End Get
        Set(ByVal value As String)
            If (Not String.Equals(Me._CUSTNMBR, value)) Then
                Me.SendPropertyChanging()
                Me._CUSTNMBR = value
                Me.SendPropertyChanged("CUSTNMBR")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_EMPLOYID", DBtype:="Char(15) NOT NULL", CanBeNull:=False, isPrimaryKey:=False)> _
    Public Property EMPLOYID() As String
        Get
            Return Me._EMPLOYID
        End Get
        Set(ByVal value As String)
            If (Not String.Equals(Me._EMPLOYID, value)) Then
                Me.SendPropertyChanging()
                Me._EMPLOYID = value
                Me.SendPropertyChanged("EMPLOYID")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_VENDORID", DBtype:="Char(15) NOT NULL", CanBeNull:=False, isPrimaryKey:=False)> _
    Public Property VENDORID() As String
        Get
            Return Me._VENDORID
        End Get
        Set(ByVal value As String)
            If (Not String.Equals(Me._VENDORID, value)) Then
                Me.SendPropertyChanging()
                Me._VENDORID = value
                Me.SendPropertyChanged("VENDORID")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_Billing_Type", DBtype:="SmallInt NOT NULL", isPrimaryKey:=False)> _
    Public Property Billing_Type() As Short
        Get
            Return Me._Billing_Type
        End Get
        Set(ByVal value As Short)
            ' The Short columns below take any value from -32768 to 32767, which matches SmallInt,
            ' so they need no range checks beyond the type itself.
            If ((Me._Billing_Type = value) = False) Then
                Me.SendPropertyChanging()
                Me._Billing_Type = value
                Me.SendPropertyChanged("Billing_Type")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_WIP_Status", DBtype:="SmallInt NOT NULL", isPrimaryKey:=False)> _
    Public Property WIP_Status() As Short
        Get
            Return Me._WIP_Status
        End Get
        Set(ByVal value As Short)
            If ((Me._WIP_Status = value) = False) Then
                Me.SendPropertyChanging()
                Me._WIP_Status = value
                Me.SendPropertyChanged("WIP_Status")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_VCHRNMBR", DBtype:="Char(21) NOT NULL", CanBeNull:=False, isPrimaryKey:=False)> _
    Public Property VCHRNMBR() As String
        Get
            Return Me._VCHRNMBR
        End Get
        Set(ByVal value As String)
            If (Not String.Equals(Me._VCHRNMBR, value)) Then
                Me.SendPropertyChanging()
                Me._VCHRNMBR = value
                Me.SendPropertyChanged("VCHRNMBR")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Int NOT NULL maps to Integer. Its default of 0 is written as is when a new row is inserted
    ''' without setting this value.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_JRNENTRY", DBtype:="Int NOT NULL", isPrimaryKey:=False)> _
    Public Property JRNENTRY() As Integer
        Get
            Return Me._JRNENTRY
        End Get
        Set(ByVal value As Integer)
            If ((Me._JRNENTRY = value) = False) Then
                Me.SendPropertyChanging()
                Me._JRNENTRY = value
                Me.SendPropertyChanged("JRNENTRY")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_DOCNUMBR", DBtype:="Char(21) NOT NULL", CanBeNull:=False, isPrimaryKey:=False)> _
    Public Property DOCNUMBR() As String
        Get
            Return Me._DOCNUMBR
        End Get
        Set(ByVal value As String)
            If (Not String.Equals(Me._DOCNUMBR, value)) Then
                Me.SendPropertyChanging()
                Me._DOCNUMBR = value
                Me.SendPropertyChanged("DOCNUMBR")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_PMNTNMBR", DBtype:="Char(21) NOT NULL", CanBeNull:=False, isPrimaryKey:=False)> _
    Public Property PMNTNMBR() As String
        Get
            Return Me._PMNTNMBR
        End Get
        Set(ByVal value As String)
            If (Not String.Equals(Me._PMNTNMBR, value)) Then
                Me.SendPropertyChanging()
                Me._PMNTNMBR = value
                Me.SendPropertyChanged("PMNTNMBR")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The auto-increment ROW_ID to be used as the ID to go back to this table.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DEX_ROW_ID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=True)> _
    Public Property DEX_ROW_ID() As Integer
        Get
            Return Me._DEX_ROW_ID
        End Get
        Set(ByVal value As Integer)
            ' This column is generated by the database and is not the key. LINQ to SQL refreshes
            ' it through AutoSync after each insert or update, while rows are still located by
            ' LNITMSEQ.
            If ((Me._DEX_ROW_ID = value) = False) Then
                Me.SendPropertyChanging()
                Me._DEX_ROW_ID = value
                Me.SendPropertyChanged("DEX_ROW_ID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' RCRDTYPE is not part of this table's key, though it is part of the key in
    ''' TALROTO_Trx_Job_Link.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_RCRDTYPE", DBtype:="SmallInt NOT NULL", isPrimaryKey:=False)> _
    Public Property RCRDTYPE() As Short
        Get
            Return Me._RCRDTYPE
        End Get
        Set(ByVal value As Short)
            ' Since RCRDTYPE is not a key in this class, changing it on a tracked object is
            ' allowed and becomes part of the next UPDATE.
            If ((Me._RCRDTYPE = value) = False) Then
                Me.SendPropertyChanging()
                Me._RCRDTYPE = value
                Me.SendPropertyChanged("RCRDTYPE")
            End If
        End Set
    End Property

End Class

''' <summary>
''' Maps dbo.TALROTO_Trx_Job_Link with five key members: SERIES, LNSEQNBR, RCRDTYPE, CNTRLNUM and
''' LNITMSEQ. A row is located, cached and updated only when all five match. Case_Number, CNTRLNUM,
''' LNITMSEQ and RCRDTYPE share their names and SQL types with columns of SOLRONOR_KeysMstrs.
''' </summary>
<System.Data.Linq.Mapping.Table(Name:="dbo.TALROTO_Trx_Job_Link")> _
Friend Class TALROTO_Trx_Job_Link
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged


#Region "Fields"
    Private _SERIES As Short
    Private _Case_Number As String
    ''' <summary>
    ''' A Decimal key member. Decimal equality ignores trailing zeros, so 2D and 2.00000D identify
    ''' the same row in memory.
    ''' </summary>
    Private _LNSEQNBR As Decimal
    Private _Task_Code As String
    Private _Project_Component As String
    Private _RCRDTYPE As Short
    Private _CNTRLNUM As String
    Private _LNITMSEQ As Integer
    Private _DOLRAMNT As Decimal
    ''' <summary>
    ''' Three TinyInt columns held as Byte, each limited to the range 0 to 255.
    ''' </summary>
    Private _CB_WELVOVEX_Transaction As Byte
    Private _CB_Retainer As Byte
    Private _CB_PreBilled_Trx As Byte
    Private _DEX_ROW_ID As Integer
#End Region

#Region "Events"
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
#End Region

#Region "Events"
    Protected Overridable Sub SendPropertyChanging()
        RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
    End Sub
    Private Shared emptyChangingEventArgs As New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
#End Region

    ''' <summary>
    ''' The first of the five key members. Changing any one of them on a tracked object is rejected
    ''' when changes are submitted.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_SERIES", DBtype:="SmallInt NOT NULL", isPrimaryKey:=True)> _
    Public Property SERIES() As Short
        Get
            Return Me._SERIES
        End Get
        Set(ByVal value As Short)
            If ((Me._SERIES = value) = False) Then
                Me.SendPropertyChanging()
                Me._SERIES = value
                Me.SendPropertyChanged("SERIES")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_Case_Number", DBtype:="Char(31) NOT NULL", CanBeNull:=False, isPrimaryKey:=False)> _
    Public Property Case_Number() As String
        Get
            Return Me._Case_Number
        End Get
        Set(ByVal value As String)
            If (Not String.Equals(Me._Case_Number, value)) Then
                Me.SendPropertyChanging()
                Me._Case_Number = value
                Me.SendPropertyChanged("Case_Number")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Decimal(19,5) keeps five fractional digits. SQL Server rounds extra digits when it stores a
    ''' value, so a key assigned as 1.234567 is saved as 1.23457.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_LNSEQNBR", DBtype:="Decimal(19,5) NOT NULL", isPrimaryKey:=True)> _
    Public Property LNSEQNBR() As Decimal
        Get
            Return Me._LNSEQNBR
        End Get
        Set(ByVal value As Decimal)
            ' Decimal equality compares numeric value rather than scale. If the field holds 1.5D
            ' and 1.50000D is assigned, no events fire and the row stays clean.
            If ((Me._LNSEQNBR = value) = False) Then
                Me.SendPropertyChanging()
                Me._LNSEQNBR = value
                Me.SendPropertyChanged("LNSEQNBR")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_Task_Code", DBtype:="Char(15) NOT NULL", CanBeNull:=False, isPrimaryKey:=False)> _
    Public Property Task_Code() As String
        Get
            Return Me._Task_Code
        End Get
        Set(ByVal value As String)
            If (Not String.Equals(Me._Task_Code, value)) Then
                Me.SendPropertyChanging()
                Me._Task_Code = value
                Me.SendPropertyChanged("Task_Code")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_Project_Component", DBtype:="Char(31) NOT NULL", CanBeNull:=False, isPrimaryKey:=False)> _
    Public Property Project_Component() As String
        Get
            Return Me._Project_Component
        End Get
        Set(ByVal value As String)
            If (Not String.Equals(Me._Project_Component, value)) Then
                Me.SendPropertyChanging()
                Me._Project_Component = value
                Me.SendPropertyChanged("Project_Component")
            End If
        End Set
    End Property

    ''' <summary>
    ''' A key member here, unlike in SOLRONOR_KeysMstrs, so once the object is tracked this value
    ''' must stay fixed.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_RCRDTYPE", DBtype:="SmallInt NOT NULL", isPrimaryKey:=True)> _
    Public Property RCRDTYPE() As Short
        Get
            Return Me._RCRDTYPE
        End Get
        Set(ByVal value As Short)
            If ((Me._RCRDTYPE = value) = False) Then
                Me.SendPropertyChanging()
                Me._RCRDTYPE = value
                Me.SendPropertyChanged("RCRDTYPE")
            End If
        End Set
    End Property

    ''' <summary>
    ''' SQL Server ignores trailing spaces when it compares Char values, but .NET strings do not.
    ''' "C1" and "C1" padded to 21 characters are different keys to LINQ to SQL's identity cache
    ''' even though the database treats them as the same row.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_CNTRLNUM", DBtype:="Char(21) NOT NULL", CanBeNull:=False, isPrimaryKey:=True)> _
    Public Property CNTRLNUM() As String
        Get
            Return Me._CNTRLNUM
        End Get
        Set(ByVal value As String)
            If (Not String.Equals(Me._CNTRLNUM, value)) Then
                Me.SendPropertyChanging()
                Me._CNTRLNUM = value
                Me.SendPropertyChanged("CNTRLNUM")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The last key member. It is an Integer compared exactly, so any different value marks a new
    ''' row position.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_LNITMSEQ", DBtype:="Int NOT NULL", isPrimaryKey:=True)> _
    Public Property LNITMSEQ() As Integer
        Get
            Return Me._LNITMSEQ
        End Get
        Set(ByVal value As Integer)
            If ((Me._LNITMSEQ = value) = False) Then
                Me.SendPropertyChanging()
                Me._LNITMSEQ = value
                Me.SendPropertyChanged("LNITMSEQ")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Uses the same Decimal(19,5) column type as LNSEQNBR, so amounts are stored at five
    ''' fractional digits. For example, 10.123456 is saved as 10.12346.
    ''' </summary>
    <System.Data.Linq.Mapping.Column(Storage:="_DOLRAMNT", DBtype:="Decimal(19,5) NOT NULL", isPrimaryKey:=False)> _
    Public Property DOLRAMNT() As Decimal
        Get
            Return Me._DOLRAMNT
        End Get
        Set(ByVal value As Decimal)
            ' A change of scale alone, such as 10.5D to 10.50D, is not treated as a change. Only a
            ' different numeric value raises the events.
            If ((Me._DOLRAMNT = value) = False) Then
                Me.SendPropertyChanging()
                Me._DOLRAMNT = value
                Me.SendPropertyChanged("DOLRAMNT")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_CB_WELVOVEX_Transaction", DBtype:="TinyInt NOT NULL", isPrimaryKey:=False)> _
    Public Property CB_WELVOVEX_Transaction() As Byte
        Get
            Return Me._CB_WELVOVEX_Transaction
        End Get
        Set(ByVal value As Byte)
            ' These three flag setters compare Byte values exactly, and assigning the current
            ' value leaves the row unchanged.
            If ((Me._CB_WELVOVEX_Transaction = value) = False) Then
                Me.SendPropertyChanging()
                Me._CB_WELVOVEX_Transaction = value
                Me.SendPropertyChanged("CB_WELVOVEX_Transaction")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_CB_Retainer", DBtype:="TinyInt NOT NULL", isPrimaryKey:=False)> _
    Public Property CB_Retainer() As Byte
        Get
            Return Me._CB_Retainer
        End Get
        Set(ByVal value As Byte)
            If ((Me._CB_Retainer = value) = False) Then
                Me.SendPropertyChanging()
                Me._CB_Retainer = value
                Me.SendPropertyChanged("CB_Retainer")
            End If
        End Set
    End Property

    <System.Data.Linq.Mapping.Column(Storage:="_CB_PreBilled_Trx", DBtype:="TinyInt NOT NULL", isPrimaryKey:=False)> _
    Public Property CB_PreBilled_Trx() As Byte
        Get
            Return Me._CB_PreBilled_Trx
        End Get
        Set(ByVal value As Byte)
            If ((Me._CB_PreBilled_Trx = value) = False) Then
                Me.SendPropertyChanging()
                Me._CB_PreBilled_Trx = value
                Me.SendPropertyChanged("CB_PreBilled_Trx")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The auto-increment ROW_ID to be used as the ID to go back to this table.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DEX_ROW_ID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=True)> _
    Public Property DEX_ROW_ID() As Integer
        Get
            Return Me._DEX_ROW_ID
        End Get
        Set(ByVal value As Integer)
            ' This column is not a key. Updates locate the row through the five key members, while
            ' the generated value is synced back into _DEX_ROW_ID without raising these events.
            If ((Me._DEX_ROW_ID = value) = False) Then
                Me.SendPropertyChanging()
                Me._DEX_ROW_ID = value
                Me.SendPropertyChanged("DEX_ROW_ID")
            End If
        End Set
    End Property

End Class
