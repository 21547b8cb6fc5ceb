' Represents one row of dbo.SOLRONOR30101 as a LINQ to SQL entity. Each property is tied by its
' ColumnAttribute to a column and to the private field named in Storage, which LINQ to SQL fills
' directly when it reads rows. Every setter follows one sequence: compare the new value with the
' field, and only if they differ raise PropertyChanging, assign, then raise PropertyChanged with
' the property's name. A DataContext that tracks the object listens to PropertyChanging to copy
' the original values before the first change, and SubmitChanges later compares them with the
' current fields to build the UPDATE. Rows are identified by the three key columns BACHNUMB,
' RCRDTYPE and LNITMSEQ, while DEX_ROW_ID is filled by the database and read back after each
' insert or update.
Option Strict On
Option Explicit On


''' <summary>
''' Maps the class to the dbo.SOLRONOR30101 table. No member sets UpdateCheck, so LINQ to SQL's default
''' applies and the original value of every column goes into the WHERE clause of an UPDATE or
''' DELETE. If the row changed in the database after it was read, SubmitChanges reports a change
''' conflict instead of overwriting it.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.SOLRONOR30101")>  _
Friend Class SOLRONOR_BillingHist
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' One shared PropertyChangingEventArgs with an empty name serves every setter, so raising
    ''' PropertyChanging allocates nothing. Listeners cannot learn from it which property is about
    ''' to change. The LINQ to SQL change tracker does not need that, because it copies the whole
    ''' object on the first notification.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    ''' <summary>
    ''' First of the three primary-key fields, together with _RCRDTYPE and _LNITMSEQ. String fields
    ''' start as Nothing on a new object. Every mapped column is NOT NULL, so each string has to be
    ''' given a value before the row is inserted, or the insert fails.
    ''' </summary>
    Private _BACHNUMB As String
    
    Private _BCHSOURC As String
    
    Private _RCRDTYPE As Short
    
    Private _LNITMSEQ As Integer
    
    Private _AUCTRLCD As String
    
    ''' <summary>
    ''' Date fields start at Date.MinValue, the year 1, which lies below the lowest value SQL
    ''' Server's DateTime type can hold (the year 1753). A new row whose date properties are left
    ''' unset therefore cannot be inserted.
    ''' </summary>
    Private _Transaction_Date As Date
    
    Private _GLPOSTDT As Date
    
    Private _TRXSORCE As String
    
    Private _DSCRIPTN As String
    
    Private _EMPLOYID As String
    
    Private _CUSTNMBR As String
    
    Private _WIP_Status As Short
    
    Private _VENDORID As String
    
    Private _NONINVEN As Short
    
    Private _Billing_Code As String
    
    Private _DECPLCUR As Short
    
    Private _DECPLQTY As Short
    
    Private _Billing_Type As Short
    
    Private _Case_Number As String
    
    Private _Task_Code As String
    
    Private _Project_Component As String
    
    Private _STRTTIME As Date
    
    Private _ENDTIME As Date
    
    Private _HOURSWKD As Integer
    
    ''' <summary>
    ''' Decimal, Integer, Short and Byte fields start at zero, which the NOT NULL columns accept, so
    ''' unlike strings and dates they need no value before an insert.
    ''' </summary>
    Private _UNTSTOPY As Decimal
    
    Private _UNITCOST As Decimal
    
    Private _Actual_Hours As Decimal
    
    Private _Write_Off_Time As Decimal
    
    Private _Billing_Rate As Decimal
    
    Private _Actual_Billing_Rate As Decimal
    
    Private _Write_Off_Per_Hour As Decimal
    
    Private _WROFAMNT As Decimal
    
    Private _Actual_Total As Decimal
    
    Private _Original_Billings As Decimal
    
    Private _Original_Hours As Decimal
    
    ''' <summary>
    ''' Byte matches the TinyInt column exactly: both range from 0 to 255, so any value the field
    ''' can hold can be written.
    ''' </summary>
    Private _Send_to_Payables As Byte
    
    Private _Send_to_Receivables As Byte
    
    Private _Send_to_Payroll As Byte
    
    Private _Print_on_Invoice As Byte
    
    Private _PSTGSTUS As Short
    
    Private _DOCNUMBR As String
    
    Private _VNDDOCNM As String
    
    Private _Wage_Code As String
    
    Private _PAYRCORD As String
    
    Private _PAYRATE As Decimal
    
    Private _DEPRTMNT As String
    
    Private _SUTASTAT As String
    
    Private _WRKRCOMP As String
    
    Private _PONUMBER As String
    
    Private _ORD As Integer
    
    Private _TALROTO_PO_Line_Item_Seq As Decimal
    
    Private _Account_Index_Array_1 As Integer
    
    Private _Account_Index_Array_2 As Integer
    
    Private _Account_Index_Array_3 As Integer
    
    Private _Account_Index_Array_4 As Integer
    
    Private _Account_Index_Array_5 As Integer
    
    Private _Account_Index_Array_6 As Integer
    
    Private _Account_Index_Array_7 As Integer
    
    Private _Account_Index_Array_8 As Integer
    
    Private _Account_Index_Array_9 As Integer
    
    Private _Account_Index_Array_10 As Integer
    
    Private _Account_Index_Array_11 As Integer
    
    Private _Account_Index_Array_12 As Integer
    
    Private _Account_Index_Array_13 As Integer
    
    Private _Account_Index_Array_14 As Integer
    
    Private _CHANGEDATE_I As Date
    
    Private _Change_Order_Flag As Short
    
    Private _CHANGEREASON_I As String
    
    Private _NOTEINDX As Decimal
    
    ''' <summary>
    ''' Filled by the database rather than by callers; the DEX_ROW_ID property explains how.
    ''' </summary>
    Private _DEX_ROW_ID As Integer
    
    ''' <summary>
    ''' Runs no setter, so a new object raises no change events and its fields keep their type
    ''' defaults until assigned. LINQ to SQL also calls this parameterless constructor when it
    ''' materializes rows, and then writes the Storage fields directly.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' BACHNUMB is part of the composite key, so LINQ to SQL's identity cache treats two rows as
    ''' the same object only when BACHNUMB, RCRDTYPE and LNITMSEQ all match. LINQ to SQL does not
    ''' accept a changed key member on a row it already tracks; to give a row a new key, delete it
    ''' and insert a new object.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BACHNUMB", DbType:="Char(15) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true)>  _
    Public Property BACHNUMB() As String
        Get
            Return Me._BACHNUMB
        End Get
        Set
            ' String.Equals compares ordinally and case-sensitively, so assigning "abc" over "ABC"
            ' counts as a change. Nothing equals Nothing, but Nothing and an empty string differ,
            ' so replacing one with the other raises both events.
            If (String.Equals(Me._BACHNUMB, value) = false) Then
                ' PropertyChanging must be raised before the field is assigned, because the change
                ' tracker copies the current values at that moment. If the assignment came first,
                ' the copy would already hold the new value, and SubmitChanges would find nothing
                ' to update for this column.
                Me.SendPropertyChanging
                Me._BACHNUMB = value
                ' Bindings and other PropertyChanged listeners match against this string, so it
                ' has to stay equal to the property name if the property is renamed.
                Me.SendPropertyChanged("BACHNUMB")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Char columns are fixed-length and SQL Server pads stored values with spaces, so a value read
    ''' back carries trailing blanks: "ABC" stored in Char(15) returns as "ABC" followed by 12
    ''' spaces. Assigning the unpadded "ABC" to such a loaded row differs under String.Equals, so it
    ''' raises both events and marks the column changed.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BCHSOURC", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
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
    
    ''' <summary>
    ''' RCRDTYPE is the second key column. Value-type properties carry no CanBeNull setting because
    ''' a Short can never be Nothing.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RCRDTYPE", DbType:="SmallInt NOT NULL", IsPrimaryKey:=true)>  _
    Public Property RCRDTYPE() As Short
        Get
            Return Me._RCRDTYPE
        End Get
        Set
            ' For value types the test is plain equality. Comparing the result with False negates
            ' it, so the body runs only when the stored value and the new value differ.
            If ((Me._RCRDTYPE = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._RCRDTYPE = value
                Me.SendPropertyChanged("RCRDTYPE")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' LNITMSEQ is the third key column. LINQ to SQL refuses to add a second object with the same
    ''' three key values to a DataContext that already tracks one.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LNITMSEQ", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
    Public Property LNITMSEQ() As Integer
        Get
            Return Me._LNITMSEQ
        End Get
        Set
            If ((Me._LNITMSEQ = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._LNITMSEQ = value
                Me.SendPropertyChanged("LNITMSEQ")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' AUCTRLCD holds at most 13 characters. Like every Char column it is padded on storage, so a
    ''' loaded value must be trimmed before it is compared with an unpadded string.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AUCTRLCD", DbType:="Char(13) NOT NULL", CanBeNull:=false)>  _
    Public Property AUCTRLCD() As String
        Get
            Return Me._AUCTRLCD
        End Get
        Set
            If (String.Equals(Me._AUCTRLCD, value) = false) Then
                Me.SendPropertyChanging
                Me._AUCTRLCD = value
                Me.SendPropertyChanged("AUCTRLCD")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' DateTime columns span the years 1753 through 9999, a narrower range than .NET Date, so
    ''' writing a value outside that span fails.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Transaction_Date", DbType:="DateTime NOT NULL")>  _
    Public Property Transaction_Date() As Date
        Get
            Return Me._Transaction_Date
        End Get
        Set
            ' Date equality compares ticks only. SQL Server DateTime keeps time in steps of .000,
            ' .003 and .007 seconds, so 12:00:00.001 is stored as 12:00:00.000. A value read back
            ' can therefore differ from the one written, and assigning the original value again
            ' counts as a change.
            If ((Me._Transaction_Date = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Transaction_Date = value
                Me.SendPropertyChanged("Transaction_Date")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_GLPOSTDT", DbType:="DateTime NOT NULL")>  _
    Public Property GLPOSTDT() As Date
        Get
            Return Me._GLPOSTDT
        End Get
        Set
            If ((Me._GLPOSTDT = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._GLPOSTDT = value
                Me.SendPropertyChanged("GLPOSTDT")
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
    ''' DSCRIPTN is Char(31), the widest string width in this table; Billing_Code, Case_Number,
    ''' Project_Component and CHANGEREASON_I share the same 31-character limit.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DSCRIPTN", DbType:="Char(31) NOT NULL", CanBeNull:=false)>  _
    Public Property DSCRIPTN() As String
        Get
            Return Me._DSCRIPTN
        End Get
        Set
            If (String.Equals(Me._DSCRIPTN, value) = false) Then
                Me.SendPropertyChanging
                Me._DSCRIPTN = value
                Me.SendPropertyChanged("DSCRIPTN")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EMPLOYID", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
    Public Property EMPLOYID() As String
        Get
            Return Me._EMPLOYID
        End Get
        Set
            If (String.Equals(Me._EMPLOYID, value) = false) Then
                Me.SendPropertyChanging
                Me._EMPLOYID = value
                Me.SendPropertyChanged("EMPLOYID")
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
    
    ''' <summary>
    ''' SmallInt and Short share the range -32768 to 32767, so every Short can be stored. Nothing
    ''' here restricts WIP_Status to particular values.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_WIP_Status", DbType:="SmallInt NOT NULL")>  _
    Public Property WIP_Status() As Short
        Get
            Return Me._WIP_Status
        End Get
        Set
            If ((Me._WIP_Status = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._WIP_Status = value
                Me.SendPropertyChanged("WIP_Status")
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NONINVEN", DbType:="SmallInt NOT NULL")>  _
    Public Property NONINVEN() As Short
        Get
            Return Me._NONINVEN
        End Get
        Set
            If ((Me._NONINVEN = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._NONINVEN = value
                Me.SendPropertyChanged("NONINVEN")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Billing_Code is not part of the key, so unlike BACHNUMB it may be reassigned on a row that
    ''' the DataContext already tracks.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Billing_Code", DbType:="Char(31) NOT NULL", CanBeNull:=false)>  _
    Public Property Billing_Code() As String
        Get
            Return Me._Billing_Code
        End Get
        Set
            If (String.Equals(Me._Billing_Code, value) = false) Then
                Me.SendPropertyChanging
                Me._Billing_Code = value
                Me.SendPropertyChanged("Billing_Code")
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Billing_Type", DbType:="SmallInt NOT NULL")>  _
    Public Property Billing_Type() As Short
        Get
            Return Me._Billing_Type
        End Get
        Set
            If ((Me._Billing_Type = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Billing_Type = value
                Me.SendPropertyChanged("Billing_Type")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Case_Number", DbType:="Char(31) NOT NULL", CanBeNull:=false)>  _
    Public Property Case_Number() As String
        Get
            Return Me._Case_Number
        End Get
        Set
            If (String.Equals(Me._Case_Number, value) = false) Then
                Me.SendPropertyChanging
                Me._Case_Number = value
                Me.SendPropertyChanged("Case_Number")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Task_Code", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
    Public Property Task_Code() As String
        Get
            Return Me._Task_Code
        End Get
        Set
            If (String.Equals(Me._Task_Code, value) = false) Then
                Me.SendPropertyChanging
                Me._Task_Code = value
                Me.SendPropertyChanged("Task_Code")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Project_Component", DbType:="Char(31) NOT NULL", CanBeNull:=false)>  _
    Public Property Project_Component() As String
        Get
            Return Me._Project_Component
        End Get
        Set
            If (String.Equals(Me._Project_Component, value) = false) Then
                Me.SendPropertyChanging
                Me._Project_Component = value
                Me.SendPropertyChanged("Project_Component")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The setter accepts any time. Nothing in this class requires STRTTIME to fall before ENDTIME,
    ''' or ties either of them to HOURSWKD or Actual_Hours.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_STRTTIME", DbType:="DateTime NOT NULL")>  _
    Public Property STRTTIME() As Date
        Get
            Return Me._STRTTIME
        End Get
        Set
            If ((Me._STRTTIME = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._STRTTIME = value
                Me.SendPropertyChanged("STRTTIME")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ENDTIME", DbType:="DateTime NOT NULL")>  _
    Public Property ENDTIME() As Date
        Get
            Return Me._ENDTIME
        End Get
        Set
            If ((Me._ENDTIME = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ENDTIME = value
                Me.SendPropertyChanged("ENDTIME")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' HOURSWKD is an Int column with no fractional part, while the hour amounts below are
    ''' Decimal(19,5). No property here converts between them.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_HOURSWKD", DbType:="Int NOT NULL")>  _
    Public Property HOURSWKD() As Integer
        Get
            Return Me._HOURSWKD
        End Get
        Set
            If ((Me._HOURSWKD = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._HOURSWKD = value
                Me.SendPropertyChanged("HOURSWKD")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Decimal(19,5) keeps 19 digits, 5 of them after the point, so values with up to 14 digits
    ''' before the point fit. A 15-digit value such as 100000000000000 overflows the column, and the
    ''' write fails.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UNTSTOPY", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property UNTSTOPY() As Decimal
        Get
            Return Me._UNTSTOPY
        End Get
        Set
            ' Decimal equality ignores scale: setting 1.00 over a stored 1.0 compares equal, so no
            ' event is raised and the column is not marked changed.
            If ((Me._UNTSTOPY = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._UNTSTOPY = value
                Me.SendPropertyChanged("UNTSTOPY")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UNITCOST", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property UNITCOST() As Decimal
        Get
            Return Me._UNITCOST
        End Get
        Set
            If ((Me._UNITCOST = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._UNITCOST = value
                Me.SendPropertyChanged("UNITCOST")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Each setter raises events only on a real change. Assigning the same hours twice in a row
    ''' therefore produces one notification pair and one changed column, not two.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Actual_Hours", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property Actual_Hours() As Decimal
        Get
            Return Me._Actual_Hours
        End Get
        Set
            If ((Me._Actual_Hours = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Actual_Hours = value
                Me.SendPropertyChanged("Actual_Hours")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Write_Off_Time", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property Write_Off_Time() As Decimal
        Get
            Return Me._Write_Off_Time
        End Get
        Set
            If ((Me._Write_Off_Time = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Write_Off_Time = value
                Me.SendPropertyChanged("Write_Off_Time")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Billing_Rate", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property Billing_Rate() As Decimal
        Get
            Return Me._Billing_Rate
        End Get
        Set
            If ((Me._Billing_Rate = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Billing_Rate = value
                Me.SendPropertyChanged("Billing_Rate")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Billing_Rate and Actual_Billing_Rate are stored independently. Nothing here copies one into
    ''' the other or checks that they agree.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Actual_Billing_Rate", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property Actual_Billing_Rate() As Decimal
        Get
            Return Me._Actual_Billing_Rate
        End Get
        Set
            If ((Me._Actual_Billing_Rate = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Actual_Billing_Rate = value
                Me.SendPropertyChanged("Actual_Billing_Rate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Write_Off_Per_Hour", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property Write_Off_Per_Hour() As Decimal
        Get
            Return Me._Write_Off_Per_Hour
        End Get
        Set
            If ((Me._Write_Off_Per_Hour = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Write_Off_Per_Hour = value
                Me.SendPropertyChanged("Write_Off_Per_Hour")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_WROFAMNT", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property WROFAMNT() As Decimal
        Get
            Return Me._WROFAMNT
        End Get
        Set
            If ((Me._WROFAMNT = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._WROFAMNT = value
                Me.SendPropertyChanged("WROFAMNT")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Actual_Total is stored as given, and no property in this class recomputes it from rates or
    ''' hours. A caller that changes those values has to set Actual_Total itself if the figures
    ''' should agree.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Actual_Total", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property Actual_Total() As Decimal
        Get
            Return Me._Actual_Total
        End Get
        Set
            If ((Me._Actual_Total = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Actual_Total = value
                Me.SendPropertyChanged("Actual_Total")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Original_Billings", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property Original_Billings() As Decimal
        Get
            Return Me._Original_Billings
        End Get
        Set
            If ((Me._Original_Billings = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Original_Billings = value
                Me.SendPropertyChanged("Original_Billings")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Original_Hours", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property Original_Hours() As Decimal
        Get
            Return Me._Original_Hours
        End Get
        Set
            If ((Me._Original_Hours = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Original_Hours = value
                Me.SendPropertyChanged("Original_Hours")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Send_to_Payables", DbType:="TinyInt NOT NULL")>  _
    Public Property Send_to_Payables() As Byte
        Get
            Return Me._Send_to_Payables
        End Get
        Set
            If ((Me._Send_to_Payables = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Send_to_Payables = value
                Me.SendPropertyChanged("Send_to_Payables")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Send_to_Receivables", DbType:="TinyInt NOT NULL")>  _
    Public Property Send_to_Receivables() As Byte
        Get
            Return Me._Send_to_Receivables
        End Get
        Set
            If ((Me._Send_to_Receivables = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Send_to_Receivables = value
                Me.SendPropertyChanged("Send_to_Receivables")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Send_to_Payroll", DbType:="TinyInt NOT NULL")>  _
    Public Property Send_to_Payroll() As Byte
        Get
            Return Me._Send_to_Payroll
        End Get
        Set
            If ((Me._Send_to_Payroll = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Send_to_Payroll = value
                Me.SendPropertyChanged("Send_to_Payroll")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Print_on_Invoice", DbType:="TinyInt NOT NULL")>  _
    Public Property Print_on_Invoice() As Byte
        Get
            Return Me._Print_on_Invoice
        End Get
        Set
            If ((Me._Print_on_Invoice = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Print_on_Invoice = value
                Me.SendPropertyChanged("Print_on_Invoice")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' PSTGSTUS is a plain SmallInt whose values are not checked here, so any Short is written as
    ''' given.
    ''' </summary>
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
    
    ''' <summary>
    ''' DOCNUMBR takes up to 21 characters. A shorter value comes back padded to 21, as with every
    ''' Char column.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DOCNUMBR", DbType:="Char(21) NOT NULL", CanBeNull:=false)>  _
    Public Property DOCNUMBR() As String
        Get
            Return Me._DOCNUMBR
        End Get
        Set
            If (String.Equals(Me._DOCNUMBR, value) = false) Then
                Me.SendPropertyChanging
                Me._DOCNUMBR = value
                Me.SendPropertyChanged("DOCNUMBR")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_VNDDOCNM", DbType:="Char(21) NOT NULL", CanBeNull:=false)>  _
    Public Property VNDDOCNM() As String
        Get
            Return Me._VNDDOCNM
        End Get
        Set
            If (String.Equals(Me._VNDDOCNM, value) = false) Then
                Me.SendPropertyChanging
                Me._VNDDOCNM = value
                Me.SendPropertyChanged("VNDDOCNM")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Wage_Code", DbType:="Char(11) NOT NULL", CanBeNull:=false)>  _
    Public Property Wage_Code() As String
        Get
            Return Me._Wage_Code
        End Get
        Set
            If (String.Equals(Me._Wage_Code, value) = false) Then
                Me.SendPropertyChanging
                Me._Wage_Code = value
                Me.SendPropertyChanged("Wage_Code")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PAYRCORD", DbType:="Char(7) NOT NULL", CanBeNull:=false)>  _
    Public Property PAYRCORD() As String
        Get
            Return Me._PAYRCORD
        End Get
        Set
            If (String.Equals(Me._PAYRCORD, value) = false) Then
                Me.SendPropertyChanging
                Me._PAYRCORD = value
                Me.SendPropertyChanged("PAYRCORD")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' PAYRATE follows the same Decimal(19,5) limits as the billing amounts: five decimal places
    ''' and at most 14 digits before the point.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PAYRATE", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property PAYRATE() As Decimal
        Get
            Return Me._PAYRATE
        End Get
        Set
            If ((Me._PAYRATE = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._PAYRATE = value
                Me.SendPropertyChanged("PAYRATE")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DEPRTMNT", DbType:="Char(7) NOT NULL", CanBeNull:=false)>  _
    Public Property DEPRTMNT() As String
        Get
            Return Me._DEPRTMNT
        End Get
        Set
            If (String.Equals(Me._DEPRTMNT, value) = false) Then
                Me.SendPropertyChanging
                Me._DEPRTMNT = value
                Me.SendPropertyChanged("DEPRTMNT")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' SUTASTAT is Char(3), so a two-character value such as "AB" is read back as "AB " with one
    ''' trailing space.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SUTASTAT", DbType:="Char(3) NOT NULL", CanBeNull:=false)>  _
    Public Property SUTASTAT() As String
        Get
            Return Me._SUTASTAT
        End Get
        Set
            If (String.Equals(Me._SUTASTAT, value) = false) Then
                Me.SendPropertyChanging
                Me._SUTASTAT = value
                Me.SendPropertyChanged("SUTASTAT")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_WRKRCOMP", DbType:="Char(7) NOT NULL", CanBeNull:=false)>  _
    Public Property WRKRCOMP() As String
        Get
            Return Me._WRKRCOMP
        End Get
        Set
            If (String.Equals(Me._WRKRCOMP, value) = false) Then
                Me.SendPropertyChanging
                Me._WRKRCOMP = value
                Me.SendPropertyChanged("WRKRCOMP")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PONUMBER", DbType:="Char(17) NOT NULL", CanBeNull:=false)>  _
    Public Property PONUMBER() As String
        Get
            Return Me._PONUMBER
        End Get
        Set
            If (String.Equals(Me._PONUMBER, value) = false) Then
                Me.SendPropertyChanging
                Me._PONUMBER = value
                Me.SendPropertyChanged("PONUMBER")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' ORD is compared by plain equality and is not generated by the database, so it keeps whatever
    ''' value the caller sets, or 0 if none is set.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ORD", DbType:="Int NOT NULL")>  _
    Public Property ORD() As Integer
        Get
            Return Me._ORD
        End Get
        Set
            If ((Me._ORD = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ORD = value
                Me.SendPropertyChanged("ORD")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' This column is Decimal(19,5), so it accepts fractional values such as 1.5; nothing here
    ''' forces whole numbers.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TALROTO_PO_Line_Item_Seq", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property TALROTO_PO_Line_Item_Seq() As Decimal
        Get
            Return Me._TALROTO_PO_Line_Item_Seq
        End Get
        Set
            If ((Me._TALROTO_PO_Line_Item_Seq = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._TALROTO_PO_Line_Item_Seq = value
                Me.SendPropertyChanged("TALROTO_PO_Line_Item_Seq")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The fourteen Account_Index_Array_n properties are separate columns, not an array. Code that
    ''' walks them has to name each one, from _1 through _14.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Account_Index_Array_1", DbType:="Int NOT NULL")>  _
    Public Property Account_Index_Array_1() As Integer
        Get
            Return Me._Account_Index_Array_1
        End Get
        Set
            If ((Me._Account_Index_Array_1 = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Account_Index_Array_1 = value
                Me.SendPropertyChanged("Account_Index_Array_1")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Account_Index_Array_2", DbType:="Int NOT NULL")>  _
    Public Property Account_Index_Array_2() As Integer
        Get
            Return Me._Account_Index_Array_2
        End Get
        Set
            If ((Me._Account_Index_Array_2 = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Account_Index_Array_2 = value
                Me.SendPropertyChanged("Account_Index_Array_2")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Account_Index_Array_3", DbType:="Int NOT NULL")>  _
    Public Property Account_Index_Array_3() As Integer
        Get
            Return Me._Account_Index_Array_3
        End Get
        Set
            If ((Me._Account_Index_Array_3 = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Account_Index_Array_3 = value
                Me.SendPropertyChanged("Account_Index_Array_3")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Account_Index_Array_4", DbType:="Int NOT NULL")>  _
    Public Property Account_Index_Array_4() As Integer
        Get
            Return Me._Account_Index_Array_4
        End Get
        Set
            If ((Me._Account_Index_Array_4 = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Account_Index_Array_4 = value
                Me.SendPropertyChanged("Account_Index_Array_4")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Account_Index_Array_5", DbType:="Int NOT NULL")>  _
    Public Property Account_Index_Array_5() As Integer
        Get
            Return Me._Account_Index_Array_5
        End Get
        Set
            If ((Me._Account_Index_Array_5 = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Account_Index_Array_5 = value
                Me.SendPropertyChanged("Account_Index_Array_5")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Account_Index_Array_6", DbType:="Int NOT NULL")>  _
    Public Property Account_Index_Array_6() As Integer
        Get
            Return Me._Account_Index_Array_6
        End Get
        Set
            If ((Me._Account_Index_Array_6 = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Account_Index_Array_6 = value
                Me.SendPropertyChanged("Account_Index_Array_6")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Account_Index_Array_7", DbType:="Int NOT NULL")>  _
    Public Property Account_Index_Array_7() As Integer
        Get
            Return Me._Account_Index_Array_7
        End Get
        Set
            If ((Me._Account_Index_Array_7 = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Account_Index_Array_7 = value
                Me.SendPropertyChanged("Account_Index_Array_7")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Account_Index_Array_8", DbType:="Int NOT NULL")>  _
    Public Property Account_Index_Array_8() As Integer
        Get
            Return Me._Account_Index_Array_8
        End Get
        Set
            If ((Me._Account_Index_Array_8 = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Account_Index_Array_8 = value
                Me.SendPropertyChanged("Account_Index_Array_8")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Account_Index_Array_9", DbType:="Int NOT NULL")>  _
    Public Property Account_Index_Array_9() As Integer
        Get
            Return Me._Account_Index_Array_9
        End Get
        Set
            If ((Me._Account_Index_Array_9 = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Account_Index_Array_9 = value
                Me.SendPropertyChanged("Account_Index_Array_9")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Account_Index_Array_10", DbType:="Int NOT NULL")>  _
    Public Property Account_Index_Array_10() As Integer
        Get
            Return Me._Account_Index_Array_10
        End Get
        Set
            If ((Me._Account_Index_Array_10 = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Account_Index_Array_10 = value
                Me.SendPropertyChanged("Account_Index_Array_10")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Account_Index_Array_11", DbType:="Int NOT NULL")>  _
    Public Property Account_Index_Array_11() As Integer
        Get
            Return Me._Account_Index_Array_11
        End Get
        Set
            If ((Me._Account_Index_Array_11 = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Account_Index_Array_11 = value
                Me.SendPropertyChanged("Account_Index_Array_11")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Account_Index_Array_12", DbType:="Int NOT NULL")>  _
    Public Property Account_Index_Array_12() As Integer
        Get
            Return Me._Account_Index_Array_12
        End Get
        Set
            If ((Me._Account_Index_Array_12 = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Account_Index_Array_12 = value
                Me.SendPropertyChanged("Account_Index_Array_12")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Account_Index_Array_13", DbType:="Int NOT NULL")>  _
    Public Property Account_Index_Array_13() As Integer
        Get
            Return Me._Account_Index_Array_13
        End Get
        Set
            If ((Me._Account_Index_Array_13 = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Account_Index_Array_13 = value
                Me.SendPropertyChanged("Account_Index_Array_13")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Last of the fourteen Account_Index_Array columns. Each mapped property needs a matching
    ''' column in dbo.SOLRONOR30101, so another such property would also need a new column there.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Account_Index_Array_14", DbType:="Int NOT NULL")>  _
    Public Property Account_Index_Array_14() As Integer
        Get
            Return Me._Account_Index_Array_14
        End Get
        Set
            If ((Me._Account_Index_Array_14 = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Account_Index_Array_14 = value
                Me.SendPropertyChanged("Account_Index_Array_14")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' This class never sets CHANGEDATE_I on its own; it changes only when a caller assigns it.
    ''' Like every Date here, it must lie within the DateTime range before an insert.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CHANGEDATE_I", DbType:="DateTime NOT NULL")>  _
    Public Property CHANGEDATE_I() As Date
        Get
            Return Me._CHANGEDATE_I
        End Get
        Set
            If ((Me._CHANGEDATE_I = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._CHANGEDATE_I = value
                Me.SendPropertyChanged("CHANGEDATE_I")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Change_Order_Flag", DbType:="SmallInt NOT NULL")>  _
    Public Property Change_Order_Flag() As Short
        Get
            Return Me._Change_Order_Flag
        End Get
        Set
            If ((Me._Change_Order_Flag = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Change_Order_Flag = value
                Me.SendPropertyChanged("Change_Order_Flag")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' CHANGEREASON_I accepts up to 31 characters. Like the other strings, it must not be Nothing
    ''' when the row is written.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CHANGEREASON_I", DbType:="Char(31) NOT NULL", CanBeNull:=false)>  _
    Public Property CHANGEREASON_I() As String
        Get
            Return Me._CHANGEREASON_I
        End Get
        Set
            If (String.Equals(Me._CHANGEREASON_I, value) = false) Then
                Me.SendPropertyChanging
                Me._CHANGEREASON_I = value
                Me.SendPropertyChanged("CHANGEREASON_I")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' NOTEINDX starts at 0 on a new object and, unlike DEX_ROW_ID, is not generated by the
    ''' database.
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
    
    ''' <summary>
    ''' DEX_ROW_ID is an identity column. IsDbGenerated keeps it out of the INSERT, and
    ''' AutoSync.Always makes LINQ to SQL read the database's value back into _DEX_ROW_ID after
    ''' every insert and update. It is not part of the key, so rows are still identified by
    ''' BACHNUMB, RCRDTYPE and LNITMSEQ.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DEX_ROW_ID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=true)>  _
    Public Property DEX_ROW_ID() As Integer
        Get
            Return Me._DEX_ROW_ID
        End Get
        Set
            ' A value assigned here before an insert is not sent, because the column is generated.
            ' After SubmitChanges the field holds the database's value instead.
            If ((Me._DEX_ROW_ID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._DEX_ROW_ID = value
                Me.SendPropertyChanged("DEX_ROW_ID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Raised by every setter just before its field changes; a tracking DataContext subscribes to
    ''' it to copy the original values.
    ''' </summary>
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    ''' <summary>
    ''' Raised after each changed field, carrying the property name, so bound controls can refresh
    ''' the one value that changed.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Overridable, so a derived class can act before any column changes. An override that skips
    ''' the base call stops the event, which leaves the change tracker without its copy of the
    ''' original values.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        ' PropertyChangingEvent is the delegate field that VB creates for the event. It is Nothing
        ' while no handler is attached, and then nothing is raised.
        If ((Me.PropertyChangingEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    ''' <summary>
    ''' Called after the field is assigned, so handlers that read the property see the new value.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        ' Testing for handlers first means the event-args object below is created only when
        ' someone listens.
        If ((Me.PropertyChangedEvent Is Nothing)  _
                    = false) Then
            ' Unlike PropertyChanging, each call creates new args carrying the property's name, so
            ' listeners can tell which column changed.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
