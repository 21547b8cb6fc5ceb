<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.IV00101")>  _
Friend Class ItemMstr
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    Private _ITEMNMBR As String

    Private _ITEMDESC As String

    Private _NOTEINDX As Decimal

    Private _ITMSHNAM As String

    Private _ITEMTYPE As Short

    Private _ITMGEDSC As String

    Private _STNDCOST As Decimal

    Private _CURRCOST As Decimal

    Private _ITEMSHWT As Integer

    Private _DECPLQTY As Short

    Private _DECPLCUR As Short

    Private _ITMTSHID As String

    Private _TAXOPTNS As Short

    Private _IVIVINDX As Integer

    Private _IVIVOFIX As Integer

    Private _IVCOGSIX As Integer

    Private _IVSLSIDX As Integer

    Private _IVSLDSIX As Integer

    Private _IVSLRNIX As Integer

    Private _IVINUSIX As Integer

    Private _IVINSVIX As Integer

    Private _IVDMGIDX As Integer

    Private _IVVARIDX As Integer

    Private _DPSHPIDX As Integer

    Private _PURPVIDX As Integer

    Private _UPPVIDX As Integer

    Private _IVRETIDX As Integer

    Private _ASMVRIDX As Integer

    Private _ITMCLSCD As String

    Private _ITMTRKOP As Short

    Private _LOTTYPE As String

    Private _KPERHIST As Byte

    Private _KPTRXHST As Byte

    Private _KPCALHST As Byte

    Private _KPDSTHST As Byte

    Private _ALWBKORD As Byte

    Private _VCTNMTHD As Short

    Private _UOMSCHDL As String

    Private _ALTITEM1 As String

    Private _ALTITEM2 As String

    Private _USCATVLS_1 As String

    Private _USCATVLS_2 As String

    Private _USCATVLS_3 As String

    Private _USCATVLS_4 As String

    Private _USCATVLS_5 As String

    Private _USCATVLS_6 As String

    Private _MSTRCDTY As Short

    Private _MODIFDT As Date

    Private _CREATDDT As Date

    Private _WRNTYDYS As Short

    Private _PRCLEVEL As String

    Private _LOCNCODE As String

    Private _PINFLIDX As Integer

    Private _PURMCIDX As Integer

    Private _IVINFIDX As Integer

    Private _INVMCIDX As Integer

    Private _CGSINFLX As Integer

    Private _CGSMCIDX As Integer

    Private _ITEMCODE As String

    Private _TCC As String

    Private _PriceGroup As String

    Private _PRICMTHD As Short

    Private _PRCHSUOM As String

    Private _SELNGUOM As String

    Private _KTACCTSR As Short

    Private _LASTGENSN As String

    Private _ABCCODE As Short

    Private _Revalue_Inventory As Byte

    Private _Tolerance_Percentage As Integer

    Private _Purchase_Item_Tax_Schedu As String

    Private _Purchase_Tax_Options As Short

    Private _ITMPLNNNGTYP As Short

    Private _STTSTCLVLPRCNTG As Short

    Private _CNTRYORGN As String

    Private _INACTIVE As Byte

    Private _MINSHELF1 As Short

    Private _MINSHELF2 As Short

    Private _INCLUDEINDP As Byte

    Private _LOTEXPWARN As Byte

    Private _LOTEXPWARNDAYS As Short

    Private _LASTGENLOT As String

    Private _Lot_Split_Quantity As Decimal

    Private _DEX_ROW_TS As Date

    Private _DEX_ROW_ID As Integer

    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Public Sub New()
        MyBase.New
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ITEMNMBR", DbType:="Char(31) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true)>  _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NOTEINDX", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property NOTEINDX() As Decimal
        Get
            Return Me._NOTEINDX
        End Get
        Set
            If ((Me._NOTEINDX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._NOTEINDX = value
                Me.SendPropertyChanged("NOTEINDX")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ITMSHNAM", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
    Public Property ITMSHNAM() As String
        Get
            Return Me._ITMSHNAM
        End Get
        Set
            If (String.Equals(Me._ITMSHNAM, value) = false) Then
                Me.SendPropertyChanging
                Me._ITMSHNAM = value
                Me.SendPropertyChanged("ITMSHNAM")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ITEMTYPE", DbType:="SmallInt NOT NULL")>  _
    Public Property ITEMTYPE() As Short
        Get
            Return Me._ITEMTYPE
        End Get
        Set
            If ((Me._ITEMTYPE = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ITEMTYPE = value
                Me.SendPropertyChanged("ITEMTYPE")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ITMGEDSC", DbType:="Char(11) NOT NULL", CanBeNull:=false)>  _
    Public Property ITMGEDSC() As String
        Get
            Return Me._ITMGEDSC
        End Get
        Set
            If (String.Equals(Me._ITMGEDSC, value) = false) Then
                Me.SendPropertyChanging
                Me._ITMGEDSC = value
                Me.SendPropertyChanged("ITMGEDSC")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_STNDCOST", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property STNDCOST() As Decimal
        Get
            Return Me._STNDCOST
        End Get
        Set
            If ((Me._STNDCOST = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._STNDCOST = value
                Me.SendPropertyChanged("STNDCOST")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CURRCOST", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property CURRCOST() As Decimal
        Get
            Return Me._CURRCOST
        End Get
        Set
            If ((Me._CURRCOST = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._CURRCOST = value
                Me.SendPropertyChanged("CURRCOST")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ITEMSHWT", DbType:="Int NOT NULL")>  _
    Public Property ITEMSHWT() As Integer
        Get
            Return Me._ITEMSHWT
        End Get
        Set
            If ((Me._ITEMSHWT = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ITEMSHWT = value
                Me.SendPropertyChanged("ITEMSHWT")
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TAXOPTNS", DbType:="SmallInt NOT NULL")>  _
    Public Property TAXOPTNS() As Short
        Get
            Return Me._TAXOPTNS
        End Get
        Set
            If ((Me._TAXOPTNS = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._TAXOPTNS = value
                Me.SendPropertyChanged("TAXOPTNS")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IVIVINDX", DbType:="Int NOT NULL")>  _
    Public Property IVIVINDX() As Integer
        Get
            Return Me._IVIVINDX
        End Get
        Set
            If ((Me._IVIVINDX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._IVIVINDX = value
                Me.SendPropertyChanged("IVIVINDX")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IVIVOFIX", DbType:="Int NOT NULL")>  _
    Public Property IVIVOFIX() As Integer
        Get
            Return Me._IVIVOFIX
        End Get
        Set
            If ((Me._IVIVOFIX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._IVIVOFIX = value
                Me.SendPropertyChanged("IVIVOFIX")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IVCOGSIX", DbType:="Int NOT NULL")>  _
    Public Property IVCOGSIX() As Integer
        Get
            Return Me._IVCOGSIX
        End Get
        Set
            If ((Me._IVCOGSIX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._IVCOGSIX = value
                Me.SendPropertyChanged("IVCOGSIX")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IVSLSIDX", DbType:="Int NOT NULL")>  _
    Public Property IVSLSIDX() As Integer
        Get
            Return Me._IVSLSIDX
        End Get
        Set
            If ((Me._IVSLSIDX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._IVSLSIDX = value
                Me.SendPropertyChanged("IVSLSIDX")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IVSLDSIX", DbType:="Int NOT NULL")>  _
    Public Property IVSLDSIX() As Integer
        Get
            Return Me._IVSLDSIX
        End Get
        Set
            If ((Me._IVSLDSIX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._IVSLDSIX = value
                Me.SendPropertyChanged("IVSLDSIX")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IVSLRNIX", DbType:="Int NOT NULL")>  _
    Public Property IVSLRNIX() As Integer
        Get
            Return Me._IVSLRNIX
        End Get
        Set
            If ((Me._IVSLRNIX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._IVSLRNIX = value
                Me.SendPropertyChanged("IVSLRNIX")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IVINUSIX", DbType:="Int NOT NULL")>  _
    Public Property IVINUSIX() As Integer
        Get
            Return Me._IVINUSIX
        End Get
        Set
            If ((Me._IVINUSIX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._IVINUSIX = value
                Me.SendPropertyChanged("IVINUSIX")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IVINSVIX", DbType:="Int NOT NULL")>  _
    Public Property IVINSVIX() As Integer
        Get
            Return Me._IVINSVIX
        End Get
        Set
            If ((Me._IVINSVIX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._IVINSVIX = value
                Me.SendPropertyChanged("IVINSVIX")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IVDMGIDX", DbType:="Int NOT NULL")>  _
    Public Property IVDMGIDX() As Integer
        Get
            Return Me._IVDMGIDX
        End Get
        Set
            If ((Me._IVDMGIDX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._IVDMGIDX = value
                Me.SendPropertyChanged("IVDMGIDX")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IVVARIDX", DbType:="Int NOT NULL")>  _
    Public Property IVVARIDX() As Integer
        Get
            Return Me._IVVARIDX
        End Get
        Set
            If ((Me._IVVARIDX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._IVVARIDX = value
                Me.SendPropertyChanged("IVVARIDX")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DPSHPIDX", DbType:="Int NOT NULL")>  _
    Public Property DPSHPIDX() As Integer
        Get
            Return Me._DPSHPIDX
        End Get
        Set
            If ((Me._DPSHPIDX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._DPSHPIDX = value
                Me.SendPropertyChanged("DPSHPIDX")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PURPVIDX", DbType:="Int NOT NULL")>  _
    Public Property PURPVIDX() As Integer
        Get
            Return Me._PURPVIDX
        End Get
        Set
            If ((Me._PURPVIDX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._PURPVIDX = value
                Me.SendPropertyChanged("PURPVIDX")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UPPVIDX", DbType:="Int NOT NULL")>  _
    Public Property UPPVIDX() As Integer
        Get
            Return Me._UPPVIDX
        End Get
        Set
            If ((Me._UPPVIDX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._UPPVIDX = value
                Me.SendPropertyChanged("UPPVIDX")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IVRETIDX", DbType:="Int NOT NULL")>  _
    Public Property IVRETIDX() As Integer
        Get
            Return Me._IVRETIDX
        End Get
        Set
            If ((Me._IVRETIDX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._IVRETIDX = value
                Me.SendPropertyChanged("IVRETIDX")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ASMVRIDX", DbType:="Int NOT NULL")>  _
    Public Property ASMVRIDX() As Integer
        Get
            Return Me._ASMVRIDX
        End Get
        Set
            If ((Me._ASMVRIDX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ASMVRIDX = value
                Me.SendPropertyChanged("ASMVRIDX")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ITMCLSCD", DbType:="Char(11) NOT NULL", CanBeNull:=false)>  _
    Public Property ITMCLSCD() As String
        Get
            Return Me._ITMCLSCD
        End Get
        Set
            If (String.Equals(Me._ITMCLSCD, value) = false) Then
                Me.SendPropertyChanging
                Me._ITMCLSCD = value
                Me.SendPropertyChanged("ITMCLSCD")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ITMTRKOP", DbType:="SmallInt NOT NULL")>  _
    Public Property ITMTRKOP() As Short
        Get
            Return Me._ITMTRKOP
        End Get
        Set
            If ((Me._ITMTRKOP = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ITMTRKOP = value
                Me.SendPropertyChanged("ITMTRKOP")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LOTTYPE", DbType:="Char(11) NOT NULL", CanBeNull:=false)>  _
    Public Property LOTTYPE() As String
        Get
            Return Me._LOTTYPE
        End Get
        Set
            If (String.Equals(Me._LOTTYPE, value) = false) Then
                Me.SendPropertyChanging
                Me._LOTTYPE = value
                Me.SendPropertyChanged("LOTTYPE")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_KPERHIST", DbType:="TinyInt NOT NULL")>  _
    Public Property KPERHIST() As Byte
        Get
            Return Me._KPERHIST
        End Get
        Set
            If ((Me._KPERHIST = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._KPERHIST = value
                Me.SendPropertyChanged("KPERHIST")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_KPTRXHST", DbType:="TinyInt NOT NULL")>  _
    Public Property KPTRXHST() As Byte
        Get
            Return Me._KPTRXHST
        End Get
        Set
            If ((Me._KPTRXHST = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._KPTRXHST = value
                Me.SendPropertyChanged("KPTRXHST")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_KPCALHST", DbType:="TinyInt NOT NULL")>  _
    Public Property KPCALHST() As Byte
        Get
            Return Me._KPCALHST
        End Get
        Set
            If ((Me._KPCALHST = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._KPCALHST = value
                Me.SendPropertyChanged("KPCALHST")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_KPDSTHST", DbType:="TinyInt NOT NULL")>  _
    Public Property KPDSTHST() As Byte
        Get
            Return Me._KPDSTHST
        End Get
        Set
            If ((Me._KPDSTHST = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._KPDSTHST = value
                Me.SendPropertyChanged("KPDSTHST")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ALWBKORD", DbType:="TinyInt NOT NULL")>  _
    Public Property ALWBKORD() As Byte
        Get
            Return Me._ALWBKORD
        End Get
        Set
            If ((Me._ALWBKORD = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ALWBKORD = value
                Me.SendPropertyChanged("ALWBKORD")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_VCTNMTHD", DbType:="SmallInt NOT NULL")>  _
    Public Property VCTNMTHD() As Short
        Get
            Return Me._VCTNMTHD
        End Get
        Set
            If ((Me._VCTNMTHD = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._VCTNMTHD = value
                Me.SendPropertyChanged("VCTNMTHD")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UOMSCHDL", DbType:="Char(11) NOT NULL", CanBeNull:=false)>  _
    Public Property UOMSCHDL() As String
        Get
            Return Me._UOMSCHDL
        End Get
        Set
            If (String.Equals(Me._UOMSCHDL, value) = false) Then
                Me.SendPropertyChanging
                Me._UOMSCHDL = value
                Me.SendPropertyChanged("UOMSCHDL")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ALTITEM1", DbType:="Char(31) NOT NULL", CanBeNull:=false)>  _
    Public Property ALTITEM1() As String
        Get
            Return Me._ALTITEM1
        End Get
        Set
            If (String.Equals(Me._ALTITEM1, value) = false) Then
                Me.SendPropertyChanging
                Me._ALTITEM1 = value
                Me.SendPropertyChanged("ALTITEM1")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ALTITEM2", DbType:="Char(31) NOT NULL", CanBeNull:=false)>  _
    Public Property ALTITEM2() As String
        Get
            Return Me._ALTITEM2
        End Get
        Set
            If (String.Equals(Me._ALTITEM2, value) = false) Then
                Me.SendPropertyChanging
                Me._ALTITEM2 = value
                Me.SendPropertyChanged("ALTITEM2")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_USCATVLS_1", DbType:="Char(11) NOT NULL", CanBeNull:=false)>  _
    Public Property USCATVLS_1() As String
        Get
            Return Me._USCATVLS_1
        End Get
        Set
            If (String.Equals(Me._USCATVLS_1, value) = false) Then
                Me.SendPropertyChanging
                Me._USCATVLS_1 = value
                Me.SendPropertyChanged("USCATVLS_1")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_USCATVLS_2", DbType:="Char(11) NOT NULL", CanBeNull:=false)>  _
    Public Property USCATVLS_2() As String
        Get
            Return Me._USCATVLS_2
        End Get
        Set
            If (String.Equals(Me._USCATVLS_2, value) = false) Then
                Me.SendPropertyChanging
                Me._USCATVLS_2 = value
                Me.SendPropertyChanged("USCATVLS_2")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_USCATVLS_3", DbType:="Char(11) NOT NULL", CanBeNull:=false)>  _
    Public Property USCATVLS_3() As String
        Get
            Return Me._USCATVLS_3
        End Get
        Set
            If (String.Equals(Me._USCATVLS_3, value) = false) Then
                Me.SendPropertyChanging
                Me._USCATVLS_3 = value
                Me.SendPropertyChanged("USCATVLS_3")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_USCATVLS_4", DbType:="Char(11) NOT NULL", CanBeNull:=false)>  _
    Public Property USCATVLS_4() As String
        Get
            Return Me._USCATVLS_4
        End Get
        Set
            If (String.Equals(Me._USCATVLS_4, value) = false) Then
                Me.SendPropertyChanging
                Me._USCATVLS_4 = value
                Me.SendPropertyChanged("USCATVLS_4")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_USCATVLS_5", DbType:="Char(11) NOT NULL", CanBeNull:=false)>  _
    Public Property USCATVLS_5() As String
        Get
            Return Me._USCATVLS_5
        End Get
        Set
            If (String.Equals(Me._USCATVLS_5, value) = false) Then
                Me.SendPropertyChanging
                Me._USCATVLS_5 = value
                Me.SendPropertyChanged("USCATVLS_5")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_USCATVLS_6", DbType:="Char(11) NOT NULL", CanBeNull:=false)>  _
    Public Property USCATVLS_6() As String
        Get
            Return Me._USCATVLS_6
        End Get
        Set
            If (String.Equals(Me._USCATVLS_6, value) = false) Then
                Me.SendPropertyChanging
                Me._USCATVLS_6 = value
                Me.SendPropertyChanged("USCATVLS_6")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MSTRCDTY", DbType:="SmallInt NOT NULL")>  _
    Public Property MSTRCDTY() As Short
        Get
            Return Me._MSTRCDTY
        End Get
        Set
            If ((Me._MSTRCDTY = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._MSTRCDTY = value
                Me.SendPropertyChanged("MSTRCDTY")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MODIFDT", DbType:="DateTime NOT NULL")>  _
    Public Property MODIFDT() As Date
        Get
            Return Me._MODIFDT
        End Get
        Set
            If ((Me._MODIFDT = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._MODIFDT = value
                Me.SendPropertyChanged("MODIFDT")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CREATDDT", DbType:="DateTime NOT NULL")>  _
    Public Property CREATDDT() As Date
        Get
            Return Me._CREATDDT
        End Get
        Set
            If ((Me._CREATDDT = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._CREATDDT = value
                Me.SendPropertyChanged("CREATDDT")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_WRNTYDYS", DbType:="SmallInt NOT NULL")>  _
    Public Property WRNTYDYS() As Short
        Get
            Return Me._WRNTYDYS
        End Get
        Set
            If ((Me._WRNTYDYS = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._WRNTYDYS = value
                Me.SendPropertyChanged("WRNTYDYS")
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PINFLIDX", DbType:="Int NOT NULL")>  _
    Public Property PINFLIDX() As Integer
        Get
            Return Me._PINFLIDX
        End Get
        Set
            If ((Me._PINFLIDX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._PINFLIDX = value
                Me.SendPropertyChanged("PINFLIDX")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PURMCIDX", DbType:="Int NOT NULL")>  _
    Public Property PURMCIDX() As Integer
        Get
            Return Me._PURMCIDX
        End Get
        Set
            If ((Me._PURMCIDX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._PURMCIDX = value
                Me.SendPropertyChanged("PURMCIDX")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_IVINFIDX", DbType:="Int NOT NULL")>  _
    Public Property IVINFIDX() As Integer
        Get
            Return Me._IVINFIDX
        End Get
        Set
            If ((Me._IVINFIDX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._IVINFIDX = value
                Me.SendPropertyChanged("IVINFIDX")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_INVMCIDX", DbType:="Int NOT NULL")>  _
    Public Property INVMCIDX() As Integer
        Get
            Return Me._INVMCIDX
        End Get
        Set
            If ((Me._INVMCIDX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._INVMCIDX = value
                Me.SendPropertyChanged("INVMCIDX")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CGSINFLX", DbType:="Int NOT NULL")>  _
    Public Property CGSINFLX() As Integer
        Get
            Return Me._CGSINFLX
        End Get
        Set
            If ((Me._CGSINFLX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._CGSINFLX = value
                Me.SendPropertyChanged("CGSINFLX")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CGSMCIDX", DbType:="Int NOT NULL")>  _
    Public Property CGSMCIDX() As Integer
        Get
            Return Me._CGSMCIDX
        End Get
        Set
            If ((Me._CGSMCIDX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._CGSMCIDX = value
                Me.SendPropertyChanged("CGSMCIDX")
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TCC", DbType:="Char(31) NOT NULL", CanBeNull:=false)>  _
    Public Property TCC() As String
        Get
            Return Me._TCC
        End Get
        Set
            If (String.Equals(Me._TCC, value) = false) Then
                Me.SendPropertyChanging
                Me._TCC = value
                Me.SendPropertyChanged("TCC")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PriceGroup", DbType:="Char(11) NOT NULL", CanBeNull:=false)>  _
    Public Property PriceGroup() As String
        Get
            Return Me._PriceGroup
        End Get
        Set
            If (String.Equals(Me._PriceGroup, value) = false) Then
                Me.SendPropertyChanging
                Me._PriceGroup = value
                Me.SendPropertyChanged("PriceGroup")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PRICMTHD", DbType:="SmallInt NOT NULL")>  _
    Public Property PRICMTHD() As Short
        Get
            Return Me._PRICMTHD
        End Get
        Set
            If ((Me._PRICMTHD = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._PRICMTHD = value
                Me.SendPropertyChanged("PRICMTHD")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PRCHSUOM", DbType:="Char(9) NOT NULL", CanBeNull:=false)>  _
    Public Property PRCHSUOM() As String
        Get
            Return Me._PRCHSUOM
        End Get
        Set
            If (String.Equals(Me._PRCHSUOM, value) = false) Then
                Me.SendPropertyChanging
                Me._PRCHSUOM = value
                Me.SendPropertyChanged("PRCHSUOM")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SELNGUOM", DbType:="Char(9) NOT NULL", CanBeNull:=false)>  _
    Public Property SELNGUOM() As String
        Get
            Return Me._SELNGUOM
        End Get
        Set
            If (String.Equals(Me._SELNGUOM, value) = false) Then
                Me.SendPropertyChanging
                Me._SELNGUOM = value
                Me.SendPropertyChanged("SELNGUOM")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_KTACCTSR", DbType:="SmallInt NOT NULL")>  _
    Public Property KTACCTSR() As Short
        Get
            Return Me._KTACCTSR
        End Get
        Set
            If ((Me._KTACCTSR = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._KTACCTSR = value
                Me.SendPropertyChanged("KTACCTSR")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LASTGENSN", DbType:="Char(21) NOT NULL", CanBeNull:=false)>  _
    Public Property LASTGENSN() As String
        Get
            Return Me._LASTGENSN
        End Get
        Set
            If (String.Equals(Me._LASTGENSN, value) = false) Then
                Me.SendPropertyChanging
                Me._LASTGENSN = value
                Me.SendPropertyChanged("LASTGENSN")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ABCCODE", DbType:="SmallInt NOT NULL")>  _
    Public Property ABCCODE() As Short
        Get
            Return Me._ABCCODE
        End Get
        Set
            If ((Me._ABCCODE = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ABCCODE = value
                Me.SendPropertyChanged("ABCCODE")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Revalue_Inventory", DbType:="TinyInt NOT NULL")>  _
    Public Property Revalue_Inventory() As Byte
        Get
            Return Me._Revalue_Inventory
        End Get
        Set
            If ((Me._Revalue_Inventory = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Revalue_Inventory = value
                Me.SendPropertyChanged("Revalue_Inventory")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Tolerance_Percentage", DbType:="Int NOT NULL")>  _
    Public Property Tolerance_Percentage() As Integer
        Get
            Return Me._Tolerance_Percentage
        End Get
        Set
            If ((Me._Tolerance_Percentage = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Tolerance_Percentage = value
                Me.SendPropertyChanged("Tolerance_Percentage")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Purchase_Item_Tax_Schedu", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
    Public Property Purchase_Item_Tax_Schedu() As String
        Get
            Return Me._Purchase_Item_Tax_Schedu
        End Get
        Set
            If (String.Equals(Me._Purchase_Item_Tax_Schedu, value) = false) Then
                Me.SendPropertyChanging
                Me._Purchase_Item_Tax_Schedu = value
                Me.SendPropertyChanged("Purchase_Item_Tax_Schedu")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Purchase_Tax_Options", DbType:="SmallInt NOT NULL")>  _
    Public Property Purchase_Tax_Options() As Short
        Get
            Return Me._Purchase_Tax_Options
        End Get
        Set
            If ((Me._Purchase_Tax_Options = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Purchase_Tax_Options = value
                Me.SendPropertyChanged("Purchase_Tax_Options")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ITMPLNNNGTYP", DbType:="SmallInt NOT NULL")>  _
    Public Property ITMPLNNNGTYP() As Short
        Get
            Return Me._ITMPLNNNGTYP
        End Get
        Set
            If ((Me._ITMPLNNNGTYP = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ITMPLNNNGTYP = value
                Me.SendPropertyChanged("ITMPLNNNGTYP")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_STTSTCLVLPRCNTG", DbType:="SmallInt NOT NULL")>  _
    Public Property STTSTCLVLPRCNTG() As Short
        Get
            Return Me._STTSTCLVLPRCNTG
        End Get
        Set
            If ((Me._STTSTCLVLPRCNTG = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._STTSTCLVLPRCNTG = value
                Me.SendPropertyChanged("STTSTCLVLPRCNTG")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CNTRYORGN", DbType:="Char(7) NOT NULL", CanBeNull:=false)>  _
    Public Property CNTRYORGN() As String
        Get
            Return Me._CNTRYORGN
        End Get
        Set
            If (String.Equals(Me._CNTRYORGN, value) = false) Then
                Me.SendPropertyChanging
                Me._CNTRYORGN = value
                Me.SendPropertyChanged("CNTRYORGN")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_INACTIVE", DbType:="TinyInt NOT NULL")>  _
    Public Property INACTIVE() As Byte
        Get
            Return Me._INACTIVE
        End Get
        Set
            If ((Me._INACTIVE = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._INACTIVE = value
                Me.SendPropertyChanged("INACTIVE")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MINSHELF1", DbType:="SmallInt NOT NULL")>  _
    Public Property MINSHELF1() As Short
        Get
            Return Me._MINSHELF1
        End Get
        Set
            If ((Me._MINSHELF1 = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._MINSHELF1 = value
                Me.SendPropertyChanged("MINSHELF1")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MINSHELF2", DbType:="SmallInt NOT NULL")>  _
    Public Property MINSHELF2() As Short
        Get
            Return Me._MINSHELF2
        End Get
        Set
            If ((Me._MINSHELF2 = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._MINSHELF2 = value
                Me.SendPropertyChanged("MINSHELF2")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_INCLUDEINDP", DbType:="TinyInt NOT NULL")>  _
    Public Property INCLUDEINDP() As Byte
        Get
            Return Me._INCLUDEINDP
        End Get
        Set
            If ((Me._INCLUDEINDP = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._INCLUDEINDP = value
                Me.SendPropertyChanged("INCLUDEINDP")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LOTEXPWARN", DbType:="TinyInt NOT NULL")>  _
    Public Property LOTEXPWARN() As Byte
        Get
            Return Me._LOTEXPWARN
        End Get
        Set
            If ((Me._LOTEXPWARN = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._LOTEXPWARN = value
                Me.SendPropertyChanged("LOTEXPWARN")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LOTEXPWARNDAYS", DbType:="SmallInt NOT NULL")>  _
    Public Property LOTEXPWARNDAYS() As Short
        Get
            Return Me._LOTEXPWARNDAYS
        End Get
        Set
            If ((Me._LOTEXPWARNDAYS = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._LOTEXPWARNDAYS = value
                Me.SendPropertyChanged("LOTEXPWARNDAYS")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LASTGENLOT", DbType:="Char(21) NOT NULL", CanBeNull:=false)>  _
    Public Property LASTGENLOT() As String
        Get
            Return Me._LASTGENLOT
        End Get
        Set
            If (String.Equals(Me._LASTGENLOT, value) = false) Then
                Me.SendPropertyChanging
                Me._LASTGENLOT = value
                Me.SendPropertyChanged("LASTGENLOT")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Lot_Split_Quantity", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property Lot_Split_Quantity() As Decimal
        Get
            Return Me._Lot_Split_Quantity
        End Get
        Set
            If ((Me._Lot_Split_Quantity = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Lot_Split_Quantity = value
                Me.SendPropertyChanged("Lot_Split_Quantity")
            End If
        End Set
    End Property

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

    Protected Overloads Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overloads Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
