' Maps three SQL Server work tables to LINQ to SQL entity classes: an invoice header, its invoice
' lines and a set of payment lines. Each property setter follows the same steps: compare, raise
' PropertyChanging, store, raise PropertyChanged with the property name. A DataContext uses this
' to track which entities changed and build UPDATE statements. All three tables share the batch
' number, an ERROR smallint and a database-generated DEX_ROW_ID. Each class has its own copy of
' the change-notification helpers and of the shared empty event-args instance.
Imports System.Data
Imports System.Data.SqlClient

#Region "Payment Detail Class"

''' <summary>
''' Header row of table SOLRONOR50101. BACHNUMB and INVCNMBR together form the key, so each invoice
''' number appears once per batch.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.SOLRONOR50101")> _
Friend Class SOLRONOR_Invoice_HDR_WORK
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged


    ''' <summary>
    ''' Named as Storage in the column attribute, so LINQ to SQL writes this field directly when it
    ''' loads a row. Loading therefore fires no change events and does not mark the entity dirty.
    ''' </summary>
    Private _BACHNUMB As String

    Private _INVCNMBR As String

    Private _CUSTNMBR As String

    Private _ERROR As Short

    Private _DEX_ROW_ID As Integer

    ''' <summary>
    ''' One instance is shared by every PropertyChanging event of this class, so no new object is
    ''' made per set. Its property name is empty, so a listener learns only that some property of
    ''' this entity is about to change. That is enough for the LINQ to SQL change tracker, which
    ''' snapshots the whole entity on the first such event.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' LINQ to SQL needs this parameterless constructor to create entities when it reads rows. All
    ''' fields start as Nothing or zero until the row's values are stored.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Char(15) is fixed width, so SQL Server returns values padded with trailing spaces. For
    ''' example, "B1" comes back as "B1" followed by 13 spaces. Once a DataContext tracks the
    ''' entity, this key member must not be changed. Moving the row to another key means deleting it
    ''' and inserting a new entity.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BACHNUMB", DbType:="Char(15) NOT NULL", CanBeNull:=False, IsPrimaryKey:=True)> _
Public Property BACHNUMB() As String
        Get
            Return Me._BACHNUMB
        End Get
        Set(ByVal value As String)
            ' The shared String.Equals accepts Nothing on either side and compares ordinally and
            ' case-sensitively. Assigning "b1" over "B1" counts as a change, and so does Nothing
            ' over "". Setting the unpadded "B1" over the padded value loaded from the database
            ' also counts as a change.
            If (String.Equals(Me._BACHNUMB, value) = False) Then
                ' Raising PropertyChanging before the field is assigned lets the tracker copy the
                ' old value first. If this came after the assignment, the original value would be
                ' lost and the UPDATE could not detect the change.
                Me.SendPropertyChanging()
                Me._BACHNUMB = value
                Me.SendPropertyChanged("BACHNUMB")
            End If
        End Set
    End Property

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

    ''' <summary>
    ''' ERROR is a reserved word in Visual Basic, so the property is written in brackets.
    ''' Name:="ERROR" keeps the column name explicit. The column is not a key, so it can be updated
    ''' freely on a tracked entity.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="ERROR", Storage:="_ERROR", DbType:="SmallInt NOT NULL")> _
Public Property [ERROR]() As Short
        Get
            Return Me._ERROR
        End Get
        Set(ByVal value As Short)
            ' For value types, = compares the values directly with no Nothing case. Setting the
            ' same number again raises no events and leaves the entity unchanged.
            If ((Me._ERROR = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._ERROR = value
                Me.SendPropertyChanged("ERROR")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The database assigns this identity value. LINQ to SQL leaves it out of INSERT statements
    ''' and, because of AutoSync.Always, reads it back after every insert and update. It is not part
    ''' of the primary key, so entities are identified by BACHNUMB and INVCNMBR, not by this number.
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
    ''' PropertyChangingEvent is the backing delegate Visual Basic creates for the event. Its value
    ''' is Nothing until someone subscribes, so with no listener nothing is raised. Overridable lets
    ''' a derived class add work before or instead of the event.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Me.PropertyChangingEvent IsNot Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Each call creates a new event-args object that carries the property name, unlike the shared
    ''' object used for PropertyChanging. Bound controls and other listeners can therefore tell
    ''' which value changed.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Me.PropertyChangedEvent IsNot Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

''' <summary>
''' Invoice line row of SOLRONOR50102. The key has five parts: batch, record type, invoice, case
''' number and line sequence. Two lines of one invoice in one batch and record type must differ
''' in case number or sequence.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.SOLRONOR50102")> _
Friend Class SOLRONOR_Invoice_DTL_WORK
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged


    Private _BACHNUMB As String

    ''' <summary>
    ''' As a key member together with the batch, invoice, case number and sequence, this value
    ''' splits lines of one invoice into separate key spaces. Lines with equal other key parts but
    ''' different record types are distinct rows.
    ''' </summary>
    Private _RCRDTYPE As Short

    Private _INVCNMBR As String

    Private _Case_Number As String

    Private _LNITMSEQ As Integer

    Private _AMTBILLD As Decimal

    Private _ERROR As Short

    Private _DEX_ROW_ID As Integer

    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    Public Sub New()
        MyBase.New()
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BACHNUMB", DbType:="Char(15) NOT NULL", CanBeNull:=False, IsPrimaryKey:=True)> _
Public Property BACHNUMB() As String
        Get
            Return Me._BACHNUMB
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._BACHNUMB, value) = False) Then
                Me.SendPropertyChanging()
                Me._BACHNUMB = value
                Me.SendPropertyChanged("BACHNUMB")
            End If
        End Set
    End Property

    ''' <summary>
    ''' SmallInt maps to Short, so only values from -32768 to 32767 fit. As a key member it must be
    ''' set before the entity is inserted and left alone after that.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RCRDTYPE", DbType:="SmallInt NOT NULL", IsPrimaryKey:=True)> _
Public Property RCRDTYPE() As Short
        Get
            Return Me._RCRDTYPE
        End Get
        Set(ByVal value As Short)
            If ((Me._RCRDTYPE = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._RCRDTYPE = value
                Me.SendPropertyChanged("RCRDTYPE")
            End If
        End Set
    End Property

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
    ''' Char(31) holds up to 31 characters and is space-padded on read, like the other Char keys.
    ''' Comparing a loaded value with an unpadded string in the setter counts as a change.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Case_Number", DbType:="Char(31) NOT NULL", CanBeNull:=False, IsPrimaryKey:=True)> _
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

    ''' <summary>
    ''' This int completes the five-part key. Two lines that share batch, record type, invoice and
    ''' case number need different sequence values, or the insert fails with a duplicate key.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LNITMSEQ", DbType:="Int NOT NULL", IsPrimaryKey:=True)> _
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
    ''' Decimal(19,5) keeps five digits after the point. A value such as 12.345678 has six, so it
    ''' cannot be stored exactly. It is the only non-key data column besides ERROR in this table.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AMTBILLD", DbType:="Decimal(19,5) NOT NULL")> _
Public Property AMTBILLD() As Decimal
        Get
            Return Me._AMTBILLD
        End Get
        Set(ByVal value As Decimal)
            ' Decimal equality ignores trailing zeros, so setting 1.00 over a stored 1.0 raises no
            ' events and causes no UPDATE.
            If ((Me._AMTBILLD = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._AMTBILLD = value
                Me.SendPropertyChanged("AMTBILLD")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="ERROR", Storage:="_ERROR", DbType:="SmallInt NOT NULL")> _
Public Property [ERROR]() As Short
        Get
            Return Me._ERROR
        End Get
        Set(ByVal value As Short)
            If ((Me._ERROR = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._ERROR = value
                Me.SendPropertyChanged("ERROR")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The database generates this value as in the header class. After SubmitChanges, the inserted
    ''' line's identity is copied back into this property.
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
    ''' The behaviour matches the header class. Only one shared empty event-args object is used per
    ''' class, and nothing is raised without a subscriber.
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
''' Payment line row of SOLRONOR50302. It is keyed like invoice lines but on PMNTNMBR instead of
''' INVCNMBR.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.SOLRONOR50302")> _
Friend Class SOLRONOR_Payroll_DTL_WORK
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged


    ''' <summary>
    ''' Paired with PMNTNMBR in place of an invoice number, this forms the same five-part key shape
    ''' as the invoice line table. Unlike invoice lines, the row carries no amount column.
    ''' </summary>
    Private _BACHNUMB As String

    Private _RCRDTYPE As Short

    Private _PMNTNMBR As String

    Private _Case_Number As String

    Private _LNITMSEQ As Integer

    Private _ERROR As Short

    Private _DEX_ROW_ID As Integer

    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    Public Sub New()
        MyBase.New()
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BACHNUMB", DbType:="Char(15) NOT NULL", CanBeNull:=False, IsPrimaryKey:=True)> _
Public Property BACHNUMB() As String
        Get
            Return Me._BACHNUMB
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._BACHNUMB, value) = False) Then
                Me.SendPropertyChanging()
                Me._BACHNUMB = value
                Me.SendPropertyChanged("BACHNUMB")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RCRDTYPE", DbType:="SmallInt NOT NULL", IsPrimaryKey:=True)> _
Public Property RCRDTYPE() As Short
        Get
            Return Me._RCRDTYPE
        End Get
        Set(ByVal value As Short)
            If ((Me._RCRDTYPE = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._RCRDTYPE = value
                Me.SendPropertyChanged("RCRDTYPE")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Char(21), the same width as INVCNMBR, and a key member. After attach it must not be changed,
    ''' and values read back are padded with trailing spaces.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PMNTNMBR", DbType:="Char(21) NOT NULL", CanBeNull:=False, IsPrimaryKey:=True)> _
Public Property PMNTNMBR() As String
        Get
            Return Me._PMNTNMBR
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._PMNTNMBR, value) = False) Then
                Me.SendPropertyChanging()
                Me._PMNTNMBR = value
                Me.SendPropertyChanged("PMNTNMBR")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Case_Number", DbType:="Char(31) NOT NULL", CanBeNull:=False, IsPrimaryKey:=True)> _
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

    ''' <summary>
    ''' Lines sharing batch, record type, payment number and case number must differ here to avoid a
    ''' duplicate-key failure on insert.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LNITMSEQ", DbType:="Int NOT NULL", IsPrimaryKey:=True)> _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="ERROR", Storage:="_ERROR", DbType:="SmallInt NOT NULL")> _
Public Property [ERROR]() As Short
        Get
            Return Me._ERROR
        End Get
        Set(ByVal value As Short)
            If ((Me._ERROR = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._ERROR = value
                Me.SendPropertyChanged("ERROR")
            End If
        End Set
    End Property

    ''' <summary>
    ''' An identity generated by the database and read back after insert and update. It is not a
    ''' key, so changing it in code does not change which row the entity represents.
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
    ''' Called by every setter above before the field is written, so the tracker sees the old
    ''' values. A derived class that overrides it must still raise the event for tracking to work.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Me.PropertyChangingEvent IsNot Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Raised only after the field holds the new value, so handlers that read the property see the
    ''' update.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Me.PropertyChangedEvent IsNot Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
#End Region
