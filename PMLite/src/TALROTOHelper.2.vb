' Holds one TALROTO_Voucher_DTL voucher detail line as change-notifying properties that a screen
' or COM client can bind to, and moves those values to and from the database. A read runs
' getRecordByLineSeq, which loads the matching row into TALROTORecord and then calls
' CopyFromBuffer to push it into the properties. A write runs updateRecordByLineSeq, which calls
' CaptureKeyFields and CopyToBuffer to load TALROTORecord from the properties, applies it to each
' matching row and calls SubmitChanges. Every database method needs ConnCls set first, looks rows
' up by VCHRNMBR, CNTRLTYP, SEQNUMBR and LNITMSEQ, opens its own CompanyDataDataContext and
' reports the outcome in LastDBError.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

Imports TWO 'for 2Way database Connection
Imports TWO.Connection
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports PMLite.SharedCode
Imports PMLite.deferrals
''' <summary>
''' ComClass exposes the Public members to COM clients, so the Friend members such as TALROTORecord,
''' Keyfields and the two events are reachable only from .NET code in this assembly.
''' </summary>
<ComClass()> _
Public Class TALROTOHelper
    Implements IDisposable, INotifyPropertyChanging, INotifyPropertyChanged, ICloneable

#Region "declaration and such"
    ''' <summary>
    ''' Holds the field names that updateRecordByLineSeq passes to cloneLinqTableCommonFields.
    ''' CaptureKeyFields fills it, and it stays Nothing until the property is first read.
    ''' </summary>
    Private _keyfields As String()

    ''' <summary>
    ''' Each read of the getter enlarges the array by one element. The first read gives length 1,
    ''' the next gives length 2, and so on, so CaptureKeyFields' indexed writes to 0 through 4 each
    ''' land in range. Later reads append more Nothing entries after the fifth name. In the setter,
    ''' the resize runs on the old array and the stored array then becomes value itself.
    ''' </summary>
    Friend Property Keyfields As String()
        Get
            If IsNothing(_keyfields) Then
                ReDim _keyfields(0)
            Else
                ReDim Preserve _keyfields(_keyfields.Length)
            End If
            Return _keyfields

        End Get
        Set(value As String())
            If IsNothing(_keyfields) Then
                ReDim _keyfields(0)
            Else
                ReDim Preserve _keyfields(_keyfields.Length)
            End If
            _keyfields = value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before any database method runs. Those methods call ConnCls.Clone before their
    ''' Try, so if ConnCls is Nothing a NullReferenceException escapes without LastDBError being
    ''' set. Dispose disposes this object.
    ''' </summary>
    Private _connclass As Connection
    ''' <summary>
    ''' Connection class for db work
    ''' </summary>

    Public _
       Property ConnCls As Connection
        Get
            Return _connclass
        End Get
        Set(value As Connection)
            _connclass = value

        End Set
    End Property

    ''' <summary>
    ''' The methods in this class set only three values: 0 after a successful read or update, 18
    ''' when no row matches the keys, and 9 when an exception is caught before it is rethrown.
    ''' getNextLineSequenceNumber never touches this value.
    ''' </summary>
    Private _lastdberror As Integer
    ''' <summary>
    ''' Error code holder
    ''' </summary>
    Public Property LastDBError As Integer
        Get
            Return _lastdberror
        End Get
        Set(value As Integer)
            _lastdberror = value
        End Set
    End Property
    ''' <summary>
    ''' Only stores a context for callers. The database methods here each create their own
    ''' CompanyDataDataContext and never read _db.
    ''' </summary>
    Friend Property CompanyDataContext As CompanyDataDataContext
        Get
            Return _db
        End Get
        Set(value As CompanyDataDataContext)
            _db = value
        End Set
    End Property

    Private _db As CompanyDataDataContext

    ''' <summary>
    ''' Innate data record
    ''' </summary>
    Friend Property TALROTORecord As TALROTO_Voucher_DTL
        Get
            Return _rljcrecord
        End Get
        Set(value As TALROTO_Voucher_DTL)
            _rljcrecord = value
        End Set
    End Property
    ''' <summary>
    ''' Created with New so TALROTORecord is not Nothing from construction until Dispose sets it to
    ''' Nothing. After that, CopyToBuffer and CopyFromBuffer throw a NullReferenceException.
    ''' </summary>
    Private _rljcrecord As New TALROTO_Voucher_DTL
#End Region

#Region "persisted properties"
    ''' <summary>
    ''' Every setter in this region compares the new value with the stored one and raises
    ''' PropertyChanging and PropertyChanged only when the value really differs. The shared
    ''' String.Equals form treats two Nothing values as equal and does not throw when either side is
    ''' Nothing.
    ''' </summary>
    Private _VCHRNMBR As String

    Public Property VCHRNMBR As String
        Get
            Return _VCHRNMBR
        End Get
        Set(value As String)
            If Not String.Equals(_VCHRNMBR, value) Then
                SendPropertyChanging()
                _VCHRNMBR = value
                SendPropertyChanged("VCHRNMBR")

            End If
        End Set
    End Property
    Private _CNTRLTYP As Short

    Public Property CNTRLTYP As Short
        Get
            Return _CNTRLTYP
        End Get
        Set(value As Short)
            If Not _CNTRLTYP = value Then
                SendPropertyChanging()
                _CNTRLTYP = value
                SendPropertyChanged("CNTRLTYP")

            End If
        End Set
    End Property
    Private _CALLEDBY As Short

    Public Property CALLEDBY As Short
        Get
            Return _CALLEDBY
        End Get
        Set(value As Short)
            If Not _CALLEDBY = value Then
                SendPropertyChanging()
                _CALLEDBY = value
                SendPropertyChanged("CALLEDBY")

            End If
        End Set
    End Property
    Private _Billing_Type As Short

    Public Property Billing_Type As Short
        Get
            Return _Billing_Type
        End Get
        Set(value As Short)
            If Not _Billing_Type = value Then
                SendPropertyChanging()
                _Billing_Type = value
                SendPropertyChanged("Billing_Type")

            End If
        End Set
    End Property
    Private _SEQNUMBR As Integer

    Public Property SEQNUMBR As Integer
        Get
            Return _SEQNUMBR
        End Get
        Set(value As Integer)
            If Not _SEQNUMBR = value Then
                SendPropertyChanging()
                _SEQNUMBR = value
                SendPropertyChanged("SEQNUMBR")

            End If
        End Set
    End Property
    Private _DSTSQNUM As Integer

    Public Property DSTSQNUM As Integer
        Get
            Return _DSTSQNUM
        End Get
        Set(value As Integer)
            If Not _DSTSQNUM = value Then
                SendPropertyChanging()
                _DSTSQNUM = value
                SendPropertyChanged("DSTSQNUM")

            End If
        End Set
    End Property
    Private _LNITMSEQ As Integer

    Public Property LNITMSEQ As Integer
        Get
            Return _LNITMSEQ
        End Get
        Set(value As Integer)
            If Not _LNITMSEQ = value Then
                SendPropertyChanging()
                _LNITMSEQ = value
                SendPropertyChanged("LNITMSEQ")

            End If
        End Set
    End Property
    Private _GLPOSTDT As Date

    Public Property GLPOSTDT As Date
        Get
            Return _GLPOSTDT
        End Get
        Set(value As Date)
            If Not _GLPOSTDT = value Then
                SendPropertyChanging()
                _GLPOSTDT = value
                SendPropertyChanged("GLPOSTDT")

            End If
        End Set
    End Property
    Private _OverRideGLPostDate As Byte

    Public Property OverRideGLPostDate As Byte
        Get
            Return _OverRideGLPostDate
        End Get
        Set(value As Byte)
            If Not _OverRideGLPostDate = value Then
                SendPropertyChanging()
                _OverRideGLPostDate = value
                SendPropertyChanged("OverRideGLPostDate")

            End If
        End Set
    End Property
    Private _VNDDOCNM As String

    Public Property VNDDOCNM As String
        Get
            Return _VNDDOCNM
        End Get
        Set(value As String)
            If Not String.Equals(_VNDDOCNM, value) Then
                SendPropertyChanging()
                _VNDDOCNM = value
                SendPropertyChanged("VNDDOCNM")

            End If
        End Set
    End Property
    Private _Case_Number As String

    Public Property Case_Number As String
        Get
            Return _Case_Number
        End Get
        Set(value As String)
            If Not String.Equals(_Case_Number, value) Then
                SendPropertyChanging()
                _Case_Number = value
                SendPropertyChanged("Case_Number")

            End If
        End Set
    End Property
    Private _Task_Code As String

    Public Property Task_Code As String
        Get
            Return _Task_Code
        End Get
        Set(value As String)
            If Not String.Equals(_Task_Code, value) Then
                SendPropertyChanging()
                _Task_Code = value
                SendPropertyChanged("Task_Code")

            End If
        End Set
    End Property
    Private _Project_Component As String

    Public Property Project_Component As String
        Get
            Return _Project_Component
        End Get
        Set(value As String)
            If Not String.Equals(_Project_Component, value) Then
                SendPropertyChanging()
                _Project_Component = value
                SendPropertyChanged("Project_Component")

            End If
        End Set
    End Property
    Private _PONUMBER As String

    Public Property PONUMBER As String
        Get
            Return _PONUMBER
        End Get
        Set(value As String)
            If Not String.Equals(_PONUMBER, value) Then
                SendPropertyChanging()
                _PONUMBER = value
                SendPropertyChanged("PONUMBER")

            End If
        End Set
    End Property
    Private _DEPRTMNT As String

    Public Property DEPRTMNT As String
        Get
            Return _DEPRTMNT
        End Get
        Set(value As String)
            If Not String.Equals(_DEPRTMNT, value) Then
                SendPropertyChanging()
                _DEPRTMNT = value
                SendPropertyChanged("DEPRTMNT")

            End If
        End Set
    End Property
    Private _NONINVEN As Short

    Public Property NONINVEN As Short
        Get
            Return _NONINVEN
        End Get
        Set(value As Short)
            If Not _NONINVEN = value Then
                SendPropertyChanging()
                _NONINVEN = value
                SendPropertyChanged("NONINVEN")

            End If
        End Set
    End Property
    Private _Billing_Code As String

    Public Property Billing_Code As String
        Get
            Return _Billing_Code
        End Get
        Set(value As String)
            If Not String.Equals(_Billing_Code, value) Then
                SendPropertyChanging()
                _Billing_Code = value
                SendPropertyChanged("Billing_Code")

            End If
        End Set
    End Property
    Private _DSCRIPTN As String

    Public Property DSCRIPTN As String
        Get
            Return _DSCRIPTN
        End Get
        Set(value As String)
            If Not String.Equals(_DSCRIPTN, value) Then
                SendPropertyChanging()
                _DSCRIPTN = value
                SendPropertyChanged("DSCRIPTN")

            End If
        End Set
    End Property
    Private _AMNTOPST As Decimal

    Public Property AMNTOPST As Decimal
        Get
            Return _AMNTOPST
        End Get
        Set(value As Decimal)
            If Not _AMNTOPST = value Then
                SendPropertyChanging()
                _AMNTOPST = value
                SendPropertyChanged("AMNTOPST")

            End If
        End Set
    End Property
    Private _QUANTITY As Decimal

    Public Property QUANTITY As Decimal
        Get
            Return _QUANTITY
        End Get
        Set(value As Decimal)
            If Not _QUANTITY = value Then
                SendPropertyChanging()
                _QUANTITY = value
                SendPropertyChanged("QUANTITY")

            End If
        End Set
    End Property
    Private _ACTINDX As Integer

    Public Property ACTINDX As Integer
        Get
            Return _ACTINDX
        End Get
        Set(value As Integer)
            If Not _ACTINDX = value Then
                SendPropertyChanging()
                _ACTINDX = value
                SendPropertyChanged("ACTINDX")

            End If
        End Set
    End Property
    Private _Original_Line_Sequence As Integer

    Public Property Original_Line_Sequence As Integer
        Get
            Return _Original_Line_Sequence
        End Get
        Set(value As Integer)
            If Not _Original_Line_Sequence = value Then
                SendPropertyChanging()
                _Original_Line_Sequence = value
                SendPropertyChanged("Original_Line_Sequence")

            End If
        End Set
    End Property
    Private _CB_ShowVendorToggle As Byte

    Public Property CB_ShowVendorToggle As Byte
        Get
            Return _CB_ShowVendorToggle
        End Get
        Set(value As Byte)
            If Not _CB_ShowVendorToggle = value Then
                SendPropertyChanging()
                _CB_ShowVendorToggle = value
                SendPropertyChanged("CB_ShowVendorToggle")

            End If
        End Set
    End Property
    ''' <summary>
    ''' CopyFromBuffer writes _DEX_ROW_ID directly rather than this property, so loading a row never
    ''' raises change events for DEX_ROW_ID.
    ''' </summary>
    Private _DEX_ROW_ID As Integer

    Public Property DEX_ROW_ID As Integer
        Get
            Return _DEX_ROW_ID
        End Get
        Set(value As Integer)
            If Not _DEX_ROW_ID = value Then
                SendPropertyChanging()
                _DEX_ROW_ID = value
                SendPropertyChanged("DEX_ROW_ID")

            End If
        End Set
    End Property
#End Region


#Region "INotify Bullsh*t"
    ' Implements the INotify interface, mostly for the dataset and screen work.
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' The events are declared Friend, yet they still implement the interface members. A binder
    ''' that holds the object as INotifyPropertyChanging or INotifyPropertyChanged can still attach
    ''' handlers.
    ''' </summary>
    Friend Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Friend Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Every changing notification reuses the one shared args object, whose property name is empty.
    ''' Listeners learn that something is about to change but not which property; only
    ''' PropertyChanged carries the name.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not PropertyChangingEvent Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)

        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(propertyName As [String])
        If (Not PropertyChangedEvent Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
#End Region

#Region "CRUD Region"

    ''' <summary>
    ''' Takes the value from getNextKeyLineSequenceNumber on a fresh context and maps 0 to 1, so 0
    ''' returns 1 and 7 returns 7. Any exception is rethrown, and the Finally still disposes the
    ''' cloned connection.
    ''' </summary>
    Public Function getNextLineSequenceNumber() As Integer
        Dim localconnx As Connection = ConnCls.Clone
        getNextLineSequenceNumber = 0
        Try
            ' Using disposes the context on both the normal and the exception path. The cloned
            ' connection is disposed separately in Finally.
            Using dataContext = New CompanyDataDataContext
                localconnx.dbConnect(dataContext)
                Dim appx As New deferrals.Deferrals(False)
                appx.ConnClass = ConnCls
                appx.CompanyDataContext = dataContext
                getNextLineSequenceNumber = dataContext.getNextKeyLineSequenceNumber
                If getNextLineSequenceNumber = 0 Then getNextLineSequenceNumber = 1
                'should never happen but just in case it does.
                dataContext.Connection.Close()
            End Using

        Catch ex As Exception
            Throw ex
        Finally
            localconnx.Dispose()
        End Try

    End Function

#Region "local housekeeping"
    ''' <summary>
    ''' Loads the row whose VCHRNMBR, CNTRLTYP, SEQNUMBR and LNITMSEQ match the current property
    ''' values, so those four keys must be set first. On success the properties hold the database
    ''' values and LastDBError is 0.
    ''' </summary>
    Public Sub getRecordByLineSeq()
        Dim localconnx As Connection = ConnCls.Clone
        Try
            Using dataContext = New CompanyDataDataContext
                localconnx.dbConnect(dataContext)
                Dim entryDetailsQuery = From details In dataContext.getTALROTOVoucherDetails(VCHRNMBR, CNTRLTYP, SEQNUMBR, LNITMSEQ)

                ' Count first rules out an empty result, then SingleOrDefault takes the row. If
                ' two rows match, SingleOrDefault throws, so the Catch sets LastDBError to 9 and
                ' rethrows.
                If entryDetailsQuery.Count > 0 Then
                    cloneProperties(entryDetailsQuery.SingleOrDefault, TALROTORecord)
                    ' The order matters: cloneProperties fills TALROTORecord first, then
                    ' CopyFromBuffer copies it into the properties through their setters, which
                    ' raises change events for each field that differs.
                    CopyFromBuffer()
                    LastDBError = 0 ' No error
                Else
                    ' No row matched the keys; TALROTORecord and the properties are left as they
                    ' were.
                    LastDBError = 18
                End If
                dataContext.Connection.Close()
            End Using

        Catch ex As Exception
            LastDBError = 9
            'just rethrow the error
            Throw ex
        Finally
            localconnx.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Writes the current property values to every row matching VCHRNMBR, CNTRLTYP, SEQNUMBR and
    ''' LNITMSEQ, so those keys must still identify the target rows. LastDBError reports 0, 18 or 9
    ''' the same way as in getRecordByLineSeq.
    ''' </summary>
    Public Sub updateRecordByLineSeq()
        Dim localconnx As Connection = ConnCls.Clone
        Try
            Using dataContext = New CompanyDataDataContext
                localconnx.dbConnect(dataContext)
                Dim entryDetailsQuery = From details In dataContext.getTALROTOVoucherDetails(VCHRNMBR, CNTRLTYP, SEQNUMBR, LNITMSEQ)

                If entryDetailsQuery.Count > 0 Then
                    ' clone the relevant fields
                    CaptureKeyFields()
                    ' The loop hands TALROTORecord to each matching row, so it is loaded from the
                    ' current properties first.
                    CopyToBuffer()
                    For Each record In entryDetailsQuery
                        cloneLinqTableCommonFields(TALROTORecord, record, Keyfields)
                    Next
                    ' SubmitChanges sends whatever changes the data context has tracked on the
                    ' rows it returned. If nothing differs, no change is sent, but LastDBError is
                    ' still set to 0.
                    dataContext.SubmitChanges()
                    LastDBError = 0 ' No error
                Else
                    LastDBError = 18
                End If
                dataContext.Connection.Close()
            End Using

        Catch ex As Exception
            LastDBError = 9
            'just rethrow the error
            Throw ex
        Finally
            localconnx.Dispose()
        End Try

    End Sub


    ''' <summary>
    ''' Reflect the header table fields into the screen object
    ''' </summary>
    Public Sub CopyToBuffer()

        ' Copies in the opposite direction from CopyFromBuffer: from this object's properties into
        ' TALROTORecord. It writes straight to the record, so this object raises no events here.
        With TALROTORecord
            .ACTINDX = ACTINDX
            .AMNTOPST = AMNTOPST
            .Billing_Code = Billing_Code
            .Billing_Type = Billing_Type
            .CALLEDBY = CALLEDBY
            .Case_Number = Case_Number
            .CB_ShowVendorToggle = CB_ShowVendorToggle
            .CNTRLTYP = CNTRLTYP
            .DEPRTMNT = DEPRTMNT
            .DEX_ROW_ID = DEX_ROW_ID
            .DSCRIPTN = DSCRIPTN
            .DSTSQNUM = DSTSQNUM
            .GLPOSTDT = GLPOSTDT
            .LNITMSEQ = LNITMSEQ
            .NONINVEN = NONINVEN
            .Original_Line_Sequence = Original_Line_Sequence
            .OverRideGLPostDate = OverRideGLPostDate
            .PONUMBER = PONUMBER
            .Project_Component = Project_Component
            .QUANTITY = QUANTITY
            .SEQNUMBR = SEQNUMBR
            .Task_Code = Task_Code
            .VCHRNMBR = VCHRNMBR
            .VNDDOCNM = VNDDOCNM
        End With

    End Sub

    ''' <summary>
    ''' Reflect the screen fields into the internal table
    ''' </summary>
    Public Sub CopyFromBuffer()
        ' Copies TALROTORecord into the properties. Each field goes through its setter, so each
        ' field whose value changes raises PropertyChanging and PropertyChanged. Only DEX_ROW_ID
        ' skips this.
        With TALROTORecord
            ACTINDX = .ACTINDX
            AMNTOPST = .AMNTOPST
            Billing_Code = .Billing_Code
            Billing_Type = .Billing_Type
            CALLEDBY = .CALLEDBY
            Case_Number = .Case_Number
            CB_ShowVendorToggle = .CB_ShowVendorToggle
            CNTRLTYP = .CNTRLTYP
            DEPRTMNT = .DEPRTMNT
            ' Written to the backing field, so no events fire for DEX_ROW_ID and the value is
            ' taken from the record even if it equals the current one.
            _DEX_ROW_ID = .DEX_ROW_ID
            DSCRIPTN = .DSCRIPTN
            DSTSQNUM = .DSTSQNUM
            GLPOSTDT = .GLPOSTDT
            LNITMSEQ = .LNITMSEQ
            NONINVEN = .NONINVEN
            Original_Line_Sequence = .Original_Line_Sequence
            OverRideGLPostDate = .OverRideGLPostDate
            PONUMBER = .PONUMBER
            Project_Component = .Project_Component
            QUANTITY = .QUANTITY
            SEQNUMBR = .SEQNUMBR
            Task_Code = .Task_Code
            VCHRNMBR = .VCHRNMBR
            VNDDOCNM = .VNDDOCNM
        End With

    End Sub

    ''' <summary>
    ''' Writes five names, including DSTSQNUM, which is not one of the four lookup keys used by the
    ''' queries. Each Keyfields access grows the array by one, so on a first call the array reaches
    ''' length 5 and each write fits. A repeat call rewrites the same names at indexes 0 through 4.
    ''' </summary>
    Friend Sub CaptureKeyFields()
        Keyfields(0) = "VCHRNMBR"
        Keyfields(1) = "CNTRLTYP"
        Keyfields(2) = "SEQNUMBR"
        Keyfields(3) = "DSTSQNUM"
        Keyfields(4) = "LNITMSEQ"

    End Sub

#End Region


    ''' <summary>
    ''' Property fields holding numbers, dates and strings are copied into the clone, so setting a
    ''' key property on the clone leaves this object's key properties unchanged.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        ' Shallow copy: the clone shares ConnCls, TALROTORecord, the key-field array and the
        ' event handler lists, so its events reach the same listeners.
        Return MemberwiseClone()
    End Function

#End Region

#Region " IDisposable Support "
    Private disposedValue As Boolean

    ''' <summary>
    ''' Whether disposing is True or False, the same steps run: TALROTORecord is cleared and ConnCls
    ''' is disposed. The disposedValue guard limits this to the first call.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' Dispose other  class objects here.
            End If

            ' Insert code to free unmanaged resources.
            TALROTORecord = Nothing
            ' Runs whenever disposedValue is False and ConnCls is set. Clones share ConnCls, so
            ' disposing one clone disposes it for all of them.
            If ConnCls IsNot Nothing Then ConnCls.Dispose()
        End If

        ' Because the flag is set only after cleanup, a second Dispose call on this instance skips
        ' both steps. A clone copied before disposal still has its own flag set to False.
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support methods"
    Public Sub Dispose() Implements System.IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        ' Tells the runtime not to run a finalizer for this instance, since Dispose(True) has
        ' already done the cleanup.
        GC.SuppressFinalize(Me)
    End Sub

#End Region

#End Region

End Class
