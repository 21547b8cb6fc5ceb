' Holds one row of the table as a LINQ to SQL entity. Each private field stores one column value,
' and the property over it returns the field. On write, the property raises change events only
' when the new value differs from the stored one. Rows loaded from the database fill the fields
' directly through each column's Storage mapping. Callers' edits go through the setters instead,
' which call SendPropertyChanging before the assignment and SendPropertyChanged after it. A
' DataContext that tracks the object relies on that order to keep the original values for
' SubmitChanges. BACHNUMB, LNITMSEQ and Billing_Type together form the key, and the database
' generates DEX_ROW_ID.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Imports System
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

''' <summary>
''' Each instance maps one row of dbo.SOLRONOR10100. The class is Friend, so only this assembly can use
''' it. It implements both notification interfaces so a DataContext can track edits through events.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.SOLRONOR10100")> _
Friend Class SOLRONOR_TimeSheet_Work
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' One shared argument object with an empty property name is reused for every PropertyChanging
    ''' event, so an edit allocates nothing here. Handlers therefore cannot tell from the arguments
    ''' which property is about to change. A tracking DataContext does not need that, because it
    ''' uses the event only as the signal to capture the entity's original values before the first
    ''' modification.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    ''' <summary>
    ''' String fields start as Nothing in a new instance. Every string column in this mapping is
    ''' Char NOT NULL, so each one needs a value before the row is inserted. Char(n) values read
    ''' back from SQL Server come padded with spaces to n characters. For example, AB stored in a
    ''' Char(15) column returns as AB followed by 13 spaces.
    ''' </summary>
    Private _BACHNUMB As String
    
    Private _BCHSOURC As String
    
    ''' <summary>
    ''' Integer fields start at 0 in a new instance. This one is part of the three-column key, so
    ''' two new rows left at 0 with the same BACHNUMB and Billing_Type would collide.
    ''' </summary>
    Private _LNITMSEQ As Integer
    
    ''' <summary>
    ''' Date fields start at Date.MinValue, which is year 1. SQL Server DateTime accepts nothing
    ''' before 1753, so a date column left unset is rejected when the row is written. This applies
    ''' equally to STRTTIME, ENDTIME and CHANGEDATE_I.
    ''' </summary>
    Private _Transaction_Date As Date
    
    Private _EMPLOYID As String
    
    Private _CUSTNMBR As String
    
    Private _VENDORID As String
    
    ''' <summary>
    ''' Short fields map to SmallInt columns, and both cover -32768 to 32767, so any Short value
    ''' fits its column.
    ''' </summary>
    Private _NONINVEN As Short
    
    Private _Billing_Code As String
    
    Private _DECPLCUR As Short
    
    Private _DECPLQTY As Short
    
    Private _Task_Code As String
    
    Private _Project_Component As String
    
    Private _WIP_Status As Short
    
    Private _Billing_Type As Short
    
    Private _Case_Number As String
    
    Private _STRTTIME As Date
    
    Private _ENDTIME As Date
    
    ''' <summary>
    ''' Decimal fields map to Decimal(19,5) columns, which hold at most 14 digits before the point
    ''' and 5 after. A value with more places, such as 1.234567, will not read back exactly as it
    ''' was assigned.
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
    
    ''' <summary>
    ''' Byte fields map to TinyInt columns, and both range from 0 to 255. The class places no
    ''' narrower limit on these flags, so 0, 1 and 200 are all accepted.
    ''' </summary>
    Private _Send_to_Payables As Byte
    
    Private _Send_to_Receivables As Byte
    
    Private _Send_to_Payroll As Byte
    
    Private _Print_on_Invoice As Byte
    
    Private _DOCNUMBR As String
    
    Private _PAYRCORD As String
    
    Private _PAYRATE As Decimal
    
    Private _DEPRTMNT As String
    
    Private _SUTASTAT As String
    
    Private _WRKRCOMP As String
    
    Private _PONUMBER As String
    
    ''' <summary>
    ''' ORD is a plain Int column with no key, identity or uniqueness mapping, so duplicates and any
    ''' ordering among rows are left to callers.
    ''' </summary>
    Private _ORD As Integer
    
    ''' <summary>
    ''' The fourteen Account_Index_Array fields are separate columns, not an array. Code that walks
    ''' them must name each one, and adding a slot would need a new field, property and column.
    ''' </summary>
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
    
    Private _Estimated_Units As Decimal
    
    Private _Estimated_Unit_Cost As Decimal
    
    Private _Estimated_Unit_Price As Decimal
    
    Private _CHANGEDATE_I As Date
    
    Private _Change_Order_Flag As Short
    
    Private _CHANGEREASON_I As String
    
    ''' <summary>
    ''' NOTEINDX is held as a Decimal(19,5) value like the amount fields, so its equality check
    ''' compares numeric value rather than text.
    ''' </summary>
    Private _NOTEINDX As Decimal
    
    ''' <summary>
    ''' After an insert or an update, LINQ to SQL writes the database-generated identity back into
    ''' this field, because its column is mapped with AutoSync.Always.
    ''' </summary>
    Private _DEX_ROW_ID As Integer
    
    ''' <summary>
    ''' LINQ to SQL creates instances through this parameterless constructor when it materializes
    ''' query results, then fills the fields from the row. A new instance built by a caller keeps
    ''' every field at its type's default until set.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' BACHNUMB is one of three key columns. LINQ to SQL uses the key to give one instance per row
    ''' within a DataContext, and it does not support changing a key member on an entity it already
    ''' tracks. No column here sets UpdateCheck or is a version column, so by default an update
    ''' compares the original value of every column in its WHERE clause. A row changed in the
    ''' database since it was read then surfaces as a change conflict on SubmitChanges.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BACHNUMB", DbType:="Char(15) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true)>  _
    Public Property BACHNUMB() As String
        Get
            Return Me._BACHNUMB
        End Get
        Set
            ' The shared String.Equals overload is ordinal and case-sensitive, and it treats two
            ' Nothing values as equal. So abc versus ABC counts as a change. Setting AB on a row
            ' read back as AB plus 13 padding spaces also raises events and marks the row
            ' modified, even though SQL Server ignores trailing spaces when comparing.
            If ((String.Equals(Me._BACHNUMB, value) = false)) Then
                ' Notifying before the assignment lets the tracker record the value still in the
                ' field as the original. Swapping these two lines would make the new value look
                ' original, and the change could be lost from the update.
                Me.SendPropertyChanging
                Me._BACHNUMB = value
                ' The string must match the property name exactly, because bindings and listeners
                ' match PropertyChanged by name. Renaming the property without this literal
                ' silently breaks them.
                Me.SendPropertyChanged("BACHNUMB")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' BCHSOURC is a required Char(15) column outside the key, so changing it on a tracked row
    ''' produces an ordinary update of that column.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BCHSOURC", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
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
    ''' LNITMSEQ is the second key member. As an Integer it can never be Nothing, so no CanBeNull
    ''' setting is needed.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LNITMSEQ", DbType:="Int NOT NULL", IsPrimaryKey:=true)>  _
    Public Property LNITMSEQ() As Integer
        Get
            Return Me._LNITMSEQ
        End Get
        Set
            ' Value comparison means that assigning 5 to a field already holding 5 raises no
            ' events, and the row stays unmodified.
            If ((Me._LNITMSEQ = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._LNITMSEQ = value
                Me.SendPropertyChanged("LNITMSEQ")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Transaction_Date is a required DateTime column that is neither key nor database-generated,
    ''' so its value is whatever the caller last assigned.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Transaction_Date", DbType:="DateTime NOT NULL")>  _
    Public Property Transaction_Date() As Date
        Get
            Return Me._Transaction_Date
        End Get
        Set
            ' Date.Compare looks only at ticks and ignores Kind, so a Utc date and a Local date
            ' with equal ticks count as unchanged. SQL Server DateTime stores time in steps of
            ' about 3 ms. An assigned 12:00:00.001 therefore reads back as 12:00:00.000, and
            ' reassigning the original value after a reload counts as a change.
            If ((Date.Compare(Me._Transaction_Date, value) = 0)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Transaction_Date = value
                Me.SendPropertyChanged("Transaction_Date")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' EMPLOYID follows the same Char(15) pattern as CUSTNMBR and VENDORID. All three are required,
    ''' and the setters check none of them against any other table.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_EMPLOYID", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CUSTNMBR", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_VENDORID", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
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
    
    ''' <summary>
    ''' With Option Strict Off, a conversion written in this file from a wider type to Short
    ''' compiles. A caller's own setting decides whether its conversion is checked at compile time.
    ''' Either way, a value such as 40000 fails with an OverflowException before this setter runs.
    ''' </summary>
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
    ''' The setter accepts a string of any length. The 31-character limit is enforced only by the
    ''' column when the row is written.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Billing_Code", DbType:="Char(31) NOT NULL", CanBeNull:=false)>  _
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
    
    ''' <summary>
    ''' DECPLCUR and DECPLQTY are stored as given. No property in this class reads them, so the
    ''' scale of the Decimal(19,5) amounts does not change with them.
    ''' </summary>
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
    
    ''' <summary>
    ''' Task_Code and Project_Component are independent required columns, and nothing here checks
    ''' that one belongs to the other.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Task_Code", DbType:="Char(15) NOT NULL", CanBeNull:=false)>  _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Project_Component", DbType:="Char(31) NOT NULL", CanBeNull:=false)>  _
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
    ''' WIP_Status accepts any Short. The class defines no named values or allowed range for it.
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
    
    ''' <summary>
    ''' Billing_Type is the third key member. Two rows may share BACHNUMB and LNITMSEQ as long as
    ''' they differ here, so for example Billing_Type 1 and 2 with the same line sequence are
    ''' distinct rows.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Billing_Type", DbType:="SmallInt NOT NULL", IsPrimaryKey:=true)>  _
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
    ''' Case_Number is a required Char(31) column. As with the other Char fields, a value read back
    ''' is padded to the column width.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Case_Number", DbType:="Char(31) NOT NULL", CanBeNull:=false)>  _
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
    
    ''' <summary>
    ''' STRTTIME and ENDTIME are compared only with their own previous values. No setter relates the
    ''' two, so an end earlier than the start is stored as given.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_STRTTIME", DbType:="DateTime NOT NULL")>  _
    Public Property STRTTIME() As Date
        Get
            Return Me._STRTTIME
        End Get
        Set
            If ((Date.Compare(Me._STRTTIME, value) = 0)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._STRTTIME = value
                Me.SendPropertyChanged("STRTTIME")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Like STRTTIME, ENDTIME defaults to Date.MinValue and must be set to a date in SQL Server's
    ''' range before the row is written.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ENDTIME", DbType:="DateTime NOT NULL")>  _
    Public Property ENDTIME() As Date
        Get
            Return Me._ENDTIME
        End Get
        Set
            If ((Date.Compare(Me._ENDTIME, value) = 0)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ENDTIME = value
                Me.SendPropertyChanged("ENDTIME")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Decimal equality is numeric, so assigning 2.50000 over 2.5 raises no events.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UNTSTOPY", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property UNTSTOPY() As Decimal
        Get
            Return Me._UNTSTOPY
        End Get
        Set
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
    ''' No property derives from another. Hours, rates, write-off amounts and Actual_Total are
    ''' stored exactly as assigned, so any arithmetic relation between them is kept by callers, not
    ''' by this class.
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
    
    ''' <summary>
    ''' Write_Off_Time is set independently of Actual_Hours, and the class does not limit it to the
    ''' recorded hours or to a non-negative value.
    ''' </summary>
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
    
    ''' <summary>
    ''' Billing_Rate and Actual_Billing_Rate are separate columns. Changing one never updates the
    ''' other.
    ''' </summary>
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
    
    ''' <summary>
    ''' WROFAMNT is not computed from Write_Off_Time and Write_Off_Per_Hour here. Each is stored as
    ''' assigned.
    ''' </summary>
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
    ''' Actual_Total is stored, not calculated, so editing hours or rates leaves it unchanged until
    ''' a caller sets it.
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
    
    ''' <summary>
    ''' The four Send_to and Print_on flags each map a TinyInt column. Each is compared as a Byte
    ''' value, and any value from 0 to 255 is accepted.
    ''' </summary>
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
    ''' DOCNUMBR is a required Char(21) column, so an empty string is the shortest value it can
    ''' take, not Nothing.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DOCNUMBR", DbType:="Char(21) NOT NULL", CanBeNull:=false)>  _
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
    
    ''' <summary>
    ''' PAYRCORD, DEPRTMNT and WRKRCOMP share the Char(7) width, so a value longer than 7 characters
    ''' fails only when written.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PAYRCORD", DbType:="Char(7) NOT NULL", CanBeNull:=false)>  _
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
    ''' PAYRATE is a Decimal(19,5) column stored separately from UNITCOST and Billing_Rate, with no
    ''' link among them here.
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
            If ((String.Equals(Me._DEPRTMNT, value) = false)) Then
                Me.SendPropertyChanging
                Me._DEPRTMNT = value
                Me.SendPropertyChanged("DEPRTMNT")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' SUTASTAT is the narrowest column, at Char(3). A four-character value is accepted by the
    ''' setter but not by the column.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_SUTASTAT", DbType:="Char(3) NOT NULL", CanBeNull:=false)>  _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_WRKRCOMP", DbType:="Char(7) NOT NULL", CanBeNull:=false)>  _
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
    
    ''' <summary>
    ''' PONUMBER is a required Char(17) column and must hold at least an empty string before insert.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PONUMBER", DbType:="Char(17) NOT NULL", CanBeNull:=false)>  _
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
    ''' Integer comparison means that reassigning the current ORD is a no-op for change tracking.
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
    ''' Each Account_Index_Array property raises its own change events with its own name, so a
    ''' tracker or binding sees each slot as a separate column.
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
    ''' Account_Index_Array_14 is the last slot. Code that walks the slots by number must stop at
    ''' 14, because no further column exists.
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
    ''' Estimated_Units, Estimated_Unit_Cost and Estimated_Unit_Price are stored independently of
    ''' the actual quantities and rates. The class keeps no relation between estimate and actual.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Estimated_Units", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property Estimated_Units() As Decimal
        Get
            Return Me._Estimated_Units
        End Get
        Set
            If ((Me._Estimated_Units = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Estimated_Units = value
                Me.SendPropertyChanged("Estimated_Units")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Estimated_Unit_Cost", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property Estimated_Unit_Cost() As Decimal
        Get
            Return Me._Estimated_Unit_Cost
        End Get
        Set
            If ((Me._Estimated_Unit_Cost = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Estimated_Unit_Cost = value
                Me.SendPropertyChanged("Estimated_Unit_Cost")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Estimated_Unit_Price", DbType:="Decimal(19,5) NOT NULL")>  _
    Public Property Estimated_Unit_Price() As Decimal
        Get
            Return Me._Estimated_Unit_Price
        End Get
        Set
            If ((Me._Estimated_Unit_Price = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Estimated_Unit_Price = value
                Me.SendPropertyChanged("Estimated_Unit_Price")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' CHANGEDATE_I is not set automatically when Change_Order_Flag or CHANGEREASON_I changes.
    ''' Callers must assign it themselves, and it too must be a date in SQL Server's range.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CHANGEDATE_I", DbType:="DateTime NOT NULL")>  _
    Public Property CHANGEDATE_I() As Date
        Get
            Return Me._CHANGEDATE_I
        End Get
        Set
            If ((Date.Compare(Me._CHANGEDATE_I, value) = 0)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._CHANGEDATE_I = value
                Me.SendPropertyChanged("CHANGEDATE_I")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Change_Order_Flag accepts any Short, and setting it triggers no other property.
    ''' </summary>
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
    ''' CHANGEREASON_I is a required Char(31) column, so a row without a reason still needs an empty
    ''' string rather than Nothing.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CHANGEREASON_I", DbType:="Char(31) NOT NULL", CanBeNull:=false)>  _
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
    ''' NOTEINDX is required like every other column, so it is written as 0 when never set.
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
    ''' DEX_ROW_ID is generated by the database and is not part of the key, so LINQ to SQL leaves it
    ''' out of inserts. AutoSync.Always reads the value back after each insert and update, so any
    ''' value a caller assigns before insert is replaced by the database's.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DEX_ROW_ID", AutoSync:=AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=true)>  _
    Public Property DEX_ROW_ID() As Integer
        Get
            Return Me._DEX_ROW_ID
        End Get
        Set
            ' The setter follows the same pattern as the others. A value the caller gives a new
            ' row is not used for the identity column.
            If ((Me._DEX_ROW_ID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._DEX_ROW_ID = value
                Me.SendPropertyChanged("DEX_ROW_ID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' A DataContext subscribes to PropertyChanging on entities it tracks. Without subscribers the
    ''' setters still work, but nothing records original values.
    ''' </summary>
    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    ''' <summary>
    ''' PropertyChanged carries the real property name, unlike PropertyChanging, so listeners that
    ''' need to know which column changed must use this event.
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' PropertyChangingEvent is the hidden delegate field that Visual Basic creates for the event.
    ''' It is Nothing when no handler is attached, and then nothing is raised. An override that
    ''' stops raising the event breaks change tracking for every property.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    ''' <summary>
    ''' A new argument object is built per call so that each event carries its own name. The Nothing
    ''' check means an instance with no listeners, such as one not attached to a DataContext or a
    ''' binding, allocates nothing on edits.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
