Option Strict On
Option Explicit On

<global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.PM10100")> _
Friend Class PM_Distribution_WORK
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Private _VCHRNMBR As String
    
    Private _DSTSQNUM As Integer
    
    Private _CNTRLTYP As Short
    
    Private _CRDTAMNT As Decimal
    
    Private _DEBITAMT As Decimal
    
    Private _DSTINDX As Integer
    
    Private _DISTTYPE As Short
    
    Private _CHANGED As Byte
    
    Private _USERID As String
    
    Private _PSTGSTUS As Short
    
    Private _VENDORID As String
    
    Private _TRXSORCE As String
    
    Private _PSTGDATE As Date
    
    Private _INTERID As String
    
    Private _CURNCYID As String
    
    Private _CURRNIDX As Short
    
    Private _ORCRDAMT As Decimal
    
    Private _ORDBTAMT As Decimal
    
    Private _APTVCHNM As String
    
    Private _APTODCTY As Short
    
    Private _SPCLDIST As Short
    
    Private _DistRef As String
    
    Private _RATETPID As String
    
    Private _EXGTBLID As String
    
    Private _XCHGRATE As Decimal
    
    Private _EXCHDATE As Date
    
    Private _TIME1 As Date
    
    Private _RTCLCMTD As Short
    
    Private _DECPLACS As Short
    
    Private _EXPNDATE As Date
    
    Private _ICCURRID As String
    
    Private _ICCURRIX As Short
    
    Private _DENXRATE As Decimal
    
    Private _MCTRXSTT As Short
    
    Private _CorrespondingUnit As String
    
    Private _DEX_ROW_ID As Integer
    
    Public Sub New()
        MyBase.New
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_VCHRNMBR", DbType:="Char(21) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true)>  _
    Public Property VCHRNMBR() As String
        Get
            Return Me._VCHRNMBR
        End Get
        Set
            If (String.Equals(Me._VCHRNMBR, value) = false) Then
                Me.SendPropertyChanging
                Me._VCHRNMBR = value
                Me.SendPropertyChanged("VCHRNMBR")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DSTSQNUM", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
    Public Property DSTSQNUM() As Integer
        Get
            Return Me._DSTSQNUM
        End Get
        Set
            If ((Me._DSTSQNUM = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._DSTSQNUM = value
                Me.SendPropertyChanged("DSTSQNUM")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CNTRLTYP", DbType:="SmallInt NOT NULL", IsPrimaryKey:=true)>  _
    Public Property CNTRLTYP() As Short
        Get
            Return Me._CNTRLTYP
        End Get
        Set
            If ((Me._CNTRLTYP = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._CNTRLTYP = value
                Me.SendPropertyChanged("CNTRLTYP")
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DEBITAMT", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property DEBITAMT() As Decimal
        Get
            Return Me._DEBITAMT
        End Get
        Set
            If ((Me._DEBITAMT = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._DEBITAMT = value
                Me.SendPropertyChanged("DEBITAMT")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DSTINDX", DbType:="Int NOT NULL")>  _
    Public Property DSTINDX() As Integer
        Get
            Return Me._DSTINDX
        End Get
        Set
            If ((Me._DSTINDX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._DSTINDX = value
                Me.SendPropertyChanged("DSTINDX")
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CHANGED", DbType:="TinyInt NOT NULL")>  _
    Public Property CHANGED() As Byte
        Get
            Return Me._CHANGED
        End Get
        Set
            If ((Me._CHANGED = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._CHANGED = value
                Me.SendPropertyChanged("CHANGED")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_USERID", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
    Public Property USERID() As String
        Get
            Return Me._USERID
        End Get
        Set
            If (String.Equals(Me._USERID, value) = false) Then
                Me.SendPropertyChanging
                Me._USERID = value
                Me.SendPropertyChanged("USERID")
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_VENDORID", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
    Public Property VENDORID() As String
        Get
            Return Me._VENDORID
        End Get
        Set
            If (String.Equals(Me._VENDORID, value) = false) Then
                Me.SendPropertyChanging
                Me._VENDORID = value
                Me.SendPropertyChanged("VENDORID")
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PSTGDATE", DbType:="DateTime NOT NULL")>  _
    Public Property PSTGDATE() As Date
        Get
            Return Me._PSTGDATE
        End Get
        Set
            If ((Me._PSTGDATE = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._PSTGDATE = value
                Me.SendPropertyChanged("PSTGDATE")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_INTERID", DbType:="Char(5) NOT NULL", CanBeNull:=false)>  _
    Public Property INTERID() As String
        Get
            Return Me._INTERID
        End Get
        Set
            If (String.Equals(Me._INTERID, value) = false) Then
                Me.SendPropertyChanging
                Me._INTERID = value
                Me.SendPropertyChanged("INTERID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CURNCYID", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
    Public Property CURNCYID() As String
        Get
            Return Me._CURNCYID
        End Get
        Set
            If (String.Equals(Me._CURNCYID, value) = false) Then
                Me.SendPropertyChanging
                Me._CURNCYID = value
                Me.SendPropertyChanged("CURNCYID")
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_APTVCHNM", DbType:="Char(21) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true)>  _
    Public Property APTVCHNM() As String
        Get
            Return Me._APTVCHNM
        End Get
        Set
            If (String.Equals(Me._APTVCHNM, value) = false) Then
                Me.SendPropertyChanging
                Me._APTVCHNM = value
                Me.SendPropertyChanged("APTVCHNM")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_APTODCTY", DbType:="SmallInt NOT NULL")>  _
    Public Property APTODCTY() As Short
        Get
            Return Me._APTODCTY
        End Get
        Set
            If ((Me._APTODCTY = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._APTODCTY = value
                Me.SendPropertyChanged("APTODCTY")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SPCLDIST", DbType:="SmallInt NOT NULL", IsPrimaryKey:=true)>  _
    Public Property SPCLDIST() As Short
        Get
            Return Me._SPCLDIST
        End Get
        Set
            If ((Me._SPCLDIST = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._SPCLDIST = value
                Me.SendPropertyChanged("SPCLDIST")
            End If
        End Set
    End Property
    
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RATETPID", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
    Public Property RATETPID() As String
        Get
            Return Me._RATETPID
        End Get
        Set
            If (String.Equals(Me._RATETPID, value) = false) Then
                Me.SendPropertyChanging
                Me._RATETPID = value
                Me.SendPropertyChanged("RATETPID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EXGTBLID", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
    Public Property EXGTBLID() As String
        Get
            Return Me._EXGTBLID
        End Get
        Set
            If (String.Equals(Me._EXGTBLID, value) = false) Then
                Me.SendPropertyChanging
                Me._EXGTBLID = value
                Me.SendPropertyChanged("EXGTBLID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_XCHGRATE", DbType:="Decimal(19,7) NOT NULL")>  _
    Public Property XCHGRATE() As Decimal
        Get
            Return Me._XCHGRATE
        End Get
        Set
            If ((Me._XCHGRATE = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._XCHGRATE = value
                Me.SendPropertyChanged("XCHGRATE")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EXCHDATE", DbType:="DateTime NOT NULL")>  _
    Public Property EXCHDATE() As Date
        Get
            Return Me._EXCHDATE
        End Get
        Set
            If ((Me._EXCHDATE = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._EXCHDATE = value
                Me.SendPropertyChanged("EXCHDATE")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TIME1", DbType:="DateTime NOT NULL")>  _
    Public Property TIME1() As Date
        Get
            Return Me._TIME1
        End Get
        Set
            If ((Me._TIME1 = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._TIME1 = value
                Me.SendPropertyChanged("TIME1")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RTCLCMTD", DbType:="SmallInt NOT NULL")>  _
    Public Property RTCLCMTD() As Short
        Get
            Return Me._RTCLCMTD
        End Get
        Set
            If ((Me._RTCLCMTD = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._RTCLCMTD = value
                Me.SendPropertyChanged("RTCLCMTD")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DECPLACS", DbType:="SmallInt NOT NULL")>  _
    Public Property DECPLACS() As Short
        Get
            Return Me._DECPLACS
        End Get
        Set
            If ((Me._DECPLACS = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._DECPLACS = value
                Me.SendPropertyChanged("DECPLACS")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EXPNDATE", DbType:="DateTime NOT NULL")>  _
    Public Property EXPNDATE() As Date
        Get
            Return Me._EXPNDATE
        End Get
        Set
            If ((Me._EXPNDATE = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._EXPNDATE = value
                Me.SendPropertyChanged("EXPNDATE")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ICCURRID", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
    Public Property ICCURRID() As String
        Get
            Return Me._ICCURRID
        End Get
        Set
            If (String.Equals(Me._ICCURRID, value) = false) Then
                Me.SendPropertyChanging
                Me._ICCURRID = value
                Me.SendPropertyChanged("ICCURRID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ICCURRIX", DbType:="SmallInt NOT NULL")>  _
    Public Property ICCURRIX() As Short
        Get
            Return Me._ICCURRIX
        End Get
        Set
            If ((Me._ICCURRIX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ICCURRIX = value
                Me.SendPropertyChanged("ICCURRIX")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DENXRATE", DbType:="Decimal(19,7) NOT NULL")>  _
    Public Property DENXRATE() As Decimal
        Get
            Return Me._DENXRATE
        End Get
        Set
            If ((Me._DENXRATE = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._DENXRATE = value
                Me.SendPropertyChanged("DENXRATE")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MCTRXSTT", DbType:="SmallInt NOT NULL")>  _
    Public Property MCTRXSTT() As Short
        Get
            Return Me._MCTRXSTT
        End Get
        Set
            If ((Me._MCTRXSTT = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._MCTRXSTT = value
                Me.SendPropertyChanged("MCTRXSTT")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CorrespondingUnit", DbType:="Char(5) NOT NULL", CanBeNull:=false)>  _
    Public Property CorrespondingUnit() As String
        Get
            Return Me._CorrespondingUnit
        End Get
        Set
            If (String.Equals(Me._CorrespondingUnit, value) = false) Then
                Me.SendPropertyChanging
                Me._CorrespondingUnit = value
                Me.SendPropertyChanged("CorrespondingUnit")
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
    
    Public Event PropertyChanging As Global.System.ComponentModel.PropertyChangingEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
