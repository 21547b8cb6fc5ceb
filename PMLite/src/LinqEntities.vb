' Defines two LINQ to SQL entity classes, each mapping one row of a SQL Server table through
' TableAttribute and ColumnAttribute, so a DataContext can query, track and save them. Every
' mapped column is backed by a private field named in the attribute's Storage, and the DataContext
' writes that field directly when it loads a row, so loading raises no events. Every property
' setter follows the same order: compare with the stored value, call SendPropertyChanging, assign
' the field, then call SendPropertyChanged with the property name. The changing notification lets
' the DataContext's change tracker copy the original values before the field is overwritten. The
' changed notification serves data binding and any other listeners.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

''' <summary>
''' Maps one row of dbo.SOLRONOR00100. Friend keeps the class inside this assembly. Setters raise
''' their events only when the value actually differs.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.SOLRONOR00100")> _
Friend Class SOLRONOR_Case_MSTR
    Inherits Object
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' One instance is shared by every SOLRONOR_Case_MSTR object and reused for every
    ''' PropertyChanging event, so raising that event allocates nothing. Because its property name
    ''' is empty, a listener learns that the entity is about to change but not which column. That is
    ''' enough for the LINQ to SQL change tracker, which only needs to copy the original values at
    ''' that moment.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' This and the fields below are the Storage targets of the column attributes, and LINQ to SQL
    ''' fills them straight from the data reader. Code that writes a field directly instead of going
    ''' through its property skips both notifications, so the change tracker does not see the edit.
    ''' </summary>
    Private _Case_Number As String

    Private _Cause_Number As String

    Private _Case_Type As String

    ''' <summary>
    ''' Held as Short to match the SmallInt column, so any value from -32768 to 32767 round-trips
    ''' without conversion.
    ''' </summary>
    Private _PROJSTATUS As Short

    ''' <summary>
    ''' Byte matches TinyInt exactly, since both range from 0 to 255; 0 is also what a freshly
    ''' constructed object holds.
    ''' </summary>
    Private _INACTIVE As Byte

    Private _CUSTNMBR As String

    Private _Task_Code As String

    Private _Project_Component As String

    Private _DSCRIPTN As String

    Private _Court As String

    Private _Presiding_Judge As String

    Private _COUNTY As String

    Private _OpponentAttrnyName As String

    Private _Opponent_Attrny_Address_ As String

    Private _Opposing_Party_Name As String

    Private _Opposing_Party_Address_C As String

    ''' <summary>
    ''' Decimal fields for Decimal(19,5) columns. VB Decimal holds more digits than the five decimal
    ''' places the database keeps, so digits past the fifth are not preserved once the row is saved
    ''' and reloaded.
    ''' </summary>
    Private _Estimated_Cost As Decimal

    Private _Estimated_Settlement As Decimal

    Private _MXINVAMT As Decimal

    Private _Maximum_Billed_Amount As Decimal

    Private _MXWROFAM As Decimal

    Private _LTD_Billings As Decimal

    Private _Retainer_Billed As Decimal

    Private _CB_Contigent_Case As Byte

    Private _Contingency_Rate As Short

    ''' <summary>
    ''' Unlike the other Decimal fields in this class, this one maps to Decimal(19,7), so seven
    ''' decimal places survive storage rather than five.
    ''' </summary>
    Private _Overhead_Rate As Decimal

    Private _OverHead_Code As String

    ''' <summary>
    ''' These are fourteen separate Int columns, numbered 1 to 14, each with its own field and
    ''' property. Nothing here indexes them as an array, so code that walks them must name each
    ''' property in turn.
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

    Private _NOTEINDX As Decimal

    ''' <summary>
    ''' A new object holds DateTime.MinValue here, which lies below the lowest value a SQL Server
    ''' datetime column accepts. A new row therefore needs this set before it is inserted.
    ''' </summary>
    Private _CREATDDT As DateTime

    Private _CRUSRID As String

    ''' <summary>
    ''' The database identity fills this field; the DEX_ROW_ID property's mapping controls how the
    ''' value comes back into it.
    ''' </summary>
    Private _DEX_ROW_ID As Integer

    ''' <summary>
    ''' LINQ to SQL builds entities through a parameterless constructor and then fills their fields
    ''' from a row. Every field starts at its type default, so the string columns hold Nothing until
    ''' they are set.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' This is the only primary-key column of this mapping. The DataContext keys its identity cache
    ''' on it, so two queries that return the same Case_Number yield the same object. LINQ to SQL
    ''' refuses a changed key on an object it already tracks when changes are submitted.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Case_Number", DbType:="Char(31) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true)> _
    Public Property Case_Number() As String
        Get
            Return Me._Case_Number
        End Get
        Set

            ' The shared String.Equals overload accepts Nothing on either side and compares
            ' ordinally, case included. Nothing to Nothing raises no events, while "ab" to "AB"
            ' counts as a change. Text read from this Char(31) column arrives padded with trailing
            ' spaces to the column width, so assigning the same text unpadded is also seen as a
            ' change.
            If (String.Equals(Me._Case_Number, value) = false) Then
                ' This call must run before the assignment, because the change tracker copies the
                ' entity's current values when the event fires. Raised afterwards, it would record
                ' the new value as the original, and the generated UPDATE would find no difference
                ' for this column.
                Me.SendPropertyChanging
                Me._Case_Number = value
                ' The literal must match the property name exactly, because listeners such as data
                ' binding match on it. Renaming the property without changing this string leaves
                ' bound controls stale.
                Me.SendPropertyChanged("Case_Number")
            End If

        End Set
    End Property

    ''' <summary>
    ''' The column is NOT NULL and the mapping says CanBeNull false, yet the setter stores Nothing
    ''' without complaint. A null here therefore surfaces only when the row is written.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Cause_Number", DbType:="Char(21) NOT NULL", CanBeNull:=false)> _
    Public Property Cause_Number() As String
        Get
            Return Me._Cause_Number
        End Get
        Set

            If (String.Equals(Me._Cause_Number, value) = false) Then
                Me.SendPropertyChanging
                Me._Cause_Number = value
                Me.SendPropertyChanged("Cause_Number")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Case_Type", DbType:="Char(15) NOT NULL", CanBeNull:=false)> _
    Public Property Case_Type() As String
        Get
            Return Me._Case_Type
        End Get
        Set

            If (String.Equals(Me._Case_Type, value) = false) Then
                Me.SendPropertyChanging
                Me._Case_Type = value
                Me.SendPropertyChanged("Case_Type")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PROJSTATUS", DbType:="SmallInt NOT NULL")> _
    Public Property PROJSTATUS() As Short
        Get
            Return Me._PROJSTATUS
        End Get
        Set

            ' (a = value) = false is the same test as a <> value. Value types compare by value, so
            ' assigning the number already stored raises no events.
            If ((Me._PROJSTATUS = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._PROJSTATUS = value
                Me.SendPropertyChanged("PROJSTATUS")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_INACTIVE", DbType:="TinyInt NOT NULL")> _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CUSTNMBR", DbType:="Char(15) NOT NULL", CanBeNull:=false)> _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Task_Code", DbType:="Char(15) NOT NULL", CanBeNull:=false)> _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Project_Component", DbType:="Char(31) NOT NULL", CanBeNull:=false)> _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DSCRIPTN", DbType:="Char(31) NOT NULL", CanBeNull:=false)> _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Court", DbType:="Char(31) NOT NULL", CanBeNull:=false)> _
    Public Property Court() As String
        Get
            Return Me._Court
        End Get
        Set

            If (String.Equals(Me._Court, value) = false) Then
                Me.SendPropertyChanging
                Me._Court = value
                Me.SendPropertyChanged("Court")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Presiding_Judge", DbType:="Char(31) NOT NULL", CanBeNull:=false)> _
    Public Property Presiding_Judge() As String
        Get
            Return Me._Presiding_Judge
        End Get
        Set

            If (String.Equals(Me._Presiding_Judge, value) = false) Then
                Me.SendPropertyChanging
                Me._Presiding_Judge = value
                Me.SendPropertyChanged("Presiding_Judge")
            End If

        End Set
    End Property

    ''' <summary>
    ''' Char(61) is the widest string column in this class. Longer text is not trimmed here and
    ''' reaches the database as it is.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_COUNTY", DbType:="Char(61) NOT NULL", CanBeNull:=false)> _
    Public Property COUNTY() As String
        Get
            Return Me._COUNTY
        End Get
        Set

            If (String.Equals(Me._COUNTY, value) = false) Then
                Me.SendPropertyChanging
                Me._COUNTY = value
                Me.SendPropertyChanged("COUNTY")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OpponentAttrnyName", DbType:="Char(45) NOT NULL", CanBeNull:=false)> _
    Public Property OpponentAttrnyName() As String
        Get
            Return Me._OpponentAttrnyName
        End Get
        Set

            If (String.Equals(Me._OpponentAttrnyName, value) = false) Then
                Me.SendPropertyChanging
                Me._OpponentAttrnyName = value
                Me.SendPropertyChanged("OpponentAttrnyName")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Opponent_Attrny_Address_", DbType:="Char(21) NOT NULL", CanBeNull:=false)> _
    Public Property Opponent_Attrny_Address_() As String
        Get
            Return Me._Opponent_Attrny_Address_
        End Get
        Set

            If (String.Equals(Me._Opponent_Attrny_Address_, value) = false) Then
                Me.SendPropertyChanging
                Me._Opponent_Attrny_Address_ = value
                Me.SendPropertyChanged("Opponent_Attrny_Address_")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Opposing_Party_Name", DbType:="Char(31) NOT NULL", CanBeNull:=false)> _
    Public Property Opposing_Party_Name() As String
        Get
            Return Me._Opposing_Party_Name
        End Get
        Set

            If (String.Equals(Me._Opposing_Party_Name, value) = false) Then
                Me.SendPropertyChanging
                Me._Opposing_Party_Name = value
                Me.SendPropertyChanged("Opposing_Party_Name")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Opposing_Party_Address_C", DbType:="Char(21) NOT NULL", CanBeNull:=false)> _
    Public Property Opposing_Party_Address_C() As String
        Get
            Return Me._Opposing_Party_Address_C
        End Get
        Set

            If (String.Equals(Me._Opposing_Party_Address_C, value) = false) Then
                Me.SendPropertyChanging
                Me._Opposing_Party_Address_C = value
                Me.SendPropertyChanged("Opposing_Party_Address_C")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Estimated_Cost", DbType:="Decimal(19,5) NOT NULL")> _
    Public Property Estimated_Cost() As Decimal
        Get
            Return Me._Estimated_Cost
        End Get
        Set

            ' Decimal equality ignores scale, so replacing 100.5 with 100.50 counts as equal and
            ' raises nothing, even though the trailing zeros differ.
            If ((Me._Estimated_Cost = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Estimated_Cost = value
                Me.SendPropertyChanged("Estimated_Cost")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Estimated_Settlement", DbType:="Decimal(19,5) NOT NULL")> _
    Public Property Estimated_Settlement() As Decimal
        Get
            Return Me._Estimated_Settlement
        End Get
        Set

            If ((Me._Estimated_Settlement = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Estimated_Settlement = value
                Me.SendPropertyChanged("Estimated_Settlement")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MXINVAMT", DbType:="Decimal(19,5) NOT NULL")> _
    Public Property MXINVAMT() As Decimal
        Get
            Return Me._MXINVAMT
        End Get
        Set

            If ((Me._MXINVAMT = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._MXINVAMT = value
                Me.SendPropertyChanged("MXINVAMT")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Maximum_Billed_Amount", DbType:="Decimal(19,5) NOT NULL")> _
    Public Property Maximum_Billed_Amount() As Decimal
        Get
            Return Me._Maximum_Billed_Amount
        End Get
        Set

            If ((Me._Maximum_Billed_Amount = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Maximum_Billed_Amount = value
                Me.SendPropertyChanged("Maximum_Billed_Amount")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_MXWROFAM", DbType:="Decimal(19,5) NOT NULL")> _
    Public Property MXWROFAM() As Decimal
        Get
            Return Me._MXWROFAM
        End Get
        Set

            If ((Me._MXWROFAM = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._MXWROFAM = value
                Me.SendPropertyChanged("MXWROFAM")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LTD_Billings", DbType:="Decimal(19,5) NOT NULL")> _
    Public Property LTD_Billings() As Decimal
        Get
            Return Me._LTD_Billings
        End Get
        Set

            If ((Me._LTD_Billings = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._LTD_Billings = value
                Me.SendPropertyChanged("LTD_Billings")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Retainer_Billed", DbType:="Decimal(19,5) NOT NULL")> _
    Public Property Retainer_Billed() As Decimal
        Get
            Return Me._Retainer_Billed
        End Get
        Set

            If ((Me._Retainer_Billed = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Retainer_Billed = value
                Me.SendPropertyChanged("Retainer_Billed")
            End If

        End Set
    End Property

    ''' <summary>
    ''' This TinyInt column is held as a Byte, and the setter treats it as a plain number, so any
    ''' value from 0 to 255 is accepted, not only 0 and 1.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CB_Contigent_Case", DbType:="TinyInt NOT NULL")> _
    Public Property CB_Contigent_Case() As Byte
        Get
            Return Me._CB_Contigent_Case
        End Get
        Set

            If ((Me._CB_Contigent_Case = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._CB_Contigent_Case = value
                Me.SendPropertyChanged("CB_Contigent_Case")
            End If

        End Set
    End Property

    ''' <summary>
    ''' Short for a SmallInt column. No range or meaning is checked here beyond what Short itself
    ''' allows.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Contingency_Rate", DbType:="SmallInt NOT NULL")> _
    Public Property Contingency_Rate() As Short
        Get
            Return Me._Contingency_Rate
        End Get
        Set

            If ((Me._Contingency_Rate = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Contingency_Rate = value
                Me.SendPropertyChanged("Contingency_Rate")
            End If

        End Set
    End Property

    ''' <summary>
    ''' Seven decimal places are kept here, so 0.12345678 is compared in full by the setter but
    ''' reaches the database with only seven digits after the point.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Overhead_Rate", DbType:="Decimal(19,7) NOT NULL")> _
    Public Property Overhead_Rate() As Decimal
        Get
            Return Me._Overhead_Rate
        End Get
        Set

            If ((Me._Overhead_Rate = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._Overhead_Rate = value
                Me.SendPropertyChanged("Overhead_Rate")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_OverHead_Code", DbType:="Char(31) NOT NULL", CanBeNull:=false)> _
    Public Property OverHead_Code() As String
        Get
            Return Me._OverHead_Code
        End Get
        Set

            If (String.Equals(Me._OverHead_Code, value) = false) Then
                Me.SendPropertyChanging
                Me._OverHead_Code = value
                Me.SendPropertyChanged("OverHead_Code")
            End If

        End Set
    End Property

    ''' <summary>
    ''' Each Account_Index_Array property below repeats this pattern with its own field and name.
    ''' Adding another would need a field, a Storage name and a notification string that all agree.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Account_Index_Array_1", DbType:="Int NOT NULL")> _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Account_Index_Array_2", DbType:="Int NOT NULL")> _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Account_Index_Array_3", DbType:="Int NOT NULL")> _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Account_Index_Array_4", DbType:="Int NOT NULL")> _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Account_Index_Array_5", DbType:="Int NOT NULL")> _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Account_Index_Array_6", DbType:="Int NOT NULL")> _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Account_Index_Array_7", DbType:="Int NOT NULL")> _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Account_Index_Array_8", DbType:="Int NOT NULL")> _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Account_Index_Array_9", DbType:="Int NOT NULL")> _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Account_Index_Array_10", DbType:="Int NOT NULL")> _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Account_Index_Array_11", DbType:="Int NOT NULL")> _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Account_Index_Array_12", DbType:="Int NOT NULL")> _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Account_Index_Array_13", DbType:="Int NOT NULL")> _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Account_Index_Array_14", DbType:="Int NOT NULL")> _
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
    ''' Uses the same Decimal(19,5) mapping and by-value comparison as the amount columns above.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NOTEINDX", DbType:="Decimal(19,5) NOT NULL")> _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CREATDDT", DbType:="DateTime NOT NULL")> _
    Public Property CREATDDT() As DateTime
        Get
            Return Me._CREATDDT
        End Get
        Set

            ' DateTime equality compares ticks only, so two values for the same instant with a
            ' different Kind count as equal and raise nothing.
            If ((Me._CREATDDT = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._CREATDDT = value
                Me.SendPropertyChanged("CREATDDT")
            End If

        End Set
    End Property

    ''' <summary>
    ''' Stored as plain Char(15) text; the setter only compares and notifies.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CRUSRID", DbType:="Char(15) NOT NULL", CanBeNull:=false)> _
    Public Property CRUSRID() As String
        Get
            Return Me._CRUSRID
        End Get
        Set

            If (String.Equals(Me._CRUSRID, value) = false) Then
                Me.SendPropertyChanging
                Me._CRUSRID = value
                Me.SendPropertyChanged("CRUSRID")
            End If

        End Set
    End Property

    ''' <summary>
    ''' IsDbGenerated makes LINQ to SQL leave this column out of INSERT statements and let the
    ''' IDENTITY assign it. AutoSync.Always then reads the value back after inserts and updates into
    ''' _DEX_ROW_ID, so anything assigned before insertion is replaced. This column is not part of
    ''' the primary key, so it has no role in the identity cache.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DEX_ROW_ID", AutoSync:=AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=true)> _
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

    ''' <summary>
    ''' The DataContext subscribes to this event once it tracks the object. SendPropertyChanging
    ''' raises it with the shared empty-name args.
    ''' </summary>
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    ''' <summary>
    ''' Raised after each real change, with the property's name. Handlers run synchronously inside
    ''' the setter, so an exception in a handler escapes from the property assignment after the
    ''' field has already changed.
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' PropertyChangingEvent is the backing delegate that Visual Basic creates for the event, and
    ''' testing it skips RaiseEvent when nobody listens. The method is Overridable, so a derived
    ''' class can add behaviour around raising the event.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If

    End Sub

    ''' <summary>
    ''' A new PropertyChangedEventArgs is allocated per call, but only when a handler is attached,
    ''' because the args are built inside the Nothing check.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If

    End Sub

End Class

''' <summary>
''' Maps one row of dbo.SOLRONOR50202, using the same field, setter and notification pattern as
''' SOLRONOR_Case_MSTR. Its primary key spans six columns: BACHNUMB, INVCNMBR, RCRDTYPE, VCHNUMWK,
''' Case_Number and LNITMSEQ. The DataContext identifies a row only by all six together, so two rows
''' that differ only in LNITMSEQ are separate objects.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.SOLRONOR50202")> _
Friend Class SOLRONOR_Payables_DTL_WORK
    Inherits Object
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' This class has its own shared instance, separate from the one in SOLRONOR_Case_MSTR, reused
    ''' for every PropertyChanging event its objects raise.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _BACHNUMB As String

    Private _INVCNMBR As String

    Private _RCRDTYPE As Short

    Private _VCHNUMWK As String

    ''' <summary>
    ''' Same Char(31) width as Case_Number in SOLRONOR_Case_MSTR. These mappings declare no
    ''' association between the two tables, so matching rows must be joined by value in queries.
    ''' </summary>
    Private _Case_Number As String

    ''' <summary>
    ''' This is the last key column, and nothing here assigns it. Callers creating several lines
    ''' with the other five key values equal must give each line a distinct number to keep the rows
    ''' distinct.
    ''' </summary>
    Private _LNITMSEQ As Integer

    Private _ERROR As Short

    Private _DEX_ROW_ID As Integer

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' This is the first of the six key columns. LINQ to SQL refuses a change to any key member of
    ''' an object it tracks when changes are submitted, so a row with a different key needs a new
    ''' object.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_BACHNUMB", DbType:="Char(15) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true)> _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_INVCNMBR", DbType:="Char(21) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true)> _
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

    ''' <summary>
    ''' This key column is held as Short and compared by value. On a fresh object, assigning 0
    ''' matches the default and raises nothing.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_RCRDTYPE", DbType:="SmallInt NOT NULL", IsPrimaryKey:=true)> _
    Public Property RCRDTYPE() As Short
        Get
            Return Me._RCRDTYPE
        End Get
        Set

            If ((Me._RCRDTYPE = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._RCRDTYPE = value
                Me.SendPropertyChanged("RCRDTYPE")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_VCHNUMWK", DbType:="Char(17) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true)> _
    Public Property VCHNUMWK() As String
        Get
            Return Me._VCHNUMWK
        End Get
        Set

            If (String.Equals(Me._VCHNUMWK, value) = false) Then
                Me.SendPropertyChanging
                Me._VCHNUMWK = value
                Me.SendPropertyChanged("VCHNUMWK")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Case_Number", DbType:="Char(31) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true)> _
    Public Property Case_Number() As String
        Get
            Return Me._Case_Number
        End Get
        Set

            ' The comparison is ordinal and case-sensitive, so "C1" and "c1" are different values
            ' here, even if the database collation treats them as the same key.
            If (String.Equals(Me._Case_Number, value) = false) Then
                Me.SendPropertyChanging
                Me._Case_Number = value
                Me.SendPropertyChanged("Case_Number")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_LNITMSEQ", DbType:="Int NOT NULL", IsPrimaryKey:=true)> _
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
    ''' Error is a reserved word in Visual Basic, so the property name is bracketed. Name:="ERROR"
    ''' gives the column name explicitly instead of leaving LINQ to SQL to take it from the member.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="ERROR", Storage:="_ERROR", DbType:="SmallInt NOT NULL")> _
    Public Property [ERROR]() As Short
        Get
            Return Me._ERROR
        End Get
        Set

            If ((Me._ERROR = value)  _
                        = false) Then
                ' The empty parentheses change nothing; this is the same call the other setters
                ' make without them.
                Me.SendPropertyChanging()
                Me._ERROR = value
                ' Listeners receive "ERROR" without brackets, which is the member's actual name.
                Me.SendPropertyChanged("ERROR")
            End If

        End Set
    End Property

    ''' <summary>
    ''' The same database-assigned identity as in SOLRONOR_Case_MSTR, and outside the composite key.
    ''' After SubmitChanges inserts the row, AutoSync.Always copies the generated number into
    ''' _DEX_ROW_ID.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_DEX_ROW_ID", AutoSync:=AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=true)> _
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

    ''' <summary>
    ''' This is the same event pair as in SOLRONOR_Case_MSTR, implemented separately because the two
    ''' classes share no base type.
    ''' </summary>
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' This is identical to the helper in SOLRONOR_Case_MSTR, so any change to the notification
    ''' logic must be made in both classes.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If

    End Sub

    ''' <summary>
    ''' This runs only after the field holds the new value, so a handler that reads the property
    ''' sees the updated value.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If

    End Sub

End Class
