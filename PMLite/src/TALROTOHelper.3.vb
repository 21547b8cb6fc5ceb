Imports alsaZo.ErrorHandler
Imports System.ComponentModel
''' <summary>
''' Wraps a PM voucher detail record of the TALROTO_Voucher_DTL table.
''' </summary>
<ComClass()> _
Public Class TALROTOHelper
    Implements ICloneable
    Implements IDisposable
    Implements INotifyPropertyChanging
    Implements INotifyPropertyChanged

#Region "Private Variables"
    Private _keyfields() As String
    Private _connclass As Connection
    Private _db As CompanyDataDataContext
    ''' <summary>
    ''' This one shared instance, with an empty property name, is sent with every PropertyChanging
    ''' event. Listeners learn that a change is coming, but not which property.
    ''' </summary>
    Private Shared ReadOnly emptyChangingEventArgs As New PropertyChangingEventArgs(String.Empty)
#End Region
    ''' <summary>
    ''' Every read first lengthens the stored array by one slot and keeps the existing entries. On a
    ''' fresh object the first read gives length 1, the second length 2, and so on.
    ''' </summary>
    Friend Property Keyfields As String()
        Get
            If IsNothing(Me._keyfields) Then
                Me._keyfields = New String(0) {}
            Else
                ReDim Preserve Me._keyfields(Me._keyfields.Length)
            End If


            Return Me._keyfields
        End Get
        Set(ByVal value As String())
            ' This resize does not last, because the next line replaces the array with value.
            ' Assigning Nothing makes the next read start again at length 1.
            If IsNothing(Me._keyfields) Then
                Me._keyfields = New String(0) {}
            Else
                ReDim Preserve Me._keyfields(Me._keyfields.Length)
            End If
            Me._keyfields = value
        End Set
    End Property

    ''' <summary>
    ''' Handles the Clone/Duplication of the Connection Object which is built to handle MS Dynamics GP.
    ''' </summary>
    ''' <value>Connection</value>
    ''' <returns>Returns Connection that is same as the original with possible different memory space.</returns>
    Public Property ConnCls() As Connection
        Get
            Return Me._connclass
        End Get
        Set(ByVal value As Connection)
            Me._connclass = value
        End Set
    End Property

    ''' <summary>
    ''' Set by getRecordByLineSeq and updateRecordByLineSeq: 0 after success, 18 when no row matches
    ''' the keys, and 9 when an exception was thrown.
    ''' </summary>
    Private _lastdberror As Integer
    ''' <summary>
    ''' Captures the last error that hit against the db class and caches the value.
    ''' </summary>
    ''' <value>Integer</value>
    ''' <returns>Returns integer value that should be mapped to a table within the class that contains the PMLite errors.</returns>
    Public Property LastDBError() As Integer
        Get
            Return Me._lastdberror
        End Get
        Set(ByVal value As Integer)
            Me._lastdberror = value
        End Set
    End Property

    ''' <summary>
    ''' Because class that provides the frame work for the object only wraps around the object and the data access
    ''' they should be one and the same. Because you should only work with one open DB Connection at a time within
    ''' a single transaction.
    ''' </summary>
    ''' <value>Class defined within App_Code Folder and manually created from DBML Template CompanyData.</value>
    ''' <returns>Class defined within App_Code Project Folder and defined by the Company Data Data Context 
    ''' Template CompanyData.dbml LinQtoSQL template.</returns>
    Friend Property CompanyDataContext As CompanyDataDataContext
        Get
            Return Me._db
        End Get
        Set(ByVal value As CompanyDataDataContext)
            Me._db = value
        End Set
    End Property
    ''' <summary>
    ''' Starts as an empty record, so CopyToBuffer can fill it before anything has been loaded.
    ''' </summary>
    Private _rljcrecord As New TALROTO_Voucher_DTL
    ''' <summary>
    ''' The LINQ to SQL row that CopyToBuffer writes the wrapper properties into and CopyFromBuffer
    ''' reads them back from.
    ''' </summary>
    Friend Property TALROTORecord() As TALROTO_Voucher_DTL
        Get
            Return Me._rljcrecord
        End Get
        Set(ByVal value As TALROTO_Voucher_DTL)
            Me._rljcrecord = value
        End Set
    End Property

#Region "Properties support TALROTOHelper and INotify property"
    ''' <summary>
    ''' Every property in this region follows one pattern. The setter raises PropertyChanging,
    ''' stores the value, then raises PropertyChanged with the property name, and it does nothing
    ''' when the new value equals the old one.
    ''' </summary>
    Private _VCHRNMBR As String
    ''' <summary>Voucher Number Field</summary>
    ''' <value>String</value>
    ''' <returns>String</returns>
    ''' <remarks>This field is characterised as the Voucher Number field in the TALROTO_Voucher_DTL table.</remarks>
    Public Property VCHRNMBR() As String
        Get
            Return Me._VCHRNMBR
        End Get
        Set(ByVal value As String)
            ' String.Equals is ordinal and case-sensitive, and Nothing equals only Nothing.
            ' Switching between Nothing and an empty string therefore raises both events.
            If String.Equals(Me._VCHRNMBR, value) = False Then
                Me.SendPropertyChanging()
                Me._VCHRNMBR = value
                Me.SendPropertyChanged("VCHRNMBR")
            End If
        End Set
    End Property

    Private _CNTRLTYP As Short
    ''' <summary>Control Type</summary>
    ''' <value>Short</value>
    ''' <returns>Short</returns>
    ''' <remarks>Field that is characterised as the control type field in the TALROTO_Voucher_DTL table.</remarks>
    Public Property CNTRLTYP() As Short
        Get
            Return Me._CNTRLTYP
        End Get
        Set(ByVal value As Short)
            If (Me._CNTRLTYP = value) = False Then
                Me.SendPropertyChanging()
                Me._CNTRLTYP = value
                Me.SendPropertyChanged("CNTRLTYP")
            End If
        End Set
    End Property

    Private _CALLEDBY As Short
    ''' <summary>Code for called by option.</summary>
    ''' <value>SHORT INT</value>
    ''' <returns>SHORT INT</returns>
    ''' <remarks>Code for EDI or Manual.</remarks>
    Public Property CALLEDBY() As Short
        Get
            Return Me._CALLEDBY
        End Get
        Set(ByVal value As Short)
            If (Me._CALLEDBY = value) = False Then
                Me.SendPropertyChanging()
                Me._CALLEDBY = value
                Me.SendPropertyChanged("CALLEDBY")
            End If
        End Set
    End Property

    Dim _Billing_Type As Short
    ''' <summary>This field sores the billing type for the TALROTO record. It is not a field within the TALROTO record. It is a field on the PM General Entry screen.</summary>
    ''' <value>Value from 1 to 5. The choices are customized.</value>
    ''' <returns>Value from 1 to 5.</returns>
    ''' <remarks>This is a field that is expected to be populated in the PM General Entry screen on the Checkbook Processing tab. This column will contain the value for the drop down list Billing Type on the General Entry screen.</remarks>
    Public Property Billing_Type() As Short
        Get
            Return Me._Billing_Type
        End Get
        Set(ByVal value As Short)
            If (Me._Billing_Type = value) = False Then
                Me.SendPropertyChanging()
                Me._Billing_Type = value
                Me.SendPropertyChanged("Billing_Type")
            End If
        End Set
    End Property

    Private _SEQNUMBR As Integer
    ''' <summary>Value representing the vendors record number within the database.</summary>
    ''' <value>Value greater than 0 and typically incremented.</value>
    ''' <returns>Value greater than 0</returns>
    ''' <remarks>Should be a valid numerical ordinal.</remarks>
    Public Property SEQNUMBR() As Integer
        Get
            Return Me._SEQNUMBR
        End Get
        Set(ByVal value As Integer)
            If (Me._SEQNUMBR = value) = False Then
                Me.SendPropertyChanging()
                Me._SEQNUMBR = value
                Me.SendPropertyChanged("SEQNUMBR")
            End If
        End Set
    End Property

    Private _DSTSQNUM As Integer
    ''' <summary>Destination Sequence Number.</summary>
    ''' <value>Default to a valid value between 1 and 32768</value>
    ''' <returns>Between 1 and 32768</returns>
    ''' <remarks>Value is the vendors record to track which split taxes occured on a different record than the original voucher.</remarks>
    Public Property DSTSQNUM() As Integer
        Get
            Return Me._DSTSQNUM
        End Get
        Set(ByVal value As Integer)
            If (Me._DSTSQNUM = value) = False Then
                Me.SendPropertyChanging()
                Me._DSTSQNUM = value
                Me.SendPropertyChanged("DSTSQNUM")
            End If
        End Set
    End Property

    Private _LNITMSEQ As Integer
    ''' <summary>Represents the seqence number for the line item.</summary>
    ''' <value>Value from 1 to 16383.</value>
    ''' <returns>Value from 1 to 16383.</returns>
    ''' <remarks>The same name as the matching field within the Dynamics GP Table PM10000 payables table.</remarks>
    Public Property LNITMSEQ() As Integer
        Get
            Return Me._LNITMSEQ
        End Get
        Set(ByVal value As Integer)
            If (Me._LNITMSEQ = value) = False Then
                Me.SendPropertyChanging()
                Me._LNITMSEQ = value
                Me.SendPropertyChanged("LNITMSEQ")
            End If
        End Set
    End Property

    Private _GLPOSTDT As Date
    ''' <summary>The GLPostDate</summary>
    ''' <value>DateTime</value>
    ''' <returns>GLPostDate</returns>
    ''' <remarks>All orders will use this date in all fields that require this value.</remarks>
    Public Property GLPOSTDT() As Date
        Get
            Return Me._GLPOSTDT
        End Get
        Set(ByVal value As Date)
            If (Me._GLPOSTDT = value) = False Then
                Me.SendPropertyChanging()
                Me._GLPOSTDT = value
                Me.SendPropertyChanged("GLPOSTDT")
            End If
        End Set
    End Property

    Private _OverRideGLPostDate As Byte
    ''' <summary>Value to see if they want to override the date that currently exists on the Order PM record.</summary>
    ''' <value>Byte</value>
    ''' <returns>Byte</returns>
    ''' <remarks>May be 0, 1 or 2.</remarks>
    Public Property OverRideGLPostDate() As Byte
        Get
            Return Me._OverRideGLPostDate
        End Get
        Set(ByVal value As Byte)
            If (Me._OverRideGLPostDate = value) = False Then
                Me.SendPropertyChanging()
                Me._OverRideGLPostDate = value
                Me.SendPropertyChanged("OverRideGLPostDate")
            End If
        End Set
    End Property

    Dim _VNDDOCNM As String
    ''' <summary>This field sores the vendor document number for the TALROTO record. The record itself is the PM Voucher Detail record. It is a field on the PM General Entry screen.</summary>
    ''' <value>Validated upto 30 characters.</value>
    ''' <returns>Validated upto 30 characters.</returns>
    ''' <remarks>This is a field that is expected to be populated in the PM General Entry screen on the Checkbook Processing tab. This column will contain the value for the Vendor Document Nmbr.</remarks>
    Public Property VNDDOCNM() As String
        Get
            Return Me._VNDDOCNM
        End Get
        Set(ByVal value As String)
            If String.Equals(Me._VNDDOCNM, value) = False Then
                Me.SendPropertyChanging()
                Me._VNDDOCNM = value
                Me.SendPropertyChanged("VNDDOCNM")
            End If
        End Set
    End Property

    Private _Case_Number As String
    ''' <summary>Holds the value of the Case Number desired.</summary>
    ''' <value>Holds a String just like the Control in GP.</value>
    ''' <returns>Returns the value of the Case Number Desired.</returns>
    ''' <remarks>Returns any Case Numbers that have Expense set to Yes.</remarks>
    Public Property Case_Number() As String
        Get
            Return Me._Case_Number
        End Get
        Set(ByVal value As String)
            If String.Equals(Me._Case_Number, value) = False Then
                Me.SendPropertyChanging()
                Me._Case_Number = value
                Me.SendPropertyChanged("Case_Number")
            End If
        End Set
    End Property

    Private _Task_Code As String
    ''' <summary>Holds the value of the Task Code desired.</summary>
    ''' <value>Holds a String just like the Control in GP.</value>
    ''' <returns>Returns the Task Code that is in GP and related to Time and Expense</returns>
    Public Property Task_Code() As String
        Get
            Return Me._Task_Code
        End Get
        Set(ByVal value As String)
            If String.Equals(Me._Task_Code, value) = False Then
                Me.SendPropertyChanging()
                Me._Task_Code = value
                Me.SendPropertyChanged("Task_Code")
            End If
        End Set
    End Property

    Private _Project_Component As String
    ''' <summary>Holds the value of the Project Component desired.</summary>
    ''' <value>Holds a String just like the Control in GP.</value>
    ''' <returns>Returns the Project Component Code that is in GP and related to Time and Expense</returns>
    Public Property Project_Component() As String
        Get
            Return Me._Project_Component
        End Get
        Set(ByVal value As String)
            If String.Equals(Me._Project_Component, value) = False Then
                Me.SendPropertyChanging()
                Me._Project_Component = value
                Me.SendPropertyChanged("Project_Component")
            End If
        End Set
    End Property

    Private _PONUMBER As String
    ''' <summary>Holds the value of the Purchase order number desired.</summary>
    ''' <value>Holds a String just like the Control in GP.</value>
    ''' <returns>Returns the value of the Purchase order number Desired.</returns>
    ''' <remarks>Returns any Purchase order numbers that are in the system.</remarks>
    Public Property PONUMBER() As String
        Get
            Return Me._PONUMBER
        End Get
        Set(ByVal value As String)
            If String.Equals(Me._PONUMBER, value) = False Then
                Me.SendPropertyChanging()
                Me._PONUMBER = value
                Me.SendPropertyChanged("PONUMBER")
            End If
        End Set
    End Property

    Private _DEPRTMNT As String
    ''' <summary>Holds the value of the department desired.</summary>
    ''' <value>Holds a String just like the Control in GP.</value>
    ''' <returns>Returns the value of the Department Desired.</returns>
    ''' <remarks>Returns any department that is in the system.</remarks>
    Public Property DEPRTMNT() As String
        Get
            Return Me._DEPRTMNT
        End Get
        Set(ByVal value As String)
            If String.Equals(Me._DEPRTMNT, value) = False Then
                Me.SendPropertyChanging()
                Me._DEPRTMNT = value
                Me.SendPropertyChanged("DEPRTMNT")
            End If
        End Set
    End Property

    Private _NONINVEN As Short
    ''' <summary>Code for NonInventory Option</summary>
    ''' <value>SHORT INT</value>
    ''' <returns>SHORT INT</returns>
    ''' <remarks>Returns if the code is a Non-Inventory Item.</remarks>
    Public Property NONINVEN() As Short
        Get
            Return Me._NONINVEN
        End Get
        Set(ByVal value As Short)
            If (Me._NONINVEN = value) = False Then
                Me.SendPropertyChanging()
                Me._NONINVEN = value
                Me.SendPropertyChanged("NONINVEN")
            End If
        End Set
    End Property

    Dim _Billing_Code As String
    ''' <summary>This field sores the billing code for the TALROTO record. It is not a field within the TALROTO record. It is a field on the PM General Entry screen.</summary>
    ''' <value>Validated upto 30 characters.</value>
    ''' <returns>Validated upto 30 characters.</returns>
    ''' <remarks>This is a field that is expected to be populated in the PM General Entry screen on the Checkbook Processing tab. This field is dependent on the Billing Type field.</remarks>
    Public Property Billing_Code() As String
        Get
            Return Me._Billing_Code
        End Get
        Set(ByVal value As String)
            If String.Equals(Me._Billing_Code, value) = False Then
                Me.SendPropertyChanging()
                Me._Billing_Code = value
                Me.SendPropertyChanged("Billing_Code")
            End If
        End Set
    End Property

    Private _DSCRIPTN As String
    ''' <summary>Returns the details of the Order information.</summary>
    ''' <value>Validated upto 30 characters.</value>
    ''' <returns>Validated upto 30 characters.</returns>
    Public Property DSCRIPTN() As String
        Get
            Return Me._DSCRIPTN
        End Get
        Set(ByVal value As String)
            If String.Equals(Me._DSCRIPTN, value) = False Then
                Me.SendPropertyChanging()
                Me._DSCRIPTN = value
                Me.SendPropertyChanged("DSCRIPTN")
            End If
        End Set
    End Property

    Private _AMNTOPST As Decimal
    ''' <summary>Represents the AmountToPost for the Order record.</summary>
    ''' <value>Represents the decimal value possible from the GP table PM10000 for AmountToPost.</value>
    ''' <returns>Returns the decimal value possible from the GP table PM10000 for AmountToPost.</returns>
    ''' <remarks>Represents the value you have reduced or deferred in the General Entry screen.</remarks>
    Public Property AMNTOPST() As Decimal
        Get
            Return Me._AMNTOPST
        End Get
        Set(ByVal value As Decimal)
            If (Me._AMNTOPST = value) = False Then
                Me.SendPropertyChanging()
                Me._AMNTOPST = value
                Me.SendPropertyChanged("AMNTOPST")
            End If
        End Set
    End Property

    Private _QUANTITY As Decimal
    ''' <summary>Represents the Quanity Amount.</summary>
    ''' <value>Represents the Quantity Amount.</value>
    ''' <returns>Returns the decimal value possible from the GP table PM10000 for Quantity.</returns>
    ''' <remarks>Represents the Quantity.</remarks>
    Public Property QUANTITY() As Decimal
        Get
            Return Me._QUANTITY
        End Get
        Set(ByVal value As Decimal)
            If (Me._QUANTITY = value) = False Then
                Me.SendPropertyChanging()
                Me._QUANTITY = value
                Me.SendPropertyChanged("QUANTITY")
            End If
        End Set
    End Property

    Private _ACTINDX As Integer
    ''' <summary>Represents the Account Index for the TALROTO record.</summary>
    ''' <value>Represents a 4 byte integer value gotten from the AccountIndex Table within GP.</value>
    ''' <returns>Represents a 4 byte integer value gotten from the AccountIndex Table within GP.</returns>
    ''' <remarks>Account Index</remarks>
    Public Property ACTINDX() As Integer
        Get
            Return Me._ACTINDX
        End Get
        Set(ByVal value As Integer)
            If (Me._ACTINDX = value) = False Then
                Me.SendPropertyChanging()
                Me._ACTINDX = value
                Me.SendPropertyChanged("ACTINDX")
            End If
        End Set
    End Property

    Private _Original_Line_Sequence As Integer
    ''' <summary>Represents the Original Line Sequence for the TALROTO record.
    ''' </summary>
    ''' <value>Integer</value>
    ''' <returns>Integer</returns>
    ''' <remarks>This value represents the original line item for this TALROTO record. This will be the original line item this record appears under in the Detail Activity window within GP Payables Management General Entry window. </remarks>
    Public Property Original_Line_Sequence() As Integer
        Get
            Return Me._Original_Line_Sequence
        End Get
        Set(ByVal value As Integer)
            If (Me._Original_Line_Sequence = value) = False Then
                Me.SendPropertyChanging()
                Me._Original_Line_Sequence = value
                Me.SendPropertyChanged("Original_Line_Sequence")
            End If
        End Set
    End Property


    Private _CB_ShowVendorToggle As Byte
    ''' <summary>Represents if this record was SHOW Vendor checked or not when the voucher was entered.</summary>
    ''' <value>Byte</value>
    ''' <returns>Byte</returns>
    ''' <remarks>Represents if the ShowVendor toggle is on or not.</remarks>
    Public Property CB_ShowVendorToggle() As Byte
        Get
            Return Me._CB_ShowVendorToggle
        End Get
        Set(ByVal value As Byte)
            If (Me._CB_ShowVendorToggle = value) = False Then
                Me.SendPropertyChanging()
                Me._CB_ShowVendorToggle = value
                Me.SendPropertyChanged("CB_ShowVendorToggle")
            End If
        End Set
    End Property

    Private _DEX_ROW_ID As Integer
    ''' <summary>Row identifier of the record.</summary>
    ''' <returns>Returns Integer type</returns>
    Public Property DEX_ROW_ID() As Integer
        Get
            Return Me._DEX_ROW_ID
        End Get
        Set(ByVal value As Integer)
            If (Me._DEX_ROW_ID = value) = False Then
                Me.SendPropertyChanging()
                Me._DEX_ROW_ID = value
                Me.SendPropertyChanged("DEX_ROW_ID")
            End If
        End Set
    End Property
#End Region

#Region "INotify Interface"

    ''' <summary>
    ''' These events are declared Friend, so code outside this assembly reaches them only through
    ''' the INotifyPropertyChanging and INotifyPropertyChanged interfaces.
    ''' </summary>
    Friend Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Friend Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub SendPropertyChanging()
        ' Checks the delegate field VB keeps for the event, so nothing is raised when no handler
        ' is attached.
        If Not Me.PropertyChangingEvent Is Nothing Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Each raise allocates new event args carrying the property name, unlike the shared args used
    ''' for PropertyChanging.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If Not Me.PropertyChangedEvent Is Nothing Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub


#End Region


    Public Function getNextLineSequenceNumber() As Integer
        Dim connLocal As New Connection
        ' Works through its own Connection, built from Me.ConnCls.Clone. The Finally block
        ' disposes it whether or not the lookup succeeds.
        connLocal.ConnCls = Me.ConnCls.Clone
        Dim conObj As Connection = connLocal

        Dim intLinesequence As Integer = Nothing
        Try
            Using db As New CompanyDataDataContext
                conObj.dbConnect(db)
                Dim dfs As New deferrals.Deferrals(False)
                dfs.ConnClass = Me.ConnCls
                dfs.CompanyDataContext = db
                intLinesequence = db.getNextKeyLineSequenceNumber
                ' A result of 0 is returned as 1, so the first line gets sequence 1 rather than 0.
                If intLinesequence = 0 Then
                    intLinesequence = 1
                End If
                db.Connection.Close()
            End Using
            Return intLinesequence
        Catch ex As Exception
            Throw ex
        Finally
            conObj.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Looks up the line by the current VCHRNMBR, CNTRLTYP, SEQNUMBR and LNITMSEQ values, so these
    ''' four must be set before the call. DSTSQNUM is not part of the lookup.
    ''' </summary>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1062:ValidateArgumentsOfPublicMethods")> _
        Public Sub getRecordByLineSeq()
        Dim connLocal As New Connection
        connLocal.ConnCls = Me.ConnCls.Clone
        Dim conObj As Connection = connLocal

        Try
            Using db As New CompanyDataDataContext
                conObj.dbConnect(db)
                Dim getRecord = From record In db.getTALROTOVoucherDetails(Me.VCHRNMBR, Me.CNTRLTYP, Me.SEQNUMBR, Me.LNITMSEQ) Select record
                If getRecord.Count > 0 Then
                    ' SingleOrDefault throws when more than one row matches the keys, and that
                    ' ends in LastDBError 9.
                    SharedCode.SharedObjects.cloneProperties(getRecord.SingleOrDefault, Me.TALROTORecord)
                    Me.CopyFromBuffer()
                    Me.LastDBError = 0
                Else
                    Me.LastDBError = 18
                End If
                db.Connection.Close()
            End Using
        Catch ex As Exception
            ' The code is set before the exception is rethrown, so a caller that catches it can
            ' still read 9.
            Me.LastDBError = 9
            Throw ex
        Finally
            conObj.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Saves the current property values onto every row that matches the same four lookup keys. The
    ''' columns named by CaptureKeyFields are never written, so each row keeps the keys it was found
    ''' by.
    ''' </summary>
    Public Sub updateRecordByLineSeq()
        Dim connLocal As New Connection
        connLocal.ConnCls = Me.ConnCls.Clone
        Dim conObj As Connection = connLocal

        Try
            Using db As New CompanyDataDataContext
                conObj.dbConnect(db)
                Dim updateRecord = From record In db.getTALROTOVoucherDetails(Me.VCHRNMBR, Me.CNTRLTYP, Me.SEQNUMBR, Me.LNITMSEQ) Select record
                If updateRecord.Count > 0 Then
                    ' Order matters here: the key names must be in Keyfields and the properties
                    ' copied into TALROTORecord before the field copy below reads them both.
                    Me.CaptureKeyFields()
                    Me.CopyToBuffer()
                    For Each itm In updateRecord
                        ' The copy skips properties that are Nothing. A string column is cleared
                        ' only by setting its property to an empty string; setting it to Nothing
                        ' leaves the stored value.
                        SharedCode.SharedObjects.cloneLinqTableCommonFields(Me.TALROTORecord, itm, Me.Keyfields)
                    Next
                    ' One SubmitChanges covers every matched row. It is not reached when nothing
                    ' matches, which leaves LastDBError at 18.
                    db.SubmitChanges()
                    Me.LastDBError = 0
                Else
                    Me.LastDBError = 18
                End If
                db.Connection.Close()
            End Using
        Catch ex As Exception
            Me.LastDBError = 9
            Throw ex
        Finally
            conObj.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Copies class variable values to com exposed wrapper
    ''' </summary>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1062:ValidateArgumentsOfPublicMethods")> _
    Public Sub CopyToBuffer()
        ' Copies every wrapper property into TALROTORecord, including the keys and DEX_ROW_ID,
        ' over whatever the record already held.
        With Me
            With Me.TALROTORecord
                .ACTINDX = Me.ACTINDX
                .AMNTOPST = Me.AMNTOPST
                .Billing_Code = Me.Billing_Code
                .Billing_Type = Me.Billing_Type
                .CALLEDBY = Me.CALLEDBY
                .Case_Number = Me.Case_Number
                .CB_ShowVendorToggle = Me.CB_ShowVendorToggle
                .CNTRLTYP = Me.CNTRLTYP
                .DEPRTMNT = Me.DEPRTMNT
                .DEX_ROW_ID = Me.DEX_ROW_ID
                .DSCRIPTN = Me.DSCRIPTN
                .DSTSQNUM = Me.DSTSQNUM
                .GLPOSTDT = Me.GLPOSTDT
                .LNITMSEQ = Me.LNITMSEQ
                .NONINVEN = Me.NONINVEN
                .Original_Line_Sequence = Me.Original_Line_Sequence
                .OverRideGLPostDate = Me.OverRideGLPostDate
                .PONUMBER = Me.PONUMBER
                .Project_Component = Me.Project_Component
                .QUANTITY = Me.QUANTITY
                .SEQNUMBR = Me.SEQNUMBR
                .Task_Code = Me.Task_Code
                .VCHRNMBR = Me.VCHRNMBR
                .VNDDOCNM = Me.VNDDOCNM
            End With
        End With
    End Sub

    ''' <summary>
    ''' Copies com exposed variable values to internal class variables
    ''' </summary>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1062:ValidateArgumentsOfPublicMethods")> _
    Public Sub CopyFromBuffer()
        ' The inner With Me is the one in force, so each leading dot names the wrapper and the
        ' values come from TALROTORecord. Setters raise change events only for values that
        ' differ.
        With Me.TALROTORecord
            With Me
                .ACTINDX = Me.TALROTORecord.ACTINDX
                .AMNTOPST = Me.TALROTORecord.AMNTOPST
                .Billing_Code = Me.TALROTORecord.Billing_Code
                .Billing_Type = Me.TALROTORecord.Billing_Type
                .CALLEDBY = Me.TALROTORecord.CALLEDBY
                .Case_Number = Me.TALROTORecord.Case_Number
                .CB_ShowVendorToggle = Me.TALROTORecord.CB_ShowVendorToggle
                .CNTRLTYP = Me.TALROTORecord.CNTRLTYP
                .DEPRTMNT = Me.TALROTORecord.DEPRTMNT
                ' Writes the backing field directly, so DEX_ROW_ID is the one field copied here
                ' without raising change events.
                ._DEX_ROW_ID = Me.TALROTORecord.DEX_ROW_ID
                .DSCRIPTN = Me.TALROTORecord.DSCRIPTN
                .DSTSQNUM = Me.TALROTORecord.DSTSQNUM
                .GLPOSTDT = Me.TALROTORecord.GLPOSTDT
                .LNITMSEQ = Me.TALROTORecord.LNITMSEQ
                .NONINVEN = Me.TALROTORecord.NONINVEN
                .Original_Line_Sequence = Me.TALROTORecord.Original_Line_Sequence
                .OverRideGLPostDate = Me.TALROTORecord.OverRideGLPostDate
                .PONUMBER = Me.TALROTORecord.PONUMBER
                .Project_Component = Me.TALROTORecord.Project_Component
                .QUANTITY = Me.TALROTORecord.QUANTITY
                .SEQNUMBR = Me.TALROTORecord.SEQNUMBR
                .Task_Code = Me.TALROTORecord.Task_Code
                .VCHRNMBR = Me.TALROTORecord.VCHRNMBR
                .VNDDOCNM = Me.TALROTORecord.VNDDOCNM
            End With
        End With
    End Sub

    ''' <summary>
    ''' This sets the value for the ArrayList that helps in marshalling key values between update routines.
    ''' </summary>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1062:ValidateArgumentsOfPublicMethods")> _
    Friend Sub CaptureKeyFields()
        ' These five reads rely on the Keyfields getter growing the array on each read. On a fresh
        ' object they give lengths 1 to 5, exactly enough for indexes 0 to 4. Later reads add
        ' empty slots, which match no property name.
        Keyfields(0) = ("VCHRNMBR")
        Keyfields(1) = ("CNTRLTYP")
        Keyfields(2) = ("SEQNUMBR")
        ' DSTSQNUM is kept out of updates as a key column, even though neither lookup filters on
        ' it.
        Keyfields(3) = ("DSTSQNUM")
        Keyfields(4) = ("LNITMSEQ")
    End Sub

#Region " IDisposable Support "
    Private disposedValue As Boolean ' To detect redundant calls
    ''' <summary>
    ''' Handles the Cloning for the Class.
    ''' </summary>
    ''' <returns>Object</returns>
    Public Function Clone() As Object Implements ICloneable.Clone
        ' MemberwiseClone is shallow. The copy shares TALROTORecord, ConnCls, CompanyDataContext
        ' and the key array with the original, so disposing either one disposes the shared
        ' ConnCls.
        Return MemberwiseClone()
    End Function
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' Only the first call does any work; later calls just set the flag again.
        If Not Me.disposedValue Then
            Me.TALROTORecord = Nothing
            If Me.ConnCls IsNot Nothing Then Me.ConnCls.Dispose()
        End If
        Me.disposedValue = True
    End Sub

    ''' <summary>
    ''' Disposes of the Resources used by this Class.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
