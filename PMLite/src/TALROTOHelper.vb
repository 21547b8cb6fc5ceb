' Keeps one TALROTO_Voucher_DTL row in a local buffer and exposes its columns as change-notifying
' properties, with the class exposed to COM through ComClass. Database work goes through a
' short-lived data context connected by a clone of ConnCls. getRecordByLineSeq loads the row that
' matches the current key properties into TALROTORecord and then into the properties.
' updateRecordByLineSeq goes the other way: it pushes the properties into the buffer, copies them
' onto the matched rows and calls SubmitChanges. LastDBError reports the result of those two
' calls, and both ConnCls and the key properties must be set before either one runs.
Imports System.ComponentModel
Imports System.Data.Linq
Imports PMLite.SharedCode
Imports TWO.Connection
Imports System.ServiceModel

<ComClass()>
Partial Public Class TALROTOHelper
    Implements ICloneable, IDisposable, INotifyPropertyChanged, INotifyPropertyChanging
    '''<remarks>
    ''' Keys used to key the active record - must match the database keys
    ''' </remarks>
    Friend Property Keyfields() As String()
        Get
            ' Each read lengthens the array by one element, or creates a one-element array when it
            ' is unset. The five successive reads in CaptureKeyFields therefore see lengths 1, 2,
            ' 3, 4 and 5, so each index from 0 to 4 is in range when it is written. A later call
            ' grows the array past five and leaves trailing Nothing entries.
            If IsNothing(_keyfields) Then
                _keyfields = New String(0) {}
            Else
                ReDim Preserve _keyfields(_keyfields.Length)
            End If
            Return _keyfields
        End Get
        Set(ByVal value() As String)
            ' Whatever this branch builds is replaced on the next line. The array passed in
            ' becomes the field as it is, shared with the caller.
            If IsNothing(_keyfields) Then
                _keyfields = New String(0) {}
            Else
                ReDim Preserve _keyfields(_keyfields.Length)
            End If
            _keyfields = value
        End Set
    End Property

    ''' <summary>
    ''' One shared instance with an empty property name serves every PropertyChanging raise.
    ''' Listeners learn only that something on this object is about to change, not which property.
    ''' </summary>
    Private Shared ReadOnly emptyChangingEventArgs As PropertyChangingEventArgs = _
     New PropertyChangingEventArgs(String.Empty)

    Private _connclass As TWO.Connection.Connection
    ''' <summary>
    ''' Result code of the last lookup or update: 0 when a row was found, 18 when no row matched, 9
    ''' when an exception was thrown.
    ''' </summary>
    Private _lastdberror As Integer
    ''' <summary>
    ''' Exposed through CompanyDataContext. The database methods here open their own context for
    ''' each call instead of using this one.
    ''' </summary>
    Private _db As CompanyDataDataContext
    ''' <summary>
    ''' Local buffer row that CopyToBuffer and CopyFromBuffer exchange with the properties. It
    ''' starts as an empty row, so those calls work before any lookup.
    ''' </summary>
    Private _rljcrecord As New TALROTO_Voucher_DTL

    ''' <summary>
    ''' Source connection that every database method clones. It must be set before those calls, and
    ''' Dispose disposes it.
    ''' </summary>
    Public Property ConnCls() As TWO.Connection.Connection
        Get
            Return _connclass
        End Get
        Set(ByVal value As TWO.Connection.Connection)
            _connclass = value
        End Set
    End Property

    Public Property LastDBError() As Integer
        Get
            Return _lastdberror
        End Get
        Set(ByVal value As Integer)
            _lastdberror = value
        End Set
    End Property

    Friend Property CompanyDataContext() As CompanyDataDataContext
        Get
            Return _db
        End Get
        Set(ByVal value As CompanyDataDataContext)
            _db = value
        End Set
    End Property

    Friend Property TALROTORecord() As TALROTO_Voucher_DTL
        Get
            Return _rljcrecord
        End Get
        Set(ByVal value As TALROTO_Voucher_DTL)
            _rljcrecord = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the next line sequence key from the database, mapping a reported 0 to 1.
    ''' </summary>
    Public Function getNextLineSequenceNumber() As Integer
        ' The clone is taken before the Try, so a Nothing ConnCls throws here without reaching the
        ' Finally. Only the clone is disposed on the way out, never ConnCls itself.
        Dim clonedConn As TWO.Connection.Connection = ConnCls.Clone

        getNextLineSequenceNumber = 0
        Dim inKey As Integer = 0
        Try
            Using db As New CompanyDataDataContext
                ' The context is connected through the clone and discarded by Using on exit, so no
                ' row tracking carries over between calls.
                clonedConn.dbConnect(db)
                Dim deferral As New deferrals.Deferrals(False)
                deferral.ConnClass = ConnCls
                deferral.CompanyDataContext = db
                inKey = db.getNextKeyLineSequenceNumber
                ' Example: a reported 0 becomes 1, while a reported 7 is returned unchanged.
                If inKey = 0 Then
                    inKey = 1
                End If
                db.Connection.Close()
            End Using
            ' Assigned only after the Using block completes, so any exception leaves the function
            ' without a result and reaches the caller.
            getNextLineSequenceNumber = inKey
        Catch ex As Exception
            Throw ex
        Finally
            clonedConn.Dispose()
        End Try
    End Function

    '''<summary><para>
    '''Set a local record with one from the DB using the LineSequenceNumber
    ''' </para></summary>
    Public Sub getRecordByLineSeq()
        Dim clonedConn As TWO.Connection.Connection = ConnCls.Clone
        Try
            Using db As New CompanyDataDataContext
                clonedConn.dbConnect(db)
                ' The lookup filters on four key properties: VCHRNMBR, CNTRLTYP, SEQNUMBR and
                ' LNITMSEQ. These must be set before the call, and DSTSQNUM plays no part in it.
                Dim myRecord = (From r In db.getTALROTOVoucherDetails( _
                                VCHRNMBR, _
                                CNTRLTYP, _
                                SEQNUMBR, _
                                LNITMSEQ)
                              Select r)
                If myRecord.Count > 0 Then
                    ' SingleOrDefault throws when more than one row matches; that lands in the
                    ' Catch and sets LastDBError to 9. The row is cloned into the buffer first and
                    ' then copied into the properties, so change events fire for each value that
                    ' differs.
                    sharedobjects.cloneProperties(myRecord.SingleOrDefault(), TALROTORecord)
                    CopyFromBuffer()
                    Me.LastDBError = 0
                Else
                    ' With no matching row, the buffer and the properties keep their earlier
                    ' values.
                    Me.LastDBError = 18
                End If
                db.Connection.Close()
            End Using
        Catch ex As Exception
            ' Set before rethrowing, so a caller that catches the exception can still read the
            ' code.
            LastDBError = 9
            Throw ex
        Finally
            clonedConn.Dispose()
        End Try
    End Sub

    ''' <summary><para>
    ''' Updates a record using the Line Sequence Number keyfields 
    ''' must have a copy of the local record to use the LINQ Update command
    ''' </para></summary>
    Public Sub updateRecordByLineSeq()
        Dim clonedConn As TWO.Connection.Connection = ConnCls.Clone
        Try
            Using db As New CompanyDataDataContext
                clonedConn.dbConnect(db)
                Dim myRecord = (From r In db.getTALROTOVoucherDetails( _
                                VCHRNMBR, _
                                CNTRLTYP, _
                                SEQNUMBR, _
                                LNITMSEQ)
                              Select r)
                If myRecord.Count > 0 Then
                    ' The key names are captured first because cloneLinqTableCommonFields receives
                    ' them. CopyToBuffer must also run before the loop so the buffer holds the
                    ' current property values rather than stale ones.
                    CaptureKeyFields()
                    CopyToBuffer()
                    ' Each matched row receives the buffer's values. Nothing reaches the database
                    ' until SubmitChanges runs once after the loop, on the same context that
                    ' produced the rows.
                    For Each rec As TALROTO_Voucher_DTL In myRecord
                        sharedobjects.cloneLinqTableCommonFields(TALROTORecord, rec, Keyfields)
                    Next
                    db.SubmitChanges()
                    Me.LastDBError = 0
                Else
                    ' Nothing is written when no row matches.
                    Me.LastDBError = 18
                End If
                db.Connection.Close()
            End Using
        Catch ex As Exception
            LastDBError = 9
            Throw ex
        Finally
            clonedConn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Pushes the local property values into TALROTORecord and overwrites every listed field
    ''' there, including keys and DEX_ROW_ID.
    ''' </summary>
    Public Sub CopyToBuffer()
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
            ' Taken from the backing field rather than the property; both hold the same value.
            .DEX_ROW_ID = Me._DEX_ROW_ID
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

    End Sub

    ''' <summary>
    ''' Mirrors CopyToBuffer for the same 24 columns, and throws if TALROTORecord is Nothing, as it
    ''' is after Dispose. Values go through the property setters, so events fire for each one that
    ''' differs. DEX_ROW_ID is the exception: it is written to its backing field and raises no
    ''' event.
    ''' </summary>
    Public Sub CopyFromBuffer()
        With Me.TALROTORecord
            Me.ACTINDX = .ACTINDX
            Me.AMNTOPST = .AMNTOPST
            Me.Billing_Code = .Billing_Code
            Me.Billing_Type = .Billing_Type
            Me.CALLEDBY = .CALLEDBY
            Me.Case_Number = .Case_Number
            Me.CB_ShowVendorToggle = .CB_ShowVendorToggle
            Me.CNTRLTYP = .CNTRLTYP
            Me.DEPRTMNT = .DEPRTMNT
            Me._DEX_ROW_ID = .DEX_ROW_ID
            Me.DSCRIPTN = .DSCRIPTN
            Me.DSTSQNUM = .DSTSQNUM
            Me.GLPOSTDT = .GLPOSTDT
            Me.LNITMSEQ = .LNITMSEQ
            Me.NONINVEN = .NONINVEN
            Me.Original_Line_Sequence = .Original_Line_Sequence
            Me.OverRideGLPostDate = .OverRideGLPostDate
            Me.PONUMBER = .PONUMBER
            Me.Project_Component = .Project_Component
            Me.QUANTITY = .QUANTITY
            Me.SEQNUMBR = .SEQNUMBR
            Me.Task_Code = .Task_Code
            Me.VCHRNMBR = .VCHRNMBR
            Me.VNDDOCNM = .VNDDOCNM
        End With
    End Sub

    ''' <summary>
    ''' Names the five key columns, including DSTSQNUM, which the lookup queries do not filter on.
    ''' Each Keyfields(n) is a separate getter read that grows the array, and that growth is what
    ''' makes index 4 reachable.
    ''' </summary>
    Friend Sub CaptureKeyFields()
        Keyfields(0) = "VCHRNMBR"
        Keyfields(1) = "CNTRLTYP"
        Keyfields(2) = "SEQNUMBR"
        Keyfields(3) = "DSTSQNUM"
        Keyfields(4) = "LNITMSEQ"
    End Sub

    ''' <summary>
    ''' MemberwiseClone is shallow. The copy shares ConnCls, the data context, TALROTORecord and
    ''' the key array with the original, so disposing either one disposes the shared ConnCls.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Return Me.MemberwiseClone
    End Function

    ' to detect duplicate dispose calls.
    Private disposedValue As Boolean

    ''' <summary>
    ''' Disposes ConnCls, if set, which this object does not create, so any clone or caller still
    ''' holding it loses it too.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The guard makes a repeated Dispose a no-op, so this instance disposes ConnCls at most
        ' once. The disposing argument is not consulted.
        If Not Me.disposedValue Then
            ' After this, CopyToBuffer and CopyFromBuffer throw because TALROTORecord is Nothing.
            Me.TALROTORecord = Nothing
            If ConnCls IsNot Nothing Then ConnCls.Dispose()
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        ' Standard pattern: tells the runtime that this instance needs no finalization.
        GC.SuppressFinalize(Me)
    End Sub

    Friend Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    Friend Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    ''' <summary>
    ''' Like every string property here, String.Equals compares ordinally and treats two Nothing
    ''' values as equal. Assigning the same text, or Nothing over Nothing, therefore raises no
    ''' events.
    ''' </summary>
    Public Property VCHRNMBR() As String
        Get
            Return Me._VCHRNMBR
        End Get
        Set(ByVal value As String)
            If Not String.Equals(Me._VCHRNMBR, value) Then
                Me.SendPropertyChanging()
                Me._VCHRNMBR = value
                Me.SendPropertyChanged("VCHRNMBR")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Value-type properties compare with Equals, so setting the current value is silent. Otherwise
    ''' PropertyChanging fires before the store, and PropertyChanged fires with the property name
    ''' after it.
    ''' </summary>
    Public Property CNTRLTYP() As Short
        Get
            Return Me._CNTRLTYP
        End Get
        Set(ByVal value As Short)
            If Not Me._CNTRLTYP.Equals(value) Then
                Me.SendPropertyChanging()
                Me._CNTRLTYP = value
                Me.SendPropertyChanged("CNTRLTYP")
            End If
        End Set
    End Property

    Public Property CALLEDBY() As Short
        Get
            Return Me._CALLEDBY
        End Get
        Set(ByVal value As Short)
            If Not Me._CALLEDBY.Equals(value) Then
                Me.SendPropertyChanging()
                Me._CALLEDBY = value
                Me.SendPropertyChanged("CALLEDBY")
            End If
        End Set
    End Property

    Public Property Billing_Type() As Short
        Get
            Return Me._Billing_Type
        End Get
        Set(ByVal value As Short)
            If Not Me._Billing_Type.Equals(value) Then
                Me.SendPropertyChanging()
                Me._Billing_Type = value
                Me.SendPropertyChanged("Billing_Type")
            End If
        End Set
    End Property

    Public Property SEQNUMBR() As Integer
        Get
            Return Me._SEQNUMBR
        End Get
        Set(ByVal value As Integer)
            If Not Me._SEQNUMBR.Equals(value) Then
                Me.SendPropertyChanging()
                Me._SEQNUMBR = value
                Me.SendPropertyChanged("SEQNUMBR")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Listed in Keyfields by CaptureKeyFields but not passed to the lookup. Rows that differ only
    ''' in this column all match the same query, which makes SingleOrDefault throw.
    ''' </summary>
    Public Property DSTSQNUM() As Integer
        Get
            Return Me._DSTSQNUM
        End Get
        Set(ByVal value As Integer)
            If Not Me._DSTSQNUM.Equals(value) Then
                Me.SendPropertyChanging()
                Me._DSTSQNUM = value
                Me.SendPropertyChanged("DSTSQNUM")
            End If
        End Set
    End Property


    ''' <summary>
    ''' Fourth key used by the lookups in getRecordByLineSeq and updateRecordByLineSeq.
    ''' </summary>
    Public Property LNITMSEQ() As Integer
        Get
            Return Me._LNITMSEQ
        End Get
        Set(ByVal value As Integer)
            If Not Me._LNITMSEQ.Equals(value) Then
                Me.SendPropertyChanging()
                Me._LNITMSEQ = value
                Me.SendPropertyChanged("LNITMSEQ")
            End If
        End Set
    End Property


    ''' <summary>
    ''' DateTime &lt;&gt; compares ticks only, so a value that differs only in Kind counts as
    ''' unchanged and raises no events.
    ''' </summary>
    Public Property GLPOSTDT() As System.DateTime
        Get
            Return Me._GLPOSTDT
        End Get
        Set(ByVal value As System.DateTime)
            If (Me._GLPOSTDT <> value) Then
                Me.SendPropertyChanging()
                Me._GLPOSTDT = value
                Me.SendPropertyChanged("GLPOSTDT")
            End If
        End Set
    End Property

    Public Property OverRideGLPostDate() As Byte
        Get
            Return Me._OverRideGLPostDate
        End Get
        Set(ByVal value As Byte)
            If Not Me._OverRideGLPostDate.Equals(value) Then
                Me.SendPropertyChanging()
                Me._OverRideGLPostDate = value
                Me.SendPropertyChanged("OverRideGLPostDate")
            End If
        End Set
    End Property


    Public Property VNDDOCNM() As String
        Get
            Return Me._VNDDOCNM
        End Get
        Set(ByVal value As String)
            If Not String.Equals(Me._VNDDOCNM, value) Then
                Me.SendPropertyChanging()
                Me._VNDDOCNM = value
                Me.SendPropertyChanged("VNDDOCNM")
            End If
        End Set
    End Property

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


    Public Property Task_Code() As String
        Get
            Return Me._Task_Code
        End Get
        Set(value As String)
            If Not String.Equals(Me._Task_Code, value) Then
                Me.SendPropertyChanging()
                Me._Task_Code = value
                Me.SendPropertyChanged("Task_Code")
            End If
        End Set
    End Property


    Public Property Project_Component() As String
        Get
            Return Me._Project_Component
        End Get
        Set(value As String)
            If Not String.Equals(Me._Project_Component, value) Then
                Me.SendPropertyChanging()
                Me._Project_Component = value
                Me.SendPropertyChanged("Project_Component")
            End If
        End Set
    End Property

    Public Property PONUMBER() As String
        Get
            Return Me._PONUMBER
        End Get
        Set(value As String)
            If Not String.Equals(Me._PONUMBER, value) Then
                Me.SendPropertyChanging()
                Me._PONUMBER = value
                Me.SendPropertyChanged("PONUMBER")
            End If
        End Set
    End Property


    Public Property DEPRTMNT() As String
        Get
            Return Me._DEPRTMNT
        End Get
        Set(value As String)
            If Not String.Equals(Me._DEPRTMNT, value) Then
                Me.SendPropertyChanging()
                Me._DEPRTMNT = value
                Me.SendPropertyChanged("DEPRTMNT")
            End If
        End Set
    End Property

    Public Property NONINVEN() As Short
        Get
            Return Me._NONINVEN
        End Get
        Set(value As Short)
            If Not Me._NONINVEN.Equals(value) Then
                Me.SendPropertyChanging()
                Me._NONINVEN = value
                Me.SendPropertyChanged("NONINVEN")
            End If
        End Set
    End Property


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

    Public Property DSCRIPTN() As String
        Get
            Return Me._DSCRIPTN
        End Get
        Set(ByVal value As String)
            If Not String.Equals(Me._DSCRIPTN, value) Then
                Me.SendPropertyChanging()
                Me._DSCRIPTN = value
                Me.SendPropertyChanged("DSCRIPTN")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Decimal &lt;&gt; compares numeric value, so 1.0 and 1.00 are equal. The setter then keeps
    ''' the old scale and raises no events.
    ''' </summary>
    Public Property AMNTOPST() As Decimal
        Get
            Return Me._AMNTOPST
        End Get
        Set(ByVal value As Decimal)
            If (Me._AMNTOPST <> value) Then
                Me.SendPropertyChanging()
                Me._AMNTOPST = value
                Me.SendPropertyChanged("AMNTOPST")
            End If
        End Set
    End Property


    Public Property QUANTITY() As Decimal
        Get
            Return Me._QUANTITY
        End Get
        Set(ByVal value As Decimal)
            If (Me._QUANTITY <> value) Then
                Me.SendPropertyChanging()
                Me._QUANTITY = value
                Me.SendPropertyChanged("QUANTITY")
            End If
        End Set
    End Property

    Public Property ACTINDX() As Integer
        Get
            Return Me._ACTINDX
        End Get
        Set(ByVal value As Integer)
            If Not Me._ACTINDX.Equals(value) Then
                Me.SendPropertyChanging()
                Me._ACTINDX = value
                Me.SendPropertyChanged("ACTINDX")
            End If
        End Set
    End Property


    Public Property Original_Line_Sequence() As Integer
        Get
            Return Me._Original_Line_Sequence
        End Get
        Set(value As Integer)
            If Not Me._Original_Line_Sequence.Equals(value) Then
                Me.SendPropertyChanging()
                Me._Original_Line_Sequence = value
                Me.SendPropertyChanged("Original_Line_Sequence")
            End If
        End Set
    End Property


    Public Property CB_ShowVendorToggle() As Byte
        Get
            Return Me._CB_ShowVendorToggle
        End Get
        Set(ByVal value As Byte)
            If Not Me._CB_ShowVendorToggle.Equals(value) Then
                Me.SendPropertyChanging()
                Me._CB_ShowVendorToggle = value
                Me.SendPropertyChanged("CB_ShowVendorToggle")
            End If
        End Set
    End Property


    ''' <summary>
    ''' This setter raises events, but both buffer copies bypass it and use the backing field.
    ''' </summary>
    Public Property DEX_ROW_ID() As Integer
        Get
            Return Me._DEX_ROW_ID
        End Get
        Set(ByVal value As Integer)
            If Not Me._DEX_ROW_ID.Equals(value) Then
                Me.SendPropertyChanging()
                Me._DEX_ROW_ID = value
                Me.SendPropertyChanged("DEX_ROW_ID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Raised with the shared empty-name args, and only when a handler is attached.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If Me.PropertyChangingEvent IsNot Nothing Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Unlike PropertyChanging, each raise gets a new args object that carries the property name.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If Me.PropertyChangedEvent IsNot Nothing Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
