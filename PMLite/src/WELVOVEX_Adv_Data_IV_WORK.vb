' Maps one row of the dbo.WELVOVEX_Adv_Data_IV_WORK table to an object that LINQ to SQL can read,
' track and write. Each column is a private field behind a public property. Every setter first
' checks whether the value really changed. When it has, the setter raises PropertyChanging before
' the field is written and PropertyChanged after it, so a DataContext attached to these events
' learns which rows to update. The primary key combines BACHNUMB and LNITMSEQ, and DEX_ROW_ID is
' filled in by the database rather than by callers.
#Region "Option Statements"

Option Strict On
Option Explicit On
Option Infer Off

#End Region

#Region "Imports Statements"

Imports System.ComponentModel
Imports System.Data.Linq.Mapping

#End Region

''' <summary>
''' The Table attribute binds the class to its table, and each Column attribute below names the
''' private field LINQ to SQL reads and writes directly. The class has no association members, so
''' every instance stands alone. Being Friend, it can only be used inside this assembly.
''' </summary>
<Table(Name:="dbo.WELVOVEX_Adv_Data_IV_WORK")> _
Friend Class WELVOVEX_Adv_Data_IV_WORK
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' One shared, immutable argument object serves every PropertyChanging event on every instance,
    ''' so setters allocate nothing for that event. Its empty property name tells listeners only
    ''' that the object is about to change, not which property.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' BACHNUMB and LNITMSEQ together form the composite primary key. A row's identity therefore
    ''' depends on both fields, and two instances with the same pair stand for the same row.
    ''' </summary>
    Private _BACHNUMB As String
    Private _LNITMSEQ As Integer
    Private _Case_Number As String
    Private _CUSTNMBR As String
    Private _Task_Code As String
    Private _Project_Component As String
    ''' <summary>
    ''' Each Short field maps to a SmallInt column, so it holds -32768 to 32767. The setters store
    ''' any value in that range as it comes, with no further check.
    ''' </summary>
    Private _Billing_Type As Short
    Private _NONINVEN As Short
    Private _Billing_Code As String
    Private _DECPLCUR As Short
    Private _DECPLQTY As Short
    ''' <summary>
    ''' The Decimal fields map to fixed-scale SQL decimals. .NET Decimal can carry more fraction
    ''' digits in memory than the column keeps, so a value read back after saving can differ from
    ''' the one assigned.
    ''' </summary>
    Private _QUANTITY As Decimal
    Private _UNITCOST As Decimal
    Private _Billing_Rate As Decimal
    Private _Overhead_Application_Met As Short
    Private _OverHead_Code As String
    Private _Overhead_Rate As Decimal
    Private _Overhead_Amount As Decimal
    ''' <summary>
    ''' A Date field starts at Date.MinValue on a new instance. That is earlier than the first day
    ''' SQL Server's DateTime type accepts, so it must be set before the row is inserted.
    ''' </summary>
    Private _Transaction_Date As Date
    ''' <summary>
    ''' Byte fields map to TinyInt columns and hold 0 to 255.
    ''' </summary>
    Private _Modified As Byte
    Private _PSTGSTUS As Short
    Private _Send_to_Receivables As Byte
    ''' <summary>
    ''' The fourteen account index values are separate Integer columns, not an array. Each has its
    ''' own property and its own change notification, and none is indexed or looped over here.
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
    Private _LOCNCODE As String
    ''' <summary>
    ''' NOTEINDX is held as a Decimal with five fraction digits, matching its column type, even
    ''' though only the setter's equality test touches its value here.
    ''' </summary>
    Private _NOTEINDX As Decimal
    ''' <summary>
    ''' DEX_ROW_ID stays zero on a new instance until the database assigns it (see its Column
    ''' attribute).
    ''' </summary>
    Private _DEX_ROW_ID As Integer

    ''' <summary>
    ''' Leaves every field at its type default: strings are Nothing, numbers are zero and the date
    ''' is Date.MinValue. Every string column is declared NOT NULL with CanBeNull set to False, so
    ''' callers fill each string property before the row is inserted.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub


#Region "Columns"
    ''' <summary>
    ''' A Char(15) column pads stored values with trailing spaces up to 15 characters. A value read
    ''' back as "B1" followed by 13 spaces is therefore not equal to "B1", and assigning "B1" to it
    ''' counts as a change and raises both events.
    ''' </summary>
    <Column(Storage:="_BACHNUMB", DbType:="Char(15) NOT NULL", CanBeNull:=False, IsPrimaryKey:=True)> _
    Public Property BACHNUMB() As String
        Get
            Return Me._BACHNUMB
        End Get
        Set(ByVal value As String)
            ' The shared String.Equals accepts Nothing on either side without throwing, and
            ' compares ordinally and case-sensitively. For example, Nothing against "" is a
            ' change, and "abc" against "ABC" is a change.
            If Not String.Equals(Me._BACHNUMB, value) Then
                ' Changing must fire while the field still holds the old value, so a listener can
                ' capture the value before the write. Changed fires only after the new value is
                ' stored.
                Me.SendPropertyChanging()
                Me._BACHNUMB = value
                Me.SendPropertyChanged("BACHNUMB")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This is the second half of the composite key. Because Integer is a value type, the attribute
    ''' needs no CanBeNull setting. Changing it on a tracked instance changes which row the object
    ''' stands for.
    ''' </summary>
    <Column(Storage:="_LNITMSEQ", DbType:="Int NOT NULL", IsPrimaryKey:=True)> _
    Public Property LNITMSEQ() As Integer
        Get
            Return Me._LNITMSEQ
        End Get
        Set(ByVal value As Integer)
            ' This reads as plain inequality. When the value is equal, both events are skipped, so
            ' assigning the current value again leaves the row untouched by change tracking.
            If ((Me._LNITMSEQ = value) = False) Then
                Me.SendPropertyChanging()
                Me._LNITMSEQ = value
                Me.SendPropertyChanged("LNITMSEQ")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Char(31) padding applies here as it does for BACHNUMB, so a shorter value that was read back
    ''' compares unequal to its unpadded form.
    ''' </summary>
    <Column(Storage:="_Case_Number", DbType:="Char(31) NOT NULL", CanBeNull:=False)> _
    Public Property Case_Number() As String
        Get
            Return Me._Case_Number
        End Get
        Set(ByVal value As String)
            If Not String.Equals(Me._Case_Number, value) Then
                Me.SendPropertyChanging()
                Me._Case_Number = value
                Me.SendPropertyChanged("Case_Number")
            End If
        End Set
    End Property

    <Column(Storage:="_CUSTNMBR", DbType:="Char(15) NOT NULL", CanBeNull:=False)> _
    Public Property CUSTNMBR() As String
        Get
            Return Me._CUSTNMBR
        End Get
        Set(ByVal value As String)
            If Not String.Equals(Me._CUSTNMBR, value) Then
                Me.SendPropertyChanging()
                Me._CUSTNMBR = value
                Me.SendPropertyChanged("CUSTNMBR")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Task_Code is a Char(15) column and uses the same ordinal, padding-sensitive comparison in
    ''' its setter.
    ''' </summary>
    <Column(Storage:="_Task_Code", DbType:="Char(15) NOT NULL", CanBeNull:=False)> _
    Public Property Task_Code() As String
        Get
            Return Me._Task_Code
        End Get
        Set(ByVal value As String)
            If Not String.Equals(Me._Task_Code, value) Then
                Me.SendPropertyChanging()
                Me._Task_Code = value
                Me.SendPropertyChanged("Task_Code")
            End If
        End Set
    End Property

    <Column(Storage:="_Project_Component", DbType:="Char(31) NOT NULL", CanBeNull:=False)> _
    Public Property Project_Component() As String
        Get
            Return Me._Project_Component
        End Get
        Set(ByVal value As String)
            If Not String.Equals(Me._Project_Component, value) Then
                Me.SendPropertyChanging()
                Me._Project_Component = value
                Me.SendPropertyChanged("Project_Component")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The setter takes any Short without checking it against allowed codes. What a given number
    ''' means is not decided in this class.
    ''' </summary>
    <Column(Storage:="_Billing_Type", DbType:="SmallInt NOT NULL")> _
    Public Property Billing_Type() As Short
        Get
            Return Me._Billing_Type
        End Get
        Set(ByVal value As Short)
            If ((Me._Billing_Type = value) = False) Then
                Me.SendPropertyChanging()
                Me._Billing_Type = value
                Me.SendPropertyChanged("Billing_Type")
            End If
        End Set
    End Property

    <Column(Storage:="_NONINVEN", DbType:="SmallInt NOT NULL")> _
    Public Property NONINVEN() As Short
        Get
            Return Me._NONINVEN
        End Get
        Set(ByVal value As Short)
            If ((Me._NONINVEN = value) = False) Then
                Me.SendPropertyChanging()
                Me._NONINVEN = value
                Me.SendPropertyChanged("NONINVEN")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Billing_Code is a Char(31) column, and its comparison follows the same rules as the other
    ''' string setters.
    ''' </summary>
    <Column(Storage:="_Billing_Code", DbType:="Char(31) NOT NULL", CanBeNull:=False)> _
    Public Property Billing_Code() As String
        Get
            Return Me._Billing_Code
        End Get
        Set(ByVal value As String)
            If Not String.Equals(Me._Billing_Code, value) Then
                Me.SendPropertyChanging()
                Me._Billing_Code = value
                Me.SendPropertyChanged("Billing_Code")
            End If
        End Set
    End Property

    ''' <summary>
    ''' DECPLCUR is stored exactly as assigned. Nothing in this class rounds QUANTITY, UNITCOST or
    ''' any other amount by it.
    ''' </summary>
    <Column(Storage:="_DECPLCUR", DbType:="SmallInt NOT NULL")> _
    Public Property DECPLCUR() As Short
        Get
            Return Me._DECPLCUR
        End Get
        Set(ByVal value As Short)
            If ((Me._DECPLCUR = value) = False) Then
                Me.SendPropertyChanging()
                Me._DECPLCUR = value
                Me.SendPropertyChanged("DECPLCUR")
            End If
        End Set
    End Property

    ''' <summary>
    ''' DECPLQTY, like DECPLCUR, is only stored and reported. No property in this class reads it.
    ''' </summary>
    <Column(Storage:="_DECPLQTY", DbType:="SmallInt NOT NULL")> _
    Public Property DECPLQTY() As Short
        Get
            Return Me._DECPLQTY
        End Get
        Set(ByVal value As Short)
            If ((Me._DECPLQTY = value) = False) Then
                Me.SendPropertyChanging()
                Me._DECPLQTY = value
                Me.SendPropertyChanged("DECPLQTY")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Decimal(19,5) keeps 14 digits before the point and 5 after. Assigning 1.234567 holds all six
    ''' fraction digits in memory, but the column keeps only five.
    ''' </summary>
    <Column(Storage:="_QUANTITY", DbType:="Decimal(19,5) NOT NULL")> _
    Public Property QUANTITY() As Decimal
        Get
            Return Me._QUANTITY
        End Get
        Set(ByVal value As Decimal)
            ' Decimal equality is numeric, so 2.5 and 2.50000 are equal. Changing only the scale
            ' raises no events and marks nothing for update.
            If ((Me._QUANTITY = value) = False) Then
                Me.SendPropertyChanging()
                Me._QUANTITY = value
                Me.SendPropertyChanged("QUANTITY")
            End If
        End Set
    End Property

    <Column(Storage:="_UNITCOST", DbType:="Decimal(19,5) NOT NULL")> _
    Public Property UNITCOST() As Decimal
        Get
            Return Me._UNITCOST
        End Get
        Set(ByVal value As Decimal)
            If ((Me._UNITCOST = value) = False) Then
                Me.SendPropertyChanging()
                Me._UNITCOST = value
                Me.SendPropertyChanged("UNITCOST")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Billing_Rate has the same Decimal(19,5) limits as QUANTITY and UNITCOST. Nothing in this
    ''' class computes it from the other amounts.
    ''' </summary>
    <Column(Storage:="_Billing_Rate", DbType:="Decimal(19,5) NOT NULL")> _
    Public Property Billing_Rate() As Decimal
        Get
            Return Me._Billing_Rate
        End Get
        Set(ByVal value As Decimal)
            If ((Me._Billing_Rate = value) = False) Then
                Me.SendPropertyChanging()
                Me._Billing_Rate = value
                Me.SendPropertyChanged("Billing_Rate")
            End If
        End Set
    End Property

    <Column(Storage:="_Overhead_Application_Met", DbType:="SmallInt NOT NULL")> _
    Public Property Overhead_Application_Met() As Short
        Get
            Return Me._Overhead_Application_Met
        End Get
        Set(ByVal value As Short)
            If ((Me._Overhead_Application_Met = value) = False) Then
                Me.SendPropertyChanging()
                Me._Overhead_Application_Met = value
                Me.SendPropertyChanged("Overhead_Application_Met")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The mapped field name uses a capital H in OverHead_Code, and the property name and the name
    ''' passed to SendPropertyChanged match it exactly. Listeners that filter on property names must
    ''' use this spelling.
    ''' </summary>
    <Column(Storage:="_OverHead_Code", DbType:="Char(31) NOT NULL", CanBeNull:=False)> _
    Public Property OverHead_Code() As String
        Get
            Return Me._OverHead_Code
        End Get
        Set(ByVal value As String)
            If Not String.Equals(Me._OverHead_Code, value) Then
                Me.SendPropertyChanging()
                Me._OverHead_Code = value
                Me.SendPropertyChanged("OverHead_Code")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other Decimal columns, Decimal(19,7) keeps 7 fraction digits and 12 integer
    ''' digits. A rate such as 0.1234567 fits here in full, but would lose its last two digits in a
    ''' (19,5) column.
    ''' </summary>
    <Column(Storage:="_Overhead_Rate", DbType:="Decimal(19,7) NOT NULL")> _
    Public Property Overhead_Rate() As Decimal
        Get
            Return Me._Overhead_Rate
        End Get
        Set(ByVal value As Decimal)
            If ((Me._Overhead_Rate = value) = False) Then
                Me.SendPropertyChanging()
                Me._Overhead_Rate = value
                Me.SendPropertyChanged("Overhead_Rate")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Overhead_Amount is stored independently. Nothing in this class multiplies Overhead_Rate by
    ''' any quantity or cost to derive it.
    ''' </summary>
    <Column(Storage:="_Overhead_Amount", DbType:="Decimal(19,5) NOT NULL")> _
    Public Property Overhead_Amount() As Decimal
        Get
            Return Me._Overhead_Amount
        End Get
        Set(ByVal value As Decimal)
            If ((Me._Overhead_Amount = value) = False) Then
                Me.SendPropertyChanging()
                Me._Overhead_Amount = value
                Me.SendPropertyChanged("Overhead_Amount")
            End If
        End Set
    End Property

    ''' <summary>
    ''' DateTime maps to a SQL Server type with coarser time precision than .NET Date. A value
    ''' written and read back can differ in its smallest fractions of a second.
    ''' </summary>
    <Column(Storage:="_Transaction_Date", DbType:="DateTime NOT NULL")> _
    Public Property Transaction_Date() As Date
        Get
            Return Me._Transaction_Date
        End Get
        Set(ByVal value As Date)
            ' Date equality compares ticks. Two values that differ only in their Kind setting but
            ' have the same ticks count as equal and raise no events.
            If ((Me._Transaction_Date = value) = False) Then
                Me.SendPropertyChanging()
                Me._Transaction_Date = value
                Me.SendPropertyChanged("Transaction_Date")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Modified is an ordinary TinyInt column set by callers. It is unrelated to the change
    ''' notifications this class raises.
    ''' </summary>
    <Column(Storage:="_Modified", DbType:="TinyInt NOT NULL")> _
    Public Property Modified() As Byte
        Get
            Return Me._Modified
        End Get
        Set(ByVal value As Byte)
            If ((Me._Modified = value) = False) Then
                Me.SendPropertyChanging()
                Me._Modified = value
                Me.SendPropertyChanged("Modified")
            End If
        End Set
    End Property

    <Column(Storage:="_PSTGSTUS", DbType:="SmallInt NOT NULL")> _
    Public Property PSTGSTUS() As Short
        Get
            Return Me._PSTGSTUS
        End Get
        Set(ByVal value As Short)
            If ((Me._PSTGSTUS = value) = False) Then
                Me.SendPropertyChanging()
                Me._PSTGSTUS = value
                Me.SendPropertyChanged("PSTGSTUS")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Send_to_Receivables is stored as a Byte from 0 to 255. The class gives no meaning to any
    ''' particular value.
    ''' </summary>
    <Column(Storage:="_Send_to_Receivables", DbType:="TinyInt NOT NULL")> _
    Public Property Send_to_Receivables() As Byte
        Get
            Return Me._Send_to_Receivables
        End Get
        Set(ByVal value As Byte)
            If ((Me._Send_to_Receivables = value) = False) Then
                Me.SendPropertyChanging()
                Me._Send_to_Receivables = value
                Me.SendPropertyChanged("Send_to_Receivables")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This and the thirteen properties after it repeat one pattern, each with its own field and
    ''' its own property name in the notification. A change to one index never raises events for the
    ''' others.
    ''' </summary>
    <Column(Storage:="_Account_Index_Array_1", DbType:="Int NOT NULL")> _
    Public Property Account_Index_Array_1() As Integer
        Get
            Return Me._Account_Index_Array_1
        End Get
        Set(ByVal value As Integer)
            If ((Me._Account_Index_Array_1 = value) = False) Then
                Me.SendPropertyChanging()
                Me._Account_Index_Array_1 = value
                Me.SendPropertyChanged("Account_Index_Array_1")
            End If
        End Set
    End Property

    <Column(Storage:="_Account_Index_Array_2", DbType:="Int NOT NULL")> _
    Public Property Account_Index_Array_2() As Integer
        Get
            Return Me._Account_Index_Array_2
        End Get
        Set(ByVal value As Integer)
            If ((Me._Account_Index_Array_2 = value) = False) Then
                Me.SendPropertyChanging()
                Me._Account_Index_Array_2 = value
                Me.SendPropertyChanged("Account_Index_Array_2")
            End If
        End Set
    End Property

    <Column(Storage:="_Account_Index_Array_3", DbType:="Int NOT NULL")> _
    Public Property Account_Index_Array_3() As Integer
        Get
            Return Me._Account_Index_Array_3
        End Get
        Set(ByVal value As Integer)
            If ((Me._Account_Index_Array_3 = value) = False) Then
                Me.SendPropertyChanging()
                Me._Account_Index_Array_3 = value
                Me.SendPropertyChanged("Account_Index_Array_3")
            End If
        End Set
    End Property

    <Column(Storage:="_Account_Index_Array_4", DbType:="Int NOT NULL")> _
    Public Property Account_Index_Array_4() As Integer
        Get
            Return Me._Account_Index_Array_4
        End Get
        Set(ByVal value As Integer)
            If ((Me._Account_Index_Array_4 = value) = False) Then
                Me.SendPropertyChanging()
                Me._Account_Index_Array_4 = value
                Me.SendPropertyChanged("Account_Index_Array_4")
            End If
        End Set
    End Property

    <Column(Storage:="_Account_Index_Array_5", DbType:="Int NOT NULL")> _
    Public Property Account_Index_Array_5() As Integer
        Get
            Return Me._Account_Index_Array_5
        End Get
        Set(ByVal value As Integer)
            If ((Me._Account_Index_Array_5 = value) = False) Then
                Me.SendPropertyChanging()
                Me._Account_Index_Array_5 = value
                Me.SendPropertyChanged("Account_Index_Array_5")
            End If
        End Set
    End Property

    <Column(Storage:="_Account_Index_Array_6", DbType:="Int NOT NULL")> _
    Public Property Account_Index_Array_6() As Integer
        Get
            Return Me._Account_Index_Array_6
        End Get
        Set(ByVal value As Integer)
            If ((Me._Account_Index_Array_6 = value) = False) Then
                Me.SendPropertyChanging()
                Me._Account_Index_Array_6 = value
                Me.SendPropertyChanged("Account_Index_Array_6")
            End If
        End Set
    End Property

    <Column(Storage:="_Account_Index_Array_7", DbType:="Int NOT NULL")> _
    Public Property Account_Index_Array_7() As Integer
        Get
            Return Me._Account_Index_Array_7
        End Get
        Set(ByVal value As Integer)
            If ((Me._Account_Index_Array_7 = value) = False) Then
                Me.SendPropertyChanging()
                Me._Account_Index_Array_7 = value
                Me.SendPropertyChanged("Account_Index_Array_7")
            End If
        End Set
    End Property

    <Column(Storage:="_Account_Index_Array_8", DbType:="Int NOT NULL")> _
    Public Property Account_Index_Array_8() As Integer
        Get
            Return Me._Account_Index_Array_8
        End Get
        Set(ByVal value As Integer)
            If ((Me._Account_Index_Array_8 = value) = False) Then
                Me.SendPropertyChanging()
                Me._Account_Index_Array_8 = value
                Me.SendPropertyChanged("Account_Index_Array_8")
            End If
        End Set
    End Property

    <Column(Storage:="_Account_Index_Array_9", DbType:="Int NOT NULL")> _
    Public Property Account_Index_Array_9() As Integer
        Get
            Return Me._Account_Index_Array_9
        End Get
        Set(ByVal value As Integer)
            If ((Me._Account_Index_Array_9 = value) = False) Then
                Me.SendPropertyChanging()
                Me._Account_Index_Array_9 = value
                Me.SendPropertyChanged("Account_Index_Array_9")
            End If
        End Set
    End Property

    <Column(Storage:="_Account_Index_Array_10", DbType:="Int NOT NULL")> _
    Public Property Account_Index_Array_10() As Integer
        Get
            Return Me._Account_Index_Array_10
        End Get
        Set(ByVal value As Integer)
            If ((Me._Account_Index_Array_10 = value) = False) Then
                Me.SendPropertyChanging()
                Me._Account_Index_Array_10 = value
                Me.SendPropertyChanged("Account_Index_Array_10")
            End If
        End Set
    End Property

    <Column(Storage:="_Account_Index_Array_11", DbType:="Int NOT NULL")> _
    Public Property Account_Index_Array_11() As Integer
        Get
            Return Me._Account_Index_Array_11
        End Get
        Set(ByVal value As Integer)
            If ((Me._Account_Index_Array_11 = value) = False) Then
                Me.SendPropertyChanging()
                Me._Account_Index_Array_11 = value
                Me.SendPropertyChanged("Account_Index_Array_11")
            End If
        End Set
    End Property

    <Column(Storage:="_Account_Index_Array_12", DbType:="Int NOT NULL")> _
    Public Property Account_Index_Array_12() As Integer
        Get
            Return Me._Account_Index_Array_12
        End Get
        Set(ByVal value As Integer)
            If ((Me._Account_Index_Array_12 = value) = False) Then
                Me.SendPropertyChanging()
                Me._Account_Index_Array_12 = value
                Me.SendPropertyChanged("Account_Index_Array_12")
            End If
        End Set
    End Property

    <Column(Storage:="_Account_Index_Array_13", DbType:="Int NOT NULL")> _
    Public Property Account_Index_Array_13() As Integer
        Get
            Return Me._Account_Index_Array_13
        End Get
        Set(ByVal value As Integer)
            If ((Me._Account_Index_Array_13 = value) = False) Then
                Me.SendPropertyChanging()
                Me._Account_Index_Array_13 = value
                Me.SendPropertyChanged("Account_Index_Array_13")
            End If
        End Set
    End Property

    <Column(Storage:="_Account_Index_Array_14", DbType:="Int NOT NULL")> _
    Public Property Account_Index_Array_14() As Integer
        Get
            Return Me._Account_Index_Array_14
        End Get
        Set(ByVal value As Integer)
            If ((Me._Account_Index_Array_14 = value) = False) Then
                Me.SendPropertyChanging()
                Me._Account_Index_Array_14 = value
                Me.SendPropertyChanged("Account_Index_Array_14")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Char(11) padding applies as it does for the other Char columns, so a short code read back
    ''' carries trailing spaces.
    ''' </summary>
    <Column(Storage:="_LOCNCODE", DbType:="Char(11) NOT NULL", CanBeNull:=False)> _
    Public Property LOCNCODE() As String
        Get
            Return Me._LOCNCODE
        End Get
        Set(ByVal value As String)
            If Not String.Equals(Me._LOCNCODE, value) Then
                Me.SendPropertyChanging()
                Me._LOCNCODE = value
                Me.SendPropertyChanged("LOCNCODE")
            End If
        End Set
    End Property

    ''' <summary>
    ''' A Decimal(19,5) column holds this value. The setter compares it numerically, like every
    ''' other Decimal property in this class.
    ''' </summary>
    <Column(Storage:="_NOTEINDX", DbType:="Decimal(19,5) NOT NULL")> _
    Public Property NOTEINDX() As Decimal
        Get
            Return Me._NOTEINDX
        End Get
        Set(ByVal value As Decimal)
            If ((Me._NOTEINDX = value) = False) Then
                Me.SendPropertyChanging()
                Me._NOTEINDX = value
                Me.SendPropertyChanged("NOTEINDX")
            End If
        End Set
    End Property

    ''' <summary>
    ''' IsDbGenerated keeps LINQ to SQL from sending this column on insert. AutoSync.Always makes it
    ''' read the database value back after each insert and update, so a value assigned through the
    ''' public setter is replaced by the generated one.
    ''' </summary>
    <Column(Storage:="_DEX_ROW_ID", AutoSync:=AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=True)> _
    Public Property DEX_ROW_ID() As Integer
        Get
            Return Me._DEX_ROW_ID
        End Get
        Set(ByVal value As Integer)
            ' Refreshing the value from the database goes through the field named in Storage
            ' rather than this setter, so that refresh raises no events.
            If ((Me._DEX_ROW_ID = value) = False) Then
                Me.SendPropertyChanging()
                Me._DEX_ROW_ID = value
                Me.SendPropertyChanged("DEX_ROW_ID")
            End If
        End Set
    End Property

#End Region


    ''' <summary>
    ''' Visual Basic backs each event with a hidden delegate field, PropertyChangingEvent and
    ''' PropertyChangedEvent. The two Send methods below test those fields.
    ''' </summary>
    Public Event PropertyChanging As Global.System.ComponentModel.PropertyChangingEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Every setter calls this before it writes its field. Because it is Overridable, a derived
    ''' class can intercept or extend the notification. It passes the shared empty-name argument
    ''' instead of the property's name.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        ' This skips raising the event when no handler is attached. RaiseEvent already does
        ' nothing in that case, so the check only makes that path explicit.
        If (Not (PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Every setter calls this after it writes its field, passing the property name as a literal.
    ''' That literal must match the property exactly, or listeners keyed on names will miss the
    ''' change.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Not (PropertyChangedEvent) Is Nothing) Then
            ' A new argument object is created on each call because, unlike the changing argument,
            ' it carries the specific property name.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
