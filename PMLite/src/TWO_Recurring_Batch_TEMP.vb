''' <summary>
''' Maps each row of dbo.TWO_Recurring_Batch_TEMP to one object for LINQ to SQL, using the same
''' pattern as the header class: private Storage fields filled directly on load, and setters that
''' raise PropertyChanging, assign, then raise PropertyChanged only when the value actually differs.
''' The primary key has four parts: BACHNUMB, BCHSOURC, SOPNUMBE and SOPTYPE. A DataContext uses
''' these four values to tell tracked objects apart and to locate the row in UPDATE and DELETE
''' statements. DEX_ROW_ID is an IDENTITY column that SQL Server fills and LINQ to SQL reads back
''' after each insert and update. As in the header class, Date and string fields have to be set
''' before insert because their columns are NOT NULL.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.TWO_Recurring_Batch_TEMP")>  _
Friend Class TWO_Recurring_Batch_TEMP
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Private _BACHNUMB As String
    
    Private _BCHSOURC As String
    
    Private _BACHFREQ As Short
    
    Private _SOPNUMBE As String
    
    Private _SOPTYPE As Short
    
    Private _NMBROFDYS As Short
    
    Private _PSTGSTUS As Short
    
    Private _DOCID As String
    
    Private _DEX_ROW_ID As Integer
    
    Public Sub New()
        MyBase.New
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BACHNUMB", DbType:="Char(15) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true)>  _
    Public Property BACHNUMB() As String
        Get
            Return Me._BACHNUMB
        End Get
        Set
            If (String.Equals(Me._BACHNUMB, value) = false) Then
                Me.SendPropertyChanging
                Me._BACHNUMB = value
                Me.SendPropertyChanged("BACHNUMB")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BCHSOURC", DbType:="Char(15) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true)>  _
    Public Property BCHSOURC() As String
        Get
            Return Me._BCHSOURC
        End Get
        Set
            If (String.Equals(Me._BCHSOURC, value) = false) Then
                Me.SendPropertyChanging
                Me._BCHSOURC = value
                Me.SendPropertyChanged("BCHSOURC")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BACHFREQ", DbType:="SmallInt NOT NULL")>  _
    Public Property BACHFREQ() As Short
        Get
            Return Me._BACHFREQ
        End Get
        Set
            If ((Me._BACHFREQ = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._BACHFREQ = value
                Me.SendPropertyChanged("BACHFREQ")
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NMBROFDYS", DbType:="SmallInt NOT NULL")>  _
    Public Property NMBROFDYS() As Short
        Get
            Return Me._NMBROFDYS
        End Get
        Set
            If ((Me._NMBROFDYS = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._NMBROFDYS = value
                Me.SendPropertyChanged("NMBROFDYS")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PSTGSTUS", DbType:="SmallInt NOT NULL")>  _
    Public Property PSTGSTUS() As Short
        Get
            Return Me._PSTGSTUS
        End Get
        Set
            If ((Me._PSTGSTUS = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._PSTGSTUS = value
                Me.SendPropertyChanged("PSTGSTUS")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DOCID", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
    Public Property DOCID() As String
        Get
            Return Me._DOCID
        End Get
        Set
            If (String.Equals(Me._DOCID, value) = false) Then
                Me.SendPropertyChanging
                Me._DOCID = value
                Me.SendPropertyChanged("DOCID")
            End If
        End Set
    End Property
    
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
    
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
