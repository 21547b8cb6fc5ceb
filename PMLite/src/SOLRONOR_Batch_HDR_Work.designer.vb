Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions
Imports System.ComponentModel

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.SOLRONOR50101")>  _
Friend Class SOLRONOR_Batch_HDR_Work
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _BACHNUMB As String
    
    Private _INVCNMBR As String
    
    Private _CUSTNMBR As String
    
    Private _ERROR As Short
    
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_INVCNMBR", DbType:="Char(21) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true)>  _
    Public Property INVCNMBR() As String
        Get
            Return Me._INVCNMBR
        End Get
        Set
            If (String.Equals(Me._INVCNMBR, value) = false) Then
                Me.SendPropertyChanging
                Me._INVCNMBR = value
                Me.SendPropertyChanged("INVCNMBR")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CUSTNMBR", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
    Public Property CUSTNMBR() As String
        Get
            Return Me._CUSTNMBR
        End Get
        Set
            If (String.Equals(Me._CUSTNMBR, value) = false) Then
                Me.SendPropertyChanging
                Me._CUSTNMBR = value
                Me.SendPropertyChanged("CUSTNMBR")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="ERROR", Storage:="_ERROR", DbType:="SmallInt NOT NULL")>  _
    Public Property [ERROR]() As Short
        Get
            Return Me._ERROR
        End Get
        Set
            If ((Me._ERROR = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ERROR = value
                Me.SendPropertyChanged("ERROR")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DEX_ROW_ID", AutoSync:=AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=true)>  _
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
    
    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
