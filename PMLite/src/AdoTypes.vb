''' <summary>
''' Maps two SQL Server tables, dbo.PP000101 and dbo.TALROTO00401, to LINQ to SQL entity classes,
''' with one instance per row. Each column is a property whose backing field the mapping names
''' through Storage. When the DataContext loads a row, it fills those fields directly and raises no
''' events. Assignments from code go through the setters. Each setter ignores an equal value;
''' otherwise it raises PropertyChanging, writes the field, then raises PropertyChanged through the
''' two Overridable helpers at the end of each class. The DEX_ROW_ID identity column is filled by
''' the database and read back after each submit.
''' </summary>
<System.Data.Linq.Mapping.Table(Name:="dbo.PP000101")> _
Friend Class DefWorkTable
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    ''' <summary>
    ''' LINQ to SQL writes these backing fields directly, through the Storage names, when it
    ''' materializes a row. On a new instance they hold type defaults: 0 for numbers, Nothing for
    ''' strings and Date's default for dates.
    ''' </summary>
    Private _PP_Module As Short
    Private _PP_Record_Type As Short
    Private _PP_Document_Number As String
    Private _PP_Sequencer As Integer
    Private _PPOFFSEQ As Integer
    Private _VCHRNMBR As String
    Private _CNTRLTYP As Short
    Private _DSTSQNUM As Integer
    Private _DSCRIPTN As String
    ''' <summary>
    ''' A new instance's Date default lies below the earliest value SQL Server's datetime type
    ''' accepts, so GLPOSTDT must be assigned before the row is inserted.
    ''' </summary>
    Private _GLPOSTDT As Date
    Private _TRXAMNT As Decimal
    Private _JRNENTRY As Integer
    Private _DEX_ROW_ID As Integer
    ''' <summary>
    ''' This is the first of six key columns, with PP_Record_Type, PP_Document_Number, PP_Sequencer,
    ''' PPOFFSEQ and GLPOSTDT. The DataContext uses their combined values to find this row in its
    ''' identity cache and in the database.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PP_Module", DbType:="SmallInt NOT NULL", IsPrimaryKey:=True)> _
    Public Property PP_Module() As Short
        Get
            Return Me._PP_Module
        End Get
        Set(ByVal value As Short)
            ' The equality guard stops a same-value assignment from raising either event, so it
            ' does not mark the entity as changed. PropertyChanging has to fire before the field
            ' is written, because the DataContext captures original values when it first sees that
            ' event.
            If ((Me._PP_Module = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._PP_Module = value
                Me.SendPropertyChanged("PP_Module")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PP_Record_Type", DbType:="SmallInt NOT NULL", IsPrimaryKey:=True)> _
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
    ''' Char(21) is fixed width, so SQL Server returns values padded with spaces to 21 characters.
    ''' For example, a field loaded as "ABC" plus eighteen spaces counts as changed when "ABC" is
    ''' assigned.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PP_Document_Number", DbType:="Char(21) NOT NULL", CanBeNull:=False, IsPrimaryKey:=True)> _
     Public Property PP_Document_Number() As String
        Get
            Return Me._PP_Document_Number
        End Get
        Set(ByVal value As String)
            ' Shared String.Equals compares ordinally and accepts Nothing on either side. Nothing
            ' against Nothing is equal, while Nothing against any string, even an empty one,
            ' counts as a change.
            If (String.Equals(Me._PP_Document_Number, value) = False) Then
                Me.SendPropertyChanging()
                Me._PP_Document_Number = value
                Me.SendPropertyChanged("PP_Document_Number")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PP_Sequencer", DbType:="Int NOT NULL", IsPrimaryKey:=True)> _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PPOFFSEQ", DbType:="Int NOT NULL", IsPrimaryKey:=True)> _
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

    ''' <summary>
    ''' Unlike VCHRNMBR in TALROTO_Voucher_HDR, this column is not a key member here, so changing it
    ''' is an ordinary column update.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_VCHRNMBR", DbType:="Char(21) NOT NULL", CanBeNull:=False)> _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CNTRLTYP", DbType:="SmallInt NOT NULL")> _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DSTSQNUM", DbType:="Int NOT NULL")> _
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
    ''' Values longer than 31 characters do not fit this column, and shorter ones are read back
    ''' space-padded to 31.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DSCRIPTN", DbType:="Char(31) NOT NULL", CanBeNull:=False)> _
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
    ''' This column is a key member even though it follows non-key columns; membership comes from
    ''' IsPrimaryKey, not position. SQL Server datetime stores time only to about a third of a
    ''' millisecond, so a Date with finer ticks may be read back slightly different from what was
    ''' assigned.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GLPOSTDT", DbType:="DateTime NOT NULL", IsPrimaryKey:=True)> _
         Public Property GLPOSTDT() As Date
        Get
            Return Me._GLPOSTDT
        End Get
        Set(ByVal value As Date)
            ' Date <> compares ticks only, so two values with equal ticks but different Kind count
            ' as equal and raise nothing.
            If (Me._GLPOSTDT <> value) Then
                Me.SendPropertyChanging()
                Me._GLPOSTDT = value
                Me.SendPropertyChanged("GLPOSTDT")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TRXAMNT", DbType:="Decimal(19,5) NOT NULL")> _
     Public Property TRXAMNT() As Decimal
        Get
            Return Me._TRXAMNT
        End Get
        Set(ByVal value As Decimal)
            ' Decimal <> compares numeric value, not scale. Changing 1.50 to 1.5 raises nothing,
            ' while changing 1.5 to 1.50001, within the column's five decimal places, raises both
            ' events.
            If (Me._TRXAMNT <> value) Then
                Me.SendPropertyChanging()
                Me._TRXAMNT = value
                Me.SendPropertyChanged("TRXAMNT")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_JRNENTRY", DbType:="Int NOT NULL")> _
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
    ''' IsDbGenerated with AutoSync.Always makes the DataContext leave this column out of INSERT
    ''' statements. After each insert and update it reads the database value back into _DEX_ROW_ID,
    ''' so anything set in code beforehand is overwritten. The column is not a key member.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DEX_ROW_ID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=True)> _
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
    ''' The DataContext subscribes to both events when it tracks an instance, and any other
    ''' subscriber receives the same notifications.
    ''' </summary>
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler _
                Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler _
                Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged


    ''' <summary>
    ''' One shared, empty-named instance serves every changing event of every DefWorkTable, so no
    ''' argument object is allocated per assignment. PropertyChanging handlers therefore learn only
    ''' that some property is about to change, not which one.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' PropertyChangingEvent is the delegate field Visual Basic generates for the event. The
    ''' Nothing test skips raising when no one has subscribed, as for an instance no DataContext is
    ''' tracking.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing) _
                    = False) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' A new PropertyChangedEventArgs carrying the property name is built only when a handler
    ''' exists, so unsubscribed instances allocate nothing per assignment. Because both helpers are
    ''' Overridable, a subclass that overrides them takes over notification for every setter at
    ''' once.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If ((Me.PropertyChangedEvent Is Nothing) _
                    = False) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub

End Class

''' <summary>
''' Maps dbo.TALROTO00401. The row key is VCHRNMBR together with CNTRLTYP, so one voucher number can
''' appear once for each control type.
''' </summary>
<System.Data.Linq.Mapping.Table(Name:="dbo.TALROTO00401")> _
Friend Class TALROTO_Voucher_HDR
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    ''' <summary>
    ''' These backing fields are filled through Storage when rows load, exactly as in DefWorkTable,
    ''' so loading never passes through the setters.
    ''' </summary>
    Private _VCHRNMBR As String
    Private _CNTRLTYP As Short
    Private _CALLEDBY As Short
    ''' <summary>
    ''' Each Date field starts at a value below SQL Server datetime's range, so POSTEDDT, VOIDDATE
    ''' and Transmitted_Date all need real values before a new row can be inserted.
    ''' </summary>
    Private _POSTEDDT As Date
    Private _PSTGSTUS As Short
    Private _VOIDDATE As Date
    Private _VOIDSTTS As Short
    Private _Transmitted_Date As Date
    Private _Transmitted_Status As Short
    ''' <summary>
    ''' String fields start as Nothing, but every string column here is NOT NULL, so each needs a
    ''' value, at least an empty string, before insert.
    ''' </summary>
    Private _DOCNUMBR As String
    Private _State_Confirm_Number As String
    Private _Billing_Code As String
    Private _PCS_Code As String
    Private _DEPRTMNT As String
    Private _DEX_ROW_ID As Integer

    ''' <summary>
    ''' This column has the same Char(21) width as VCHRNMBR in DefWorkTable, so a padded value read
    ''' from one table fits the other unchanged.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_VCHRNMBR", DbType:="Char(21) NOT NULL", CanBeNull:=False, IsPrimaryKey:=True)> _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CNTRLTYP", DbType:="SmallInt NOT NULL", IsPrimaryKey:=True)> _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CALLEDBY", DbType:="SmallInt NOT NULL")> _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_POSTEDDT", DbType:="DateTime NOT NULL")> _
        Public Property POSTEDDT() As Date
        Get
            Return Me._POSTEDDT
        End Get
        Set(ByVal value As Date)
            If (Me._POSTEDDT <> value) Then
                Me.SendPropertyChanging()
                Me._POSTEDDT = value
                Me.SendPropertyChanged("POSTEDDT")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PSTGSTUS", DbType:="SmallInt NOT NULL")> _
     Public Property PSTGSTUS() As Short
        Get
            Return Me._PSTGSTUS
        End Get
        Set(ByVal value As Short)
            If ((Me._PSTGSTUS = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._PSTGSTUS = value
                Me.SendPropertyChanged("PSTGSTUS")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other properties, this one is declared Friend, so only code in this assembly can
    ''' reach it. LINQ to SQL still maps it, because it reads and writes _VOIDDATE through Storage.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_VOIDDATE", DbType:="DateTime NOT NULL")> _
     Friend Property VOIDDATE() As Date
        Get
            Return Me._VOIDDATE
        End Get
        Set(ByVal value As Date)
            If (Me._VOIDDATE <> value) Then
                Me.SendPropertyChanging()
                Me._VOIDDATE = value
                Me.SendPropertyChanged("VOIDDATE")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_VOIDSTTS", DbType:="SmallInt NOT NULL")> _
         Public Property VOIDSTTS() As Short
        Get
            Return Me._VOIDSTTS
        End Get
        Set(ByVal value As Short)
            If ((Me._VOIDSTTS = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._VOIDSTTS = value
                Me.SendPropertyChanged("VOIDSTTS")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Transmitted_Date", DbType:="DateTime NOT NULL")> _
     Public Property Transmitted_Date() As Date
        Get
            Return Me._Transmitted_Date
        End Get
        Set(ByVal value As Date)
            If (Me._Transmitted_Date <> value) Then
                Me.SendPropertyChanging()
                Me._Transmitted_Date = value
                Me.SendPropertyChanged("Transmitted_Date")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Transmitted_Status", DbType:="SmallInt NOT NULL")> _
     Public Property Transmitted_Status() As Short
        Get
            Return Me._Transmitted_Status
        End Get
        Set(ByVal value As Short)
            If ((Me._Transmitted_Status = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._Transmitted_Status = value
                Me.SendPropertyChanged("Transmitted_Status")
            End If
        End Set
    End Property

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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_State_Confirm_Number", DbType:="Char(21) NOT NULL", CanBeNull:=False)> _
     Public Property State_Confirm_Number() As String
        Get
            Return Me._State_Confirm_Number
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._State_Confirm_Number, value) = False) Then
                Me.SendPropertyChanging()
                Me._State_Confirm_Number = value
                Me.SendPropertyChanged("State_Confirm_Number")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This Char(31) column is wider than the Char(21) code columns around it. Values read back are
    ''' padded to 31 characters, which the ordinal comparison in the setter counts.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Billing_Code", DbType:="Char(31) NOT NULL", CanBeNull:=False)> _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PCS_Code", DbType:="Char(21) NOT NULL", CanBeNull:=False)> _
     Public Property PCS_Code() As String
        Get
            Return Me._PCS_Code
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PCS_Code, value) = False) Then
                Me.SendPropertyChanging()
                Me._PCS_Code = value
                Me.SendPropertyChanged("PCS_Code")
            End If
        End Set
    End Property

    ''' <summary>
    ''' At Char(7), this is the narrowest column in this class. For example, "AB" is read back as
    ''' "AB" followed by five spaces, and anything over seven characters does not fit.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DEPRTMNT", DbType:="Char(7) NOT NULL", CanBeNull:=False)> _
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

    ''' <summary>
    ''' This is the same database-generated identity as in DefWorkTable, and here too it stays
    ''' outside the key.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DEX_ROW_ID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=True)> _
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

    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged


    ''' <summary>
    ''' This is a separate shared instance from DefWorkTable's but is used the same way: one
    ''' empty-named argument object serves every changing event raised by this class.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' Every setter calls this before writing its field, which is the point at which the
    ''' DataContext's handler still sees the unmodified values.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing) _
                    = False) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' This runs after the field is written and carries the property's own name, so PropertyChanged
    ''' listeners, unlike PropertyChanging ones, learn exactly which column changed.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If ((Me.PropertyChangedEvent Is Nothing) _
                    = False) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub

End Class
