' Wraps one TALROTO_Voucher_DTL record with one ValidationOptions per Fields member and checks the
' record against those options. The constructor hands the record to loadLinqTblDefaults and fills
' every options slot. Callers then set flags through ValidateItems by Fields position and assign
' ConnCls if Case_Number has Exists set. Finally they call validateData, which returns the
' failures and sets ValidationErrorsFound. Dispose disposes ConnCls and drops the options.
Imports Microsoft.Dynamics.GP.eConnect.Serialization

Namespace deferrals
Friend Class TALROTOTransaction
    Implements IDisposable, ICloneable

#Region "eEnumerations"

    ''' <summary>
    ''' Each member name must equal a property name on TALROTO_Voucher_DTL. A member's position is
    ''' its index into ValidateItems, so reordering members moves their options.
    ''' </summary>
    Public Enum Fields
        VCHRNMBR
        CNTRLTYP
        CALLEDBY
        Billing_Type
        SEQNUMBR
        DSTSQNUM
        LNITMSEQ
        GLPOSTDT
        OverRideGLPostDate
        VNDDOCNM
        Case_Number
        Task_Code
        Project_Component
        PONUMBER
        DEPRTMNT
        Billing_Code
        DSCRIPTN
        AMNTOPST
        QUANTITY
        ACTINDX
        Original_Line_Sequence
        CB_ShowVendorToggle
    End Enum

#End Region

#Region "Fields"
    Private _connectionclass As TWO.Connection.Connection
    Private _record As New TALROTO_Voucher_DTL
    ''' <summary>
    ''' In a VB array declaration the bound is the last index, so the 22 Fields members give 23
    ''' slots, 0 to 22. validateData reads only slots 0 to 21.
    ''' </summary>
    Private _validateitems([Enum].GetValues(GetType(TALROTOTransaction.Fields)).Length) As ValidationOptions
    ''' <summary>
    ''' validateData only ever sets this to True. After one failing run it therefore stays True
    ''' through later runs until a caller resets it.
    ''' </summary>
    Private _errorsfound As Boolean = False
#End Region

#Region "Components"

    ''' <summary>
    ''' Walks Fields in declaration order and reads the same-named property of Record by reflection.
    ''' For each field it runs up to three checks in order: NotEmpty or NotZero, then Required, then
    ''' Exists. The first failing check records one entry and skips the rest, so each field yields
    ''' at most one message.
    ''' </summary>
    Public Function validateData() As TALROTOTransactionValidateArgsExceptions
        'this code will go through all the fields and excute the validation of the field.
        'Field, NotEmpty, NotZero, Validate Exists, Required
        Try
            Dim nArgs As New TALROTOTransactionValidateArgsExceptions
            Dim nRecord As TALROTO_Voucher_DTL = Me.Record
            Dim ErrorCount As Integer = 0
            Dim CurrentFieldCount As Integer = 0
            For Each nfield As Object In [Enum].GetValues(GetType(TALROTOTransaction.Fields))
                ' A member with no matching property leaves pi as Nothing. The
                ' NullReferenceException on the next line is not an ArgumentException, so it
                ' escapes validateData.
                Dim pi As System.Reflection.PropertyInfo = nRecord.GetType().GetProperty(nfield.ToString)
                Dim propType As Type = pi.PropertyType
                ' NotEmpty and NotZero run the same check: null or empty for String, zero for the
                ' listed numeric types, and nothing for DateTime and Boolean. For example,
                ' NotEmpty on a Decimal holding 0 gives "<name> is zero.". A string of spaces
                ' passes, and so does a property of an unlisted type such as Double.
                If Me.ValidateItems(CurrentFieldCount).NotEmpty OrElse Me.ValidateItems(CurrentFieldCount).NotZero Then
                    Try
                        Select Case pi.PropertyType
                            Case GetType(String)
                                If String.IsNullOrEmpty(pi.GetValue(nRecord, Nothing)) Then Throw New ArgumentException(nfield.ToString & " is null or empty.  ", nfield.ToString)
                            Case GetType(DateTime), GetType(Boolean)
                            Case GetType(Decimal), GetType(Integer), GetType(Long), GetType(Int32), GetType(Int16), GetType(Int64)
                                If Convert.ToDecimal(pi.GetValue(nRecord, Nothing)) = 0 Then Throw New ArgumentException(nfield.ToString & " is zero.  ", nfield.ToString)
                        End Select
                    Catch ex As ArgumentException
                        With nArgs
                            ' Both arrays grow by one per error and stay the same length, so index
                            ' i pairs a field with its message. When there are no errors, the
                            ' arrays are never allocated and stay Nothing.
                            ReDim Preserve .ErrorMessage(ErrorCount)
                            ReDim Preserve .FieldNames(ErrorCount)
                        End With
                        ' ParamName is the Fields member name. Trim drops the two trailing spaces
                        ' of the message, so "... is zero.  " is stored as "... is zero.".
                        nArgs.FieldNames(ErrorCount) = ex.ParamName.Trim
                        nArgs.ErrorMessage(ErrorCount) = ex.Message.Trim
                        ErrorCount = ErrorCount + 1
                        CurrentFieldCount = CurrentFieldCount + 1
                        Me.ValidationErrorsFound = True
                        Continue For
                    End Try
                End If
                ' This check is reached only when the first check passed or was off. A field with
                ' both NotEmpty and Required set that is empty therefore reports the NotEmpty
                ' message, not this one.
                If Me.ValidateItems(CurrentFieldCount).Required Then
                    Try
                        Select Case pi.PropertyType
                            Case GetType(String)
                                If String.IsNullOrEmpty(pi.GetValue(nRecord, Nothing)) Then
                                    Throw New ArgumentException(nfield.ToString & " is a requried field.  ", nfield.ToString)
                                End If
                            Case GetType(DateTime), GetType(Boolean)
                            Case GetType(Decimal), GetType(Integer), GetType(Long), GetType(Int32), GetType(Int16), GetType(Int64)
                                If Convert.ToDecimal(pi.GetValue(nRecord, Nothing)) = 0 Then
                                    Throw New ArgumentException(nfield.ToString & " is a requried field.  ", nfield.ToString)
                                End If
                        End Select
                    Catch ex As ArgumentException
                        With nArgs
                            ReDim Preserve .ErrorMessage(ErrorCount)
                            ReDim Preserve .FieldNames(ErrorCount)
                        End With
                        nArgs.FieldNames(ErrorCount) = ex.ParamName.Trim
                        nArgs.ErrorMessage(ErrorCount) = ex.Message.Trim
                        ErrorCount = ErrorCount + 1
                        CurrentFieldCount = CurrentFieldCount + 1
                        Me.ValidationErrorsFound = True
                        Continue For
                    End Try
                End If
                If Me.ValidateItems(CurrentFieldCount).Exists Then
                    Try
                        Select Case propType
                            Case GetType(String)
                                If IsNothing(pi.GetValue(nRecord, Nothing)) Then Throw New ArgumentException(nfield.ToString & " is null.  ", nfield.ToString)
                        End Select
                        ' A string field that is not also Required skips the lookup when it
                        ' is empty.
                        If Not Me.ValidateItems(CurrentFieldCount).Required Then
                            Select Case propType
                                Case GetType(String)
                                    If String.IsNullOrEmpty(pi.GetValue(nRecord, Nothing)) Then
                                        CurrentFieldCount = CurrentFieldCount + 1
                                        Continue For
                                    End If
                            End Select
                        End If
                        ' Only Case_Number has a lookup. Exists on any other field only checks
                        ' that a string is not Nothing.
                        Select Case nfield.ToString
                            Case TALROTOTransaction.Fields.Case_Number.ToString
                                ' ConnCls must be set first, because validateCaseNumber reads its
                                ' Database. If ConnCls is Nothing, the resulting
                                ' NullReferenceException escapes. If Database is empty, the
                                ' ArgumentException is recorded under the connection type's name
                                ' instead of Case_Number.
                                If Not Validations.validateCaseNumber(pi.GetValue(nRecord, Nothing), Me.ConnCls) Then Throw New ArgumentException("The " & nfield.ToString.Trim & " does not exist in the data.", nfield.ToString)
                        End Select
                    Catch ex As ArgumentException
                        With nArgs
                            ReDim Preserve .ErrorMessage(ErrorCount)
                            ReDim Preserve .FieldNames(ErrorCount)
                        End With
                        nArgs.FieldNames(ErrorCount) = ex.ParamName.Trim
                        nArgs.ErrorMessage(ErrorCount) = ex.Message.Trim
                        ErrorCount = ErrorCount + 1
                        Me.ValidationErrorsFound = True
                    End Try
                End If
                ' This is the shared advance for every path that did not Continue For.
                ' CurrentFieldCount must match nfield's position in Fields, or later fields would
                ' be checked with another field's options.
                CurrentFieldCount = CurrentFieldCount + 1
            Next nfield
            ' nArgs is never Nothing, but its arrays are Nothing when nothing failed, so test the
            ' arrays for Nothing rather than their length.
            Return nArgs
        Catch ex As Exception
            Throw ex
        End Try
    End Function

#End Region

#Region "Components"
    Public Property ValidationErrorsFound() As Boolean
        Get
            Return _errorsfound
        End Get
        Set(ByVal value As Boolean)
            _errorsfound = value
        End Set
    End Property
    Public Property ValidateItems() As ValidationOptions()
        Get
            Return _validateitems
        End Get
        Set(ByVal value As ValidationOptions())
            _validateitems = value
        End Set
    End Property
    Public Property ConnCls() As TWO.Connection.Connection
        Get
            Return _connectionclass
        End Get
        Set(ByVal value As TWO.Connection.Connection)
            _connectionclass = value
        End Set
    End Property
    Public Property Record() As TALROTO_Voucher_DTL
        Get
            Return _record
        End Get
        Set(ByVal value As TALROTO_Voucher_DTL)
            _record = value
        End Set
    End Property
#End Region

#Region "Constructors"
    Public Sub New()
        Global.PMLite.SharedCode.SharedObjects.loadLinqTblDefaults(_record)
        'Initialize the Validate Items.
        For i As Integer = 0 To Me.ValidateItems.Count - 1
            ValidateItems(i) = New ValidationOptions
        Next
    End Sub
#End Region

#Region "IDisposable Support"
    Private disposedValue As Boolean  ' IDisposable

    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            ' ConnCls is disposed only if it was assigned. After that it must not be used
            ' through any other reference.
            If Me.ConnCls IsNot Nothing Then Me.ConnCls.Dispose()
            ' After Dispose, validateData fails on its first options read, and that exception
            ' reaches the caller.
            _validateitems = Nothing
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

#Region "ICloneable Implementation"
    ''' <summary>
    ''' The copy shares Record, the ValidateItems array and ConnCls with its source. Setting
    ''' ValidateItems(0).Required on a clone also sets it on the original, and disposing either one
    ''' disposes the shared ConnCls. disposedValue and ValidationErrorsFound are copied as they
    ''' stand.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Return Me.MemberwiseClone
    End Function
#End Region


End Class
End Namespace
