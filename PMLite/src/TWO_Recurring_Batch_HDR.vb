''' <summary>
''' Maps each row of dbo.TWO_Recurring_Batch_HDR to one object for LINQ to SQL, with a private field
''' per column and a public property mapped to it through ColumnAttribute. BCHSOURC and BACHNUMB
''' together form the primary key. Because each ColumnAttribute names its Storage field, LINQ to SQL
''' fills the fields directly when it loads a row, so loading raises no events. After loading, every
''' setter follows one order: compare the new value with the field, and only if it differs raise
''' PropertyChanging, assign, then raise PropertyChanged with the property's name. A DataContext
''' listening to PropertyChanging copies the original values before the first change, which is how
''' it later works out what to UPDATE.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.TWO_Recurring_Batch_HDR")>  _
Friend Class TWO_Recurring_Batch_HDR
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' A single shared instance is passed to every PropertyChanging raise, so notifications
    ''' allocate nothing. It carries an empty property name, so listeners learn only that this
    ''' object is about to change, not which member.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    ''' <summary>
    ''' Date is a value type, so on a new instance this and every other Date field start at
    ''' Date.MinValue. That is outside the range of a SQL DateTime column, which starts in 1753, so
    ''' each Date property must be assigned before the row is inserted.
    ''' </summary>
    Private _GLPOSTDT As Date
    
    ''' <summary>
    ''' String fields start as Nothing on a new instance, while their columns are NOT NULL with
    ''' CanBeNull:=false, so each must be given a value before insert.
    ''' </summary>
    Private _BCHSOURC As String
    
    Private _BACHNUMB As String
    
    Private _SERIES As Short
    
    Private _MKDTOPST As Byte
    
    Private _NUMOFTRX As Integer
    
    Private _RECPSTGS As Short
    
    Private _DELBACH As Byte
    
    Private _MSCBDINC As Short
    
    Private _BACHFREQ As Short
    
    Private _RCLPSTDT As Date
    
    Private _NOFPSTGS As Short
    
    Private _BCHCOMNT As String
    
    Private _BRKDNALL As Byte
    
    Private _CHKSPRTD As Byte
    
    Private _RVRSBACH As Byte
    
    Private _USERID As String
    
    Private _CHEKBKID As String
    
    Private _BCHTOTAL As Decimal
    
    ''' <summary>
    ''' Holds a Binary(4) column value; it starts as Nothing and, like the other Binary fields, must
    ''' be set before insert because the column is NOT NULL.
    ''' </summary>
    Private _BCHEMSG1 As System.Data.Linq.Binary
    
    Private _BCHEMSG2 As System.Data.Linq.Binary
    
    Private _BACHDATE As Date
    
    Private _BCHSTRG1 As String
    
    Private _BCHSTRG2 As String
    
    Private _POSTTOGL As Byte
    
    Private _MODIFDT As Date
    
    Private _CREATDDT As Date
    
    Private _NOTEINDX As Decimal
    
    Private _CURNCYID As String
    
    Private _BCHSTTUS As Short
    
    Private _CNTRLTRX As Integer
    
    Private _CNTRLTOT As Decimal
    
    Private _PETRXCNT As Short
    
    Private _APPROVL As Byte
    
    Private _APPRVLDT As Date
    
    Private _APRVLUSERID As String
    
    Private _ORIGIN As Short
    
    Private _ERRSTATE As Integer
    
    Private _GLBCHVAL As System.Data.Linq.Binary
    
    Private _Computer_Check_Doc_Date As Date
    
    Private _Sort_Checks_By As Short
    
    Private _SEPRMTNC As Byte
    
    Private _REPRNTED As Short
    
    Private _CHKFRMTS As Short
    
    Private _TRXSORCE As String
    
    Private _PmtMethod As Short
    
    Private _EFTFileFormat As Short
    
    ''' <summary>
    ''' Filled by SQL Server as an IDENTITY value rather than by callers; see the DEX_ROW_ID
    ''' property.
    ''' </summary>
    Private _DEX_ROW_ID As Integer
    
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' GLPOSTDT shows the setter pattern that every property in this class repeats; only the column
    ''' type, the equality test and the name passed to SendPropertyChanged vary.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GLPOSTDT", DbType:="DateTime NOT NULL")>  _
    Public Property GLPOSTDT() As Date
        Get
            Return Me._GLPOSTDT
        End Get
        Set
            ' Date equality compares ticks only, so assigning the same instant with a different
            ' DateTimeKind counts as no change and raises no events.
            If ((Me._GLPOSTDT = value)  _
                        = false) Then
                ' Must come before the assignment: a DataContext tracking this object uses this
                ' event to snapshot the still-unchanged values, and raising it afterwards would
                ' make it record the new value as the original.
                Me.SendPropertyChanging
                Me._GLPOSTDT = value
                ' Raised only after the field holds the new value, so a handler that reads the
                ' property back sees the update.
                Me.SendPropertyChanged("GLPOSTDT")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' First half of the composite primary key with BACHNUMB; LINQ to SQL uses both values to tell
    ''' tracked objects apart and to locate the row in UPDATE and DELETE statements.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BCHSOURC", DbType:="Char(15) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true)>  _
    Public Property BCHSOURC() As String
        Get
            Return Me._BCHSOURC
        End Get
        Set
            ' String.Equals compares ordinally and case-sensitively and treats two Nothing values
            ' as equal. Char(15) is fixed-width, so a value read back can carry trailing spaces:
            ' if the field holds "ABC" followed by 12 spaces, assigning "ABC" counts as a change
            ' and raises both events.
            If (String.Equals(Me._BCHSOURC, value) = false) Then
                Me.SendPropertyChanging
                Me._BCHSOURC = value
                Me.SendPropertyChanged("BCHSOURC")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Second half of the composite primary key; together with BCHSOURC it must be unique per row.
    ''' </summary>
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SERIES", DbType:="SmallInt NOT NULL")>  _
    Public Property SERIES() As Short
        Get
            Return Me._SERIES
        End Get
        Set
            If ((Me._SERIES = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._SERIES = value
                Me.SendPropertyChanged("SERIES")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MKDTOPST", DbType:="TinyInt NOT NULL")>  _
    Public Property MKDTOPST() As Byte
        Get
            Return Me._MKDTOPST
        End Get
        Set
            If ((Me._MKDTOPST = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._MKDTOPST = value
                Me.SendPropertyChanged("MKDTOPST")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NUMOFTRX", DbType:="Int NOT NULL")>  _
    Public Property NUMOFTRX() As Integer
        Get
            Return Me._NUMOFTRX
        End Get
        Set
            If ((Me._NUMOFTRX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._NUMOFTRX = value
                Me.SendPropertyChanged("NUMOFTRX")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RECPSTGS", DbType:="SmallInt NOT NULL")>  _
    Public Property RECPSTGS() As Short
        Get
            Return Me._RECPSTGS
        End Get
        Set
            If ((Me._RECPSTGS = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._RECPSTGS = value
                Me.SendPropertyChanged("RECPSTGS")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DELBACH", DbType:="TinyInt NOT NULL")>  _
    Public Property DELBACH() As Byte
        Get
            Return Me._DELBACH
        End Get
        Set
            If ((Me._DELBACH = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._DELBACH = value
                Me.SendPropertyChanged("DELBACH")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MSCBDINC", DbType:="SmallInt NOT NULL")>  _
    Public Property MSCBDINC() As Short
        Get
            Return Me._MSCBDINC
        End Get
        Set
            If ((Me._MSCBDINC = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._MSCBDINC = value
                Me.SendPropertyChanged("MSCBDINC")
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RCLPSTDT", DbType:="DateTime NOT NULL")>  _
    Public Property RCLPSTDT() As Date
        Get
            Return Me._RCLPSTDT
        End Get
        Set
            If ((Me._RCLPSTDT = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._RCLPSTDT = value
                Me.SendPropertyChanged("RCLPSTDT")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NOFPSTGS", DbType:="SmallInt NOT NULL")>  _
    Public Property NOFPSTGS() As Short
        Get
            Return Me._NOFPSTGS
        End Get
        Set
            If ((Me._NOFPSTGS = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._NOFPSTGS = value
                Me.SendPropertyChanged("NOFPSTGS")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Char(61) is the widest text column in this class; the other text columns are Char(13),
    ''' Char(15) or Char(21).
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BCHCOMNT", DbType:="Char(61) NOT NULL", CanBeNull:=false)>  _
    Public Property BCHCOMNT() As String
        Get
            Return Me._BCHCOMNT
        End Get
        Set
            If (String.Equals(Me._BCHCOMNT, value) = false) Then
                Me.SendPropertyChanging
                Me._BCHCOMNT = value
                Me.SendPropertyChanged("BCHCOMNT")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BRKDNALL", DbType:="TinyInt NOT NULL")>  _
    Public Property BRKDNALL() As Byte
        Get
            Return Me._BRKDNALL
        End Get
        Set
            If ((Me._BRKDNALL = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._BRKDNALL = value
                Me.SendPropertyChanged("BRKDNALL")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CHKSPRTD", DbType:="TinyInt NOT NULL")>  _
    Public Property CHKSPRTD() As Byte
        Get
            Return Me._CHKSPRTD
        End Get
        Set
            If ((Me._CHKSPRTD = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._CHKSPRTD = value
                Me.SendPropertyChanged("CHKSPRTD")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RVRSBACH", DbType:="TinyInt NOT NULL")>  _
    Public Property RVRSBACH() As Byte
        Get
            Return Me._RVRSBACH
        End Get
        Set
            If ((Me._RVRSBACH = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._RVRSBACH = value
                Me.SendPropertyChanged("RVRSBACH")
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CHEKBKID", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
    Public Property CHEKBKID() As String
        Get
            Return Me._CHEKBKID
        End Get
        Set
            If (String.Equals(Me._CHEKBKID, value) = false) Then
                Me.SendPropertyChanging
                Me._CHEKBKID = value
                Me.SendPropertyChanged("CHEKBKID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Decimal(19,5) keeps five digits after the point and 14 before it, so .NET values with more
    ''' fractional digits cannot be stored exactly as given.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BCHTOTAL", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property BCHTOTAL() As Decimal
        Get
            Return Me._BCHTOTAL
        End Get
        Set
            ' Decimal equality ignores scale: if the field holds 10.5D and 10.50D is assigned, the
            ' two compare equal, no events fire and the field keeps its original scale.
            If ((Me._BCHTOTAL = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._BCHTOTAL = value
                Me.SendPropertyChanged("BCHTOTAL")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' UpdateCheck.Never leaves this column out of the optimistic-concurrency WHERE clause, so a
    ''' concurrent change to it in the database does not cause a conflict when this object is saved.
    ''' The other Binary columns, BCHEMSG2 and GLBCHVAL, are mapped the same way.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BCHEMSG1", DbType:="Binary(4) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property BCHEMSG1() As System.Data.Linq.Binary
        Get
            Return Me._BCHEMSG1
        End Get
        Set
            ' Object.Equals accepts Nothing on either side and otherwise defers to Binary's own
            ' Equals, which compares contents, so assigning a new Binary holding the same four
            ' bytes raises no events.
            If (Object.Equals(Me._BCHEMSG1, value) = false) Then
                Me.SendPropertyChanging
                Me._BCHEMSG1 = value
                Me.SendPropertyChanged("BCHEMSG1")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BCHEMSG2", DbType:="Binary(4) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property BCHEMSG2() As System.Data.Linq.Binary
        Get
            Return Me._BCHEMSG2
        End Get
        Set
            If (Object.Equals(Me._BCHEMSG2, value) = false) Then
                Me.SendPropertyChanging
                Me._BCHEMSG2 = value
                Me.SendPropertyChanged("BCHEMSG2")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BACHDATE", DbType:="DateTime NOT NULL")>  _
    Public Property BACHDATE() As Date
        Get
            Return Me._BACHDATE
        End Get
        Set
            If ((Me._BACHDATE = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._BACHDATE = value
                Me.SendPropertyChanged("BACHDATE")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BCHSTRG1", DbType:="Char(21) NOT NULL", CanBeNull:=false)>  _
    Public Property BCHSTRG1() As String
        Get
            Return Me._BCHSTRG1
        End Get
        Set
            If (String.Equals(Me._BCHSTRG1, value) = false) Then
                Me.SendPropertyChanging
                Me._BCHSTRG1 = value
                Me.SendPropertyChanged("BCHSTRG1")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BCHSTRG2", DbType:="Char(21) NOT NULL", CanBeNull:=false)>  _
    Public Property BCHSTRG2() As String
        Get
            Return Me._BCHSTRG2
        End Get
        Set
            If (String.Equals(Me._BCHSTRG2, value) = false) Then
                Me.SendPropertyChanging
                Me._BCHSTRG2 = value
                Me.SendPropertyChanged("BCHSTRG2")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_POSTTOGL", DbType:="TinyInt NOT NULL")>  _
    Public Property POSTTOGL() As Byte
        Get
            Return Me._POSTTOGL
        End Get
        Set
            If ((Me._POSTTOGL = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._POSTTOGL = value
                Me.SendPropertyChanged("POSTTOGL")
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
    
    ''' <summary>
    ''' Stored as Decimal(19,5) like the money columns, so the Decimal equality rule above applies
    ''' here too: 3D and 3.00000D are the same value and assigning one over the other is not a
    ''' change.
    ''' </summary>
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BCHSTTUS", DbType:="SmallInt NOT NULL")>  _
    Public Property BCHSTTUS() As Short
        Get
            Return Me._BCHSTTUS
        End Get
        Set
            If ((Me._BCHSTTUS = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._BCHSTTUS = value
                Me.SendPropertyChanged("BCHSTTUS")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' CNTRLTRX and CNTRLTOT are plain columns; this class does not compare them with NUMOFTRX or
    ''' BCHTOTAL or keep them consistent in any way.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CNTRLTRX", DbType:="Int NOT NULL")>  _
    Public Property CNTRLTRX() As Integer
        Get
            Return Me._CNTRLTRX
        End Get
        Set
            If ((Me._CNTRLTRX = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._CNTRLTRX = value
                Me.SendPropertyChanged("CNTRLTRX")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CNTRLTOT", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property CNTRLTOT() As Decimal
        Get
            Return Me._CNTRLTOT
        End Get
        Set
            If ((Me._CNTRLTOT = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._CNTRLTOT = value
                Me.SendPropertyChanged("CNTRLTOT")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PETRXCNT", DbType:="SmallInt NOT NULL")>  _
    Public Property PETRXCNT() As Short
        Get
            Return Me._PETRXCNT
        End Get
        Set
            If ((Me._PETRXCNT = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._PETRXCNT = value
                Me.SendPropertyChanged("PETRXCNT")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_APPROVL", DbType:="TinyInt NOT NULL")>  _
    Public Property APPROVL() As Byte
        Get
            Return Me._APPROVL
        End Get
        Set
            If ((Me._APPROVL = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._APPROVL = value
                Me.SendPropertyChanged("APPROVL")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_APPRVLDT", DbType:="DateTime NOT NULL")>  _
    Public Property APPRVLDT() As Date
        Get
            Return Me._APPRVLDT
        End Get
        Set
            If ((Me._APPRVLDT = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._APPRVLDT = value
                Me.SendPropertyChanged("APPRVLDT")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_APRVLUSERID", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
    Public Property APRVLUSERID() As String
        Get
            Return Me._APRVLUSERID
        End Get
        Set
            If (String.Equals(Me._APRVLUSERID, value) = false) Then
                Me.SendPropertyChanging
                Me._APRVLUSERID = value
                Me.SendPropertyChanged("APRVLUSERID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ORIGIN", DbType:="SmallInt NOT NULL")>  _
    Public Property ORIGIN() As Short
        Get
            Return Me._ORIGIN
        End Get
        Set
            If ((Me._ORIGIN = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ORIGIN = value
                Me.SendPropertyChanged("ORIGIN")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ERRSTATE", DbType:="Int NOT NULL")>  _
    Public Property ERRSTATE() As Integer
        Get
            Return Me._ERRSTATE
        End Get
        Set
            If ((Me._ERRSTATE = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ERRSTATE = value
                Me.SendPropertyChanged("ERRSTATE")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Mapped like BCHEMSG1: Binary(4), NOT NULL, and excluded from concurrency checks.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GLBCHVAL", DbType:="Binary(4) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property GLBCHVAL() As System.Data.Linq.Binary
        Get
            Return Me._GLBCHVAL
        End Get
        Set
            If (Object.Equals(Me._GLBCHVAL, value) = false) Then
                Me.SendPropertyChanging
                Me._GLBCHVAL = value
                Me.SendPropertyChanged("GLBCHVAL")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Treated like the other Date columns: it starts at Date.MinValue on a new instance and must
    ''' be set before insert.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Computer_Check_Doc_Date", DbType:="DateTime NOT NULL")>  _
    Public Property Computer_Check_Doc_Date() As Date
        Get
            Return Me._Computer_Check_Doc_Date
        End Get
        Set
            If ((Me._Computer_Check_Doc_Date = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Computer_Check_Doc_Date = value
                Me.SendPropertyChanged("Computer_Check_Doc_Date")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Sort_Checks_By", DbType:="SmallInt NOT NULL")>  _
    Public Property Sort_Checks_By() As Short
        Get
            Return Me._Sort_Checks_By
        End Get
        Set
            If ((Me._Sort_Checks_By = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Sort_Checks_By = value
                Me.SendPropertyChanged("Sort_Checks_By")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SEPRMTNC", DbType:="TinyInt NOT NULL")>  _
    Public Property SEPRMTNC() As Byte
        Get
            Return Me._SEPRMTNC
        End Get
        Set
            If ((Me._SEPRMTNC = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._SEPRMTNC = value
                Me.SendPropertyChanged("SEPRMTNC")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_REPRNTED", DbType:="SmallInt NOT NULL")>  _
    Public Property REPRNTED() As Short
        Get
            Return Me._REPRNTED
        End Get
        Set
            If ((Me._REPRNTED = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._REPRNTED = value
                Me.SendPropertyChanged("REPRNTED")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CHKFRMTS", DbType:="SmallInt NOT NULL")>  _
    Public Property CHKFRMTS() As Short
        Get
            Return Me._CHKFRMTS
        End Get
        Set
            If ((Me._CHKFRMTS = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._CHKFRMTS = value
                Me.SendPropertyChanged("CHKFRMTS")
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PmtMethod", DbType:="SmallInt NOT NULL")>  _
    Public Property PmtMethod() As Short
        Get
            Return Me._PmtMethod
        End Get
        Set
            If ((Me._PmtMethod = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._PmtMethod = value
                Me.SendPropertyChanged("PmtMethod")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EFTFileFormat", DbType:="SmallInt NOT NULL")>  _
    Public Property EFTFileFormat() As Short
        Get
            Return Me._EFTFileFormat
        End Get
        Set
            If ((Me._EFTFileFormat = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._EFTFileFormat = value
                Me.SendPropertyChanged("EFTFileFormat")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' IsDbGenerated means LINQ to SQL leaves this column out of INSERT statements and lets SQL
    ''' Server assign the IDENTITY value. AutoSync.Always makes it read the value back into
    ''' _DEX_ROW_ID after every insert and update, so it is only meaningful once the row has been
    ''' saved.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DEX_ROW_ID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=true)>  _
    Public Property DEX_ROW_ID() As Integer
        Get
            Return Me._DEX_ROW_ID
        End Get
        Set
            ' The setter still raises both events, but a value assigned here is not sent on insert
            ' because the column is database-generated.
            If ((Me._DEX_ROW_ID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._DEX_ROW_ID = value
                Me.SendPropertyChanged("DEX_ROW_ID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Subscribed to by a DataContext for change tracking; it fires once per real change, before
    ''' the field is written.
    ''' </summary>
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    ''' <summary>
    ''' Carries the name of the property that changed, which matches the property name exactly, so
    ''' data-binding listeners can refresh just that member.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Overridable so a derived class can add work around each change; every setter calls it before
    ''' writing its field.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        ' PropertyChangingEvent is the backing delegate VB creates for the PropertyChanging event;
        ' when it is Nothing, no one is listening and nothing is raised.
        If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                    = true) Then
            ' Passes the shared args with an empty name, so a listener needing the property's name
            ' must wait for PropertyChanged.
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    ''' <summary>
    ''' propertyName is the literal string passed by each setter, so renaming a property also
    ''' requires updating its string, or listeners get a name that no longer matches.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
                    = true) Then
            ' A fresh PropertyChangedEventArgs is allocated for each raise, unlike the shared
            ' changing args, because it carries the property's name.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
