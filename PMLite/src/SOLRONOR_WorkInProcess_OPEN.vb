' Maps one row of the work-in-process table to a LINQ to SQL entity, with each column exposed as a
' property over a private field. The field for each property is named in its Column attribute's
' Storage. When a DataContext materializes a row it writes those fields directly, so loading fires
' no notices; only assignments through a setter do. Every setter follows the same path: a guard,
' then SendPropertyChanging, then the field write, then SendPropertyChanged with the property's
' name. The row's identity is the pair BACHNUMB and LNITMSEQ, and DEX_ROW_ID is filled in by the
' database. The only state shared across instances is the single args object in
' emptyChangingEventArgs.
Imports System.Data.Linq.Mapping

''' <summary>
''' This maps one row of dbo.SOLRONOR10101 for LINQ to SQL. Each setter compares the old and new value
''' first, so assigning an equal value raises no events and does not mark the row modified. Windows
''' Forms binding and the DataContext both listen to the two notices this class implements.
''' </summary>
<Table(Name:="dbo.SOLRONOR10101")> _
Class SOLRONOR_WorkInProcess_OPEN
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' One instance is created once for the type and passed to every PropertyChanging raise, from
    ''' every entity and every property. Its name is String.Empty, so a listener learns that some
    ''' column of the sender is about to change but not which one. PropertyName is read-only, so
    ''' sharing the object cannot carry a name from one call into another, and no args object is
    ''' allocated per setter call.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' Storage field for BACHNUMB. LINQ to SQL finds it by the Storage string and reads and writes
    ''' it by reflection, bypassing the property. Renaming the field without updating that string
    ''' breaks the mapping when it is built, not at compile time.
    ''' </summary>
    Private _BACHNUMB As String

    Private _BCHSOURC As String

    ''' <summary>
    ''' Storage for the integer half of the key. Its default of 0 is a legal Int, so nothing in this
    ''' class stops a new entity from going out with LNITMSEQ 0.
    ''' </summary>
    Private _LNITMSEQ As Integer

    Private _AUCTRLCD As String

    Private _Transaction_Date As Date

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

    Private _Send_to_Payables As Byte

    Private _Send_to_Receivables As Byte

    Private _Send_to_Payroll As Byte

    Private _Print_on_Invoice As Byte

    Private _PSTGSTUS As Short

    Private _DOCNUMBR As String

    Private _PAYRCORD As String

    Private _PAYRATE As Decimal

    Private _DEPRTMNT As String

    Private _SUTASTAT As String

    Private _WRKRCOMP As String

    Private _PONUMBER As String

    Private _ORD As Integer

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
    ''' Holds the identity value assigned by the database. The AutoSync setting on its Column
    ''' attribute is what refreshes this field after LINQ to SQL submits the row.
    ''' </summary>
    Private _DEX_ROW_ID As Integer

    ''' <summary>
    ''' VB creates a hidden delegate field named PropertyChangingEvent for this event.
    ''' SendPropertyChanging tests that field to see whether any handler, such as a tracking
    ''' DataContext, has subscribed.
    ''' </summary>
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    ''' <summary>
    ''' Its hidden backing field, PropertyChangedEvent, is tested by SendPropertyChanged before it
    ''' builds an args object.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Leaves every field at its type default: strings are Nothing, numbers are 0 and dates are
    ''' Date.MinValue. Every column is NOT NULL, and SQL Server's DateTime range starts far later
    ''' than Date.MinValue. So a new row needs its strings and all four Date columns assigned before
    ''' it is inserted; nothing here fills them in.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' BACHNUMB and LNITMSEQ together form the key, so the DataContext's identity cache treats two
    ''' entities as the same row only when both values match. LINQ to SQL refuses a changed key
    ''' member on an entity it already tracks when changes are submitted, so assigning this on a
    ''' loaded row does not move the row to another key.
    ''' </summary>
    <Column(Storage:="_BACHNUMB", DbType:="Char(15) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true)>  _
    Public Property BACHNUMB() As String
        Get
            Return Me._BACHNUMB
        End Get
        Set
            ' Shared String.Equals is ordinal, case-sensitive and accepts Nothing on either side.
            ' Nothing against Nothing counts as equal, Nothing against "A" counts as a change, and
            ' "abc" replacing "ABC" raises both notices.
            If ((String.Equals(Me._BACHNUMB, value) = false)) Then
                Me.SendPropertyChanging
                ' The field is written between the two notices. The changing notice lets a
                ' tracking DataContext copy the old values before the first edit, and the changed
                ' notice lets listeners read the new one. If the field were written before
                ' SendPropertyChanging, the snapshot would already hold the new value, and this
                ' member would look unmodified at submit time.
                Me._BACHNUMB = value
                ' The literal must spell the property name exactly, because handlers and bindings
                ' match on this string and the compiler does not check it. Renaming the property
                ' needs the same rename here.
                Me.SendPropertyChanged("BACHNUMB")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Char(15) is fixed-width, so SQL Server pads stored values with trailing spaces. A row stored
    ''' with "ABC" loads as "ABC" plus twelve spaces. Assigning plain "ABC" then fails the ordinal
    ''' comparison and raises both notices, even though the database would store the same value.
    ''' </summary>
    <Column(Storage:="_BCHSOURC", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
    Public Property BCHSOURC() As String
        Get
            Return Me._BCHSOURC
        End Get
        Set
            If ((String.Equals(Me._BCHSOURC, value) = false)) Then
                Me.SendPropertyChanging
                Me._BCHSOURC = value
                Me.SendPropertyChanged("BCHSOURC")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The integer half of the key is looked up together with BACHNUMB, so two rows may share a
    ''' LNITMSEQ as long as their BACHNUMB values differ.
    ''' </summary>
    <Column(Storage:="_LNITMSEQ", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
    Public Property LNITMSEQ() As Integer
        Get
            Return Me._LNITMSEQ
        End Get
        Set
            ' Written as (a = b) = false rather than a <> b. For Integer these mean the same
            ' thing, and the same form recurs in every numeric setter below.
            If ((Me._LNITMSEQ = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._LNITMSEQ = value
                Me.SendPropertyChanged("LNITMSEQ")
            End If
        End Set
    End Property

    <Column(Storage:="_AUCTRLCD", DbType:="Char(13) NOT NULL", CanBeNull:=false)>  _
    Public Property AUCTRLCD() As String
        Get
            Return Me._AUCTRLCD
        End Get
        Set
            If ((String.Equals(Me._AUCTRLCD, value) = false)) Then
                Me.SendPropertyChanging
                Me._AUCTRLCD = value
                Me.SendPropertyChanged("AUCTRLCD")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Maps to SQL DateTime, whose range is much narrower than Date's and whose time part moves in
    ''' steps of about 3.33 milliseconds. A Date outside that range cannot be submitted, and a finer
    ''' time is stored rounded.
    ''' </summary>
    <Column(Storage:="_Transaction_Date", DbType:="DateTime NOT NULL")>  _
    Public Property Transaction_Date() As Date
        Get
            Return Me._Transaction_Date
        End Get
        Set
            ' Date.Compare looks only at ticks and ignores Kind. A Local value and a Utc value
            ' with the same ticks count as equal and raise nothing, while the same instant
            ' converted to the other Kind has different ticks and counts as a change.
            If ((Date.Compare(Me._Transaction_Date, value) = 0) = false) Then
                Me.SendPropertyChanging
                Me._Transaction_Date = value
                Me.SendPropertyChanged("Transaction_Date")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The setter accepts Nothing like any other value and raises both notices for it. The NOT NULL
    ''' in DbType is left for the database to enforce when the row is submitted.
    ''' </summary>
    <Column(Storage:="_EMPLOYID", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
    Public Property EMPLOYID() As String
        Get
            Return Me._EMPLOYID
        End Get
        Set
            If ((String.Equals(Me._EMPLOYID, value) = false)) Then
                Me.SendPropertyChanging
                Me._EMPLOYID = value
                Me.SendPropertyChanged("EMPLOYID")
            End If
        End Set
    End Property

    <Column(Storage:="_CUSTNMBR", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
    Public Property CUSTNMBR() As String
        Get
            Return Me._CUSTNMBR
        End Get
        Set
            If ((String.Equals(Me._CUSTNMBR, value) = false)) Then
                Me.SendPropertyChanging
                Me._CUSTNMBR = value
                Me.SendPropertyChanged("CUSTNMBR")
            End If
        End Set
    End Property

    ''' <summary>
    ''' SmallInt and Short share the range -32768 to 32767, so any Short accepted here fits the
    ''' column without conversion loss.
    ''' </summary>
    <Column(Storage:="_WIP_Status", DbType:="SmallInt NOT NULL")>  _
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

    <Column(Storage:="_VENDORID", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
    Public Property VENDORID() As String
        Get
            Return Me._VENDORID
        End Get
        Set
            If ((String.Equals(Me._VENDORID, value) = false)) Then
                Me.SendPropertyChanging
                Me._VENDORID = value
                Me.SendPropertyChanged("VENDORID")
            End If
        End Set
    End Property

    <Column(Storage:="_NONINVEN", DbType:="SmallInt NOT NULL")>  _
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
    ''' Char(31) pads the same way as the Char(15) columns, so a value read back from the database
    ''' is 31 characters long.
    ''' </summary>
    <Column(Storage:="_Billing_Code", DbType:="Char(31) NOT NULL", CanBeNull:=false)>  _
    Public Property Billing_Code() As String
        Get
            Return Me._Billing_Code
        End Get
        Set
            If ((String.Equals(Me._Billing_Code, value) = false)) Then
                Me.SendPropertyChanging
                Me._Billing_Code = value
                Me.SendPropertyChanged("Billing_Code")
            End If
        End Set
    End Property

    <Column(Storage:="_DECPLCUR", DbType:="SmallInt NOT NULL")>  _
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

    <Column(Storage:="_DECPLQTY", DbType:="SmallInt NOT NULL")>  _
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

    <Column(Storage:="_Billing_Type", DbType:="SmallInt NOT NULL")>  _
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

    ''' <summary>
    ''' Same ordinal comparison as the other string setters. Casing differences alone, such as
    ''' "case1" against "CASE1", count as a change and raise both notices.
    ''' </summary>
    <Column(Storage:="_Case_Number", DbType:="Char(31) NOT NULL", CanBeNull:=false)>  _
    Public Property Case_Number() As String
        Get
            Return Me._Case_Number
        End Get
        Set
            If ((String.Equals(Me._Case_Number, value) = false)) Then
                Me.SendPropertyChanging
                Me._Case_Number = value
                Me.SendPropertyChanged("Case_Number")
            End If
        End Set
    End Property

    <Column(Storage:="_Task_Code", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
    Public Property Task_Code() As String
        Get
            Return Me._Task_Code
        End Get
        Set
            If ((String.Equals(Me._Task_Code, value) = false)) Then
                Me.SendPropertyChanging
                Me._Task_Code = value
                Me.SendPropertyChanged("Task_Code")
            End If
        End Set
    End Property

    <Column(Storage:="_Project_Component", DbType:="Char(31) NOT NULL", CanBeNull:=false)>  _
    Public Property Project_Component() As String
        Get
            Return Me._Project_Component
        End Get
        Set
            If ((String.Equals(Me._Project_Component, value) = false)) Then
                Me.SendPropertyChanging
                Me._Project_Component = value
                Me.SendPropertyChanged("Project_Component")
            End If
        End Set
    End Property

    ''' <summary>
    ''' STRTTIME and ENDTIME are set independently. No setter compares them, so an end before the
    ''' start, or an HOURSWKD that disagrees with the span, is accepted here.
    ''' </summary>
    <Column(Storage:="_STRTTIME", DbType:="DateTime NOT NULL")>  _
    Public Property STRTTIME() As Date
        Get
            Return Me._STRTTIME
        End Get
        Set
            If ((Date.Compare(Me._STRTTIME, value) = 0) = false) Then
                Me.SendPropertyChanging
                Me._STRTTIME = value
                Me.SendPropertyChanged("STRTTIME")
            End If
        End Set
    End Property

    <Column(Storage:="_ENDTIME", DbType:="DateTime NOT NULL")>  _
    Public Property ENDTIME() As Date
        Get
            Return Me._ENDTIME
        End Get
        Set
            If ((Date.Compare(Me._ENDTIME, value) = 0) = false) Then
                Me.SendPropertyChanging
                Me._ENDTIME = value
                Me.SendPropertyChanged("ENDTIME")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Unlike Actual_Hours and Original_Hours, which are Decimal(19,5), this column holds whole
    ''' numbers only.
    ''' </summary>
    <Column(Storage:="_HOURSWKD", DbType:="Int NOT NULL")>  _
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
    ''' Decimal(19,5) keeps five digits after the point and fourteen before it, far fewer than a
    ''' .NET Decimal can carry. This class does not limit the value to that range or scale.
    ''' </summary>
    <Column(Storage:="_UNTSTOPY", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property UNTSTOPY() As Decimal
        Get
            Return Me._UNTSTOPY
        End Get
        Set
            ' Decimal.Compare is numeric and ignores scale. With the field at 2.5, assigning
            ' 2.50000 returns 0, so nothing is raised and the field keeps 2.5 with its original
            ' scale.
            If ((Decimal.Compare(Me._UNTSTOPY, value) = 0) = false) Then
                Me.SendPropertyChanging
                Me._UNTSTOPY = value
                Me.SendPropertyChanged("UNTSTOPY")
            End If
        End Set
    End Property

    <Column(Storage:="_UNITCOST", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property UNITCOST() As Decimal
        Get
            Return Me._UNITCOST
        End Get
        Set
            If ((Decimal.Compare(Me._UNITCOST, value) = 0) = false) Then
                Me.SendPropertyChanging
                Me._UNITCOST = value
                Me.SendPropertyChanged("UNITCOST")
            End If
        End Set
    End Property

    ''' <summary>
    ''' No property in this class is derived from another. Each hour and money column changes only
    ''' when its own setter is called, so a caller that edits one of them must set any related
    ''' column itself.
    ''' </summary>
    <Column(Storage:="_Actual_Hours", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property Actual_Hours() As Decimal
        Get
            Return Me._Actual_Hours
        End Get
        Set
            If ((Decimal.Compare(Me._Actual_Hours, value) = 0) = false) Then
                Me.SendPropertyChanging
                Me._Actual_Hours = value
                Me.SendPropertyChanged("Actual_Hours")
            End If
        End Set
    End Property

    <Column(Storage:="_Write_Off_Time", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property Write_Off_Time() As Decimal
        Get
            Return Me._Write_Off_Time
        End Get
        Set
            If ((Decimal.Compare(Me._Write_Off_Time, value) = 0) = false) Then
                Me.SendPropertyChanging
                Me._Write_Off_Time = value
                Me.SendPropertyChanged("Write_Off_Time")
            End If
        End Set
    End Property

    <Column(Storage:="_Billing_Rate", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property Billing_Rate() As Decimal
        Get
            Return Me._Billing_Rate
        End Get
        Set
            If ((Decimal.Compare(Me._Billing_Rate, value) = 0) = false) Then
                Me.SendPropertyChanging
                Me._Billing_Rate = value
                Me.SendPropertyChanged("Billing_Rate")
            End If
        End Set
    End Property

    <Column(Storage:="_Actual_Billing_Rate", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property Actual_Billing_Rate() As Decimal
        Get
            Return Me._Actual_Billing_Rate
        End Get
        Set
            If ((Decimal.Compare(Me._Actual_Billing_Rate, value) = 0) = false) Then
                Me.SendPropertyChanging
                Me._Actual_Billing_Rate = value
                Me.SendPropertyChanged("Actual_Billing_Rate")
            End If
        End Set
    End Property

    <Column(Storage:="_Write_Off_Per_Hour", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property Write_Off_Per_Hour() As Decimal
        Get
            Return Me._Write_Off_Per_Hour
        End Get
        Set
            If ((Decimal.Compare(Me._Write_Off_Per_Hour, value) = 0) = false) Then
                Me.SendPropertyChanging
                Me._Write_Off_Per_Hour = value
                Me.SendPropertyChanged("Write_Off_Per_Hour")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same scale-blind comparison: with the field at 0, assigning 0.00000 raises nothing.
    ''' </summary>
    <Column(Storage:="_WROFAMNT", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property WROFAMNT() As Decimal
        Get
            Return Me._WROFAMNT
        End Get
        Set
            If ((Decimal.Compare(Me._WROFAMNT, value) = 0) = false) Then
                Me.SendPropertyChanging
                Me._WROFAMNT = value
                Me.SendPropertyChanged("WROFAMNT")
            End If
        End Set
    End Property

    <Column(Storage:="_Actual_Total", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property Actual_Total() As Decimal
        Get
            Return Me._Actual_Total
        End Get
        Set
            If ((Decimal.Compare(Me._Actual_Total, value) = 0) = false) Then
                Me.SendPropertyChanging
                Me._Actual_Total = value
                Me.SendPropertyChanged("Actual_Total")
            End If
        End Set
    End Property

    <Column(Storage:="_Original_Billings", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property Original_Billings() As Decimal
        Get
            Return Me._Original_Billings
        End Get
        Set
            If ((Decimal.Compare(Me._Original_Billings, value) = 0) = false) Then
                Me.SendPropertyChanging
                Me._Original_Billings = value
                Me.SendPropertyChanged("Original_Billings")
            End If
        End Set
    End Property

    <Column(Storage:="_Original_Hours", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property Original_Hours() As Decimal
        Get
            Return Me._Original_Hours
        End Get
        Set
            If ((Decimal.Compare(Me._Original_Hours, value) = 0) = false) Then
                Me.SendPropertyChanging
                Me._Original_Hours = value
                Me.SendPropertyChanged("Original_Hours")
            End If
        End Set
    End Property

    ''' <summary>
    ''' TinyInt holds 0 to 255, the same range as Byte, so the four Byte columns map one to one. The
    ''' type itself does not limit them to 0 and 1.
    ''' </summary>
    <Column(Storage:="_Send_to_Payables", DbType:="TinyInt NOT NULL")>  _
    Public Property Send_to_Payables() As Byte
        Get
            Return Me._Send_to_Payables
        End Get
        Set
            ' Byte equality is exact. Changing 1 to 0 and then back to 1 raises two pairs of
            ' notices, yet the final value matches the DataContext's original copy, so LINQ to SQL
            ' finds nothing to update for this column.
            If ((Me._Send_to_Payables = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Send_to_Payables = value
                Me.SendPropertyChanged("Send_to_Payables")
            End If
        End Set
    End Property

    <Column(Storage:="_Send_to_Receivables", DbType:="TinyInt NOT NULL")>  _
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

    <Column(Storage:="_Send_to_Payroll", DbType:="TinyInt NOT NULL")>  _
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

    <Column(Storage:="_Print_on_Invoice", DbType:="TinyInt NOT NULL")>  _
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
    ''' Like the other Short setters, this accepts any Short value without a range check.
    ''' </summary>
    <Column(Storage:="_PSTGSTUS", DbType:="SmallInt NOT NULL")>  _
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
    ''' No column carries IsVersion or an UpdateCheck setting, so LINQ to SQL by default puts every
    ''' mapped column's original value in the UPDATE's WHERE clause. If another writer has changed
    ''' any of them, SubmitChanges raises a ChangeConflictException.
    ''' </summary>
    <Column(Storage:="_DOCNUMBR", DbType:="Char(21) NOT NULL", CanBeNull:=false)>  _
    Public Property DOCNUMBR() As String
        Get
            Return Me._DOCNUMBR
        End Get
        Set
            If ((String.Equals(Me._DOCNUMBR, value) = false)) Then
                Me.SendPropertyChanging
                Me._DOCNUMBR = value
                Me.SendPropertyChanged("DOCNUMBR")
            End If
        End Set
    End Property

    <Column(Storage:="_PAYRCORD", DbType:="Char(7) NOT NULL", CanBeNull:=false)>  _
    Public Property PAYRCORD() As String
        Get
            Return Me._PAYRCORD
        End Get
        Set
            If ((String.Equals(Me._PAYRCORD, value) = false)) Then
                Me.SendPropertyChanging
                Me._PAYRCORD = value
                Me.SendPropertyChanged("PAYRCORD")
            End If
        End Set
    End Property

    ''' <summary>
    ''' PAYRATE sits beside UNITCOST and Billing_Rate but is tied to neither by this class; each
    ''' keeps its own value and notices.
    ''' </summary>
    <Column(Storage:="_PAYRATE", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property PAYRATE() As Decimal
        Get
            Return Me._PAYRATE
        End Get
        Set
            If ((Decimal.Compare(Me._PAYRATE, value) = 0) = false) Then
                Me.SendPropertyChanging
                Me._PAYRATE = value
                Me.SendPropertyChanged("PAYRATE")
            End If
        End Set
    End Property

    <Column(Storage:="_DEPRTMNT", DbType:="Char(7) NOT NULL", CanBeNull:=false)>  _
    Public Property DEPRTMNT() As String
        Get
            Return Me._DEPRTMNT
        End Get
        Set
            If ((String.Equals(Me._DEPRTMNT, value) = false)) Then
                Me.SendPropertyChanging
                Me._DEPRTMNT = value
                Me.SendPropertyChanged("DEPRTMNT")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The setter does no length check. A string longer than Char(3) passes through here and is
    ''' left for the database to reject when the row is submitted.
    ''' </summary>
    <Column(Storage:="_SUTASTAT", DbType:="Char(3) NOT NULL", CanBeNull:=false)>  _
    Public Property SUTASTAT() As String
        Get
            Return Me._SUTASTAT
        End Get
        Set
            If ((String.Equals(Me._SUTASTAT, value) = false)) Then
                Me.SendPropertyChanging
                Me._SUTASTAT = value
                Me.SendPropertyChanged("SUTASTAT")
            End If
        End Set
    End Property

    <Column(Storage:="_WRKRCOMP", DbType:="Char(7) NOT NULL", CanBeNull:=false)>  _
    Public Property WRKRCOMP() As String
        Get
            Return Me._WRKRCOMP
        End Get
        Set
            If ((String.Equals(Me._WRKRCOMP, value) = false)) Then
                Me.SendPropertyChanging
                Me._WRKRCOMP = value
                Me.SendPropertyChanged("WRKRCOMP")
            End If
        End Set
    End Property

    <Column(Storage:="_PONUMBER", DbType:="Char(17) NOT NULL", CanBeNull:=false)>  _
    Public Property PONUMBER() As String
        Get
            Return Me._PONUMBER
        End Get
        Set
            If ((String.Equals(Me._PONUMBER, value) = false)) Then
                Me.SendPropertyChanging
                Me._PONUMBER = value
                Me.SendPropertyChanged("PONUMBER")
            End If
        End Set
    End Property

    ''' <summary>
    ''' A plain Int column. This class gives it no ordering behaviour, so any sorting by it is up to
    ''' the query that reads the rows.
    ''' </summary>
    <Column(Storage:="_ORD", DbType:="Int NOT NULL")>  _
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
    ''' The fourteen Account_Index_Array columns are separate scalar columns, not an array. Each has
    ''' its own field, setter and notice name, so code that fills them must go through the
    ''' properties one by one, and one such pass can raise up to fourteen pairs of notices.
    ''' </summary>
    <Column(Storage:="_Account_Index_Array_1", DbType:="Int NOT NULL")>  _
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

    <Column(Storage:="_Account_Index_Array_2", DbType:="Int NOT NULL")>  _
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

    <Column(Storage:="_Account_Index_Array_3", DbType:="Int NOT NULL")>  _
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

    <Column(Storage:="_Account_Index_Array_4", DbType:="Int NOT NULL")>  _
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

    <Column(Storage:="_Account_Index_Array_5", DbType:="Int NOT NULL")>  _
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

    <Column(Storage:="_Account_Index_Array_6", DbType:="Int NOT NULL")>  _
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

    <Column(Storage:="_Account_Index_Array_7", DbType:="Int NOT NULL")>  _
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

    <Column(Storage:="_Account_Index_Array_8", DbType:="Int NOT NULL")>  _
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

    <Column(Storage:="_Account_Index_Array_9", DbType:="Int NOT NULL")>  _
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

    <Column(Storage:="_Account_Index_Array_10", DbType:="Int NOT NULL")>  _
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

    <Column(Storage:="_Account_Index_Array_11", DbType:="Int NOT NULL")>  _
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

    <Column(Storage:="_Account_Index_Array_12", DbType:="Int NOT NULL")>  _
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

    <Column(Storage:="_Account_Index_Array_13", DbType:="Int NOT NULL")>  _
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
    ''' The last of the fourteen. Its notice name ends in 14 to match the property, which any
    ''' name-based lookup such as a binding relies on.
    ''' </summary>
    <Column(Storage:="_Account_Index_Array_14", DbType:="Int NOT NULL")>  _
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
    ''' Uses the same tick-based comparison as the other Date setters. This column is not stamped
    ''' when another column changes; it changes only when assigned.
    ''' </summary>
    <Column(Storage:="_CHANGEDATE_I", DbType:="DateTime NOT NULL")>  _
    Public Property CHANGEDATE_I() As Date
        Get
            Return Me._CHANGEDATE_I
        End Get
        Set
            If ((Date.Compare(Me._CHANGEDATE_I, value) = 0) = false) Then
                Me.SendPropertyChanging
                Me._CHANGEDATE_I = value
                Me.SendPropertyChanged("CHANGEDATE_I")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Any Short is accepted, with no check that the value is 0 or 1, and assigning it touches no
    ''' other column.
    ''' </summary>
    <Column(Storage:="_Change_Order_Flag", DbType:="SmallInt NOT NULL")>  _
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
    ''' Independent of Change_Order_Flag here: setting one never sets or clears the other.
    ''' </summary>
    <Column(Storage:="_CHANGEREASON_I", DbType:="Char(31) NOT NULL", CanBeNull:=false)>  _
    Public Property CHANGEREASON_I() As String
        Get
            Return Me._CHANGEREASON_I
        End Get
        Set
            If ((String.Equals(Me._CHANGEREASON_I, value) = false)) Then
                Me.SendPropertyChanging
                Me._CHANGEREASON_I = value
                Me.SendPropertyChanged("CHANGEREASON_I")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Five decimals like the money columns, with the same scale-blind comparison, so 7 and 7.00000
    ''' count as equal and raise nothing.
    ''' </summary>
    <Column(Storage:="_NOTEINDX", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property NOTEINDX() As Decimal
        Get
            Return Me._NOTEINDX
        End Get
        Set
            If ((Decimal.Compare(Me._NOTEINDX, value) = 0) = false) Then
                Me.SendPropertyChanging
                Me._NOTEINDX = value
                Me.SendPropertyChanged("NOTEINDX")
            End If
        End Set
    End Property

    ''' <summary>
    ''' IsDbGenerated keeps this member out of the INSERT that LINQ to SQL builds. AutoSync.Always
    ''' reads the value back after both inserts and updates and writes it into _DEX_ROW_ID through
    ''' Storage, so the setter and its notices are bypassed then. A new entity holds 0 here until
    ''' its first submit.
    ''' </summary>
    <Column(Storage:="_DEX_ROW_ID", AutoSync:=AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=true)>  _
    Public Property DEX_ROW_ID() As Integer
        Get
            Return Me._DEX_ROW_ID
        End Get
        Set
            ' A value assigned here on a new entity is not inserted, because the identity comes
            ' from the database.
            If ((Me._DEX_ROW_ID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._DEX_ROW_ID = value
                Me.SendPropertyChanged("DEX_ROW_ID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Called by every setter before its field is written. It always sends the one shared args
    ''' object, so listeners and overrides cannot rely on a property name. A DataContext tracking
    ''' this entity uses the first such notice to copy the row's original values.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        ' PropertyChangingEvent stays Nothing until a handler is attached, as on an entity created
        ' with New and not yet attached to a DataContext. In that case the raise is skipped and
        ' nothing records the old values.
        If ((Not (Me.PropertyChangingEvent) Is Nothing)) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Runs after the field already holds the new value, so a handler that reads the property back
    ''' sees that value. A fresh args object is created on each call because each one carries the
    ''' specific property name.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Not (Me.PropertyChangedEvent) Is Nothing))  _
                    Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub

End Class
