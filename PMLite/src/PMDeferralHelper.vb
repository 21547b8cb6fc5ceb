' Collects the details of one payables voucher or sales document through COM-visible properties,
' and passes them to the Deferrals class to create, rebuild, count, query or delete TALROTO
' distribution lines. A caller sets the properties first, such as VoucherNumber, ControlType, the
' project and billing codes, DocumentDate and ConnCls, and then calls one method. The create and
' recreate methods copy those properties into a PayablesVoucher or SOPHeaderFields and into a
' TALROTOTransaction record. They open a CompanyDataDataContext through a clone of ConnCls and
' report their outcome as a TWO.ErrHandler.ErrHandler instead of throwing. Every method that
' reaches the database works through its own Deferrals instance, whose ConnClass is another clone
' of ConnCls; the smaller query methods return plain values and rethrow failures.
Imports System.Runtime.InteropServices
Imports TWO.ErrHandler
Imports TWO.Connection
Imports System.Threading
Imports PMLite.deferrals
Imports PMLite.SharedCode
Imports PMLite.myTypes

''' <summary>
''' Every method reads the property fields at the moment it is called, so a caller reusing one
''' instance for several documents must reset each property that differs between them.
''' </summary>
<ComClass()> Public Class PMDeferralHelper
    Implements IDisposable

#Region " Properties "
    ''' <summary>
    ''' This is the connection every method clones. ConnCls reads and writes this same field, so
    ''' assigning ConnCls changes what later clones are taken from.
    ''' </summary>
    Private _connclass As New TWO.Connection.Connection
    ''' <summary>
    ''' When False, existsVoucherDeferrals and existsSalesDocumentDeferrals return False without
    ''' opening anything. The value is also passed to every Deferrals constructor.
    ''' </summary>
    Private Member_DeferralProductInstalled As Boolean = False
    Public Property DeferralProductInstalled() As Boolean
        Get
            Return Member_DeferralProductInstalled
        End Get
        Set(ByVal Value As Boolean)
            Member_DeferralProductInstalled = Value
        End Set
    End Property
    Private Member_NonInventory As Integer
    Public Property NonInventory() As Integer
        Get
            Return Member_NonInventory
        End Get
        Set(ByVal Value As Integer)
            Member_NonInventory = Value
        End Set
    End Property
    Private Member_Department As String = String.Empty
    Public Property Department() As String
        Get
            Return Member_Department
        End Get
        Set(ByVal Value As String)
            Member_Department = Value
        End Set
    End Property
    ''' <summary>
    ''' The default of #1/1/1900# goes straight into GLPOSTDT when no date is set, because the
    ''' create and recreate methods copy DocumentDate without checking it.
    ''' </summary>
    Private Member_DocumentDate As Date = #1/1/1900#
    Public Property DocumentDate() As Date
        Get
            Return Member_DocumentDate
        End Get
        Set(ByVal Value As Date)
            Member_DocumentDate = Value
        End Set
    End Property
    ''' <summary>
    ''' The value is copied unchanged into the record's Project_Component. COM callers bind to the
    ''' property name as spelled, so renaming it breaks them.
    ''' </summary>
    Private _componentcode As String
    Public Property ComponenentCode() As String
        Get
            Return _componentcode
        End Get
        Set(ByVal Value As String)
            _componentcode = Value
        End Set
    End Property
    Private _taskcode As String
    Public Property TaskCode() As String
        Get
            Return _taskcode
        End Get
        Set(ByVal Value As String)
            _taskcode = Value
        End Set
    End Property
    Private _billingcode As String = String.Empty
    Public Property BillingCode() As String
        Get
            Return _billingcode
        End Get
        Set(ByVal Value As String)
            _billingcode = Value
        End Set
    End Property
    ''' <summary>
    ''' The flag is stored as an Integer. The setter writes 1 for True and 0 for False, and the
    ''' getter returns True only for 1. The transaction record receives the same 1 or 0 through
    ''' If(ShowVendorToggle, 1, 0).
    ''' </summary>
    Private _rljcshowvendortoggle As Integer
    Public Property ShowVendorToggle() As Boolean
        Get
            Return IIf(_rljcshowvendortoggle = 1, True, False)
        End Get
        Set(ByVal Value As Boolean)
            _rljcshowvendortoggle = IIf(Value, 1, 0)
        End Set
    End Property
    Private _quantity As Decimal
    Public Property Quantity() As Decimal
        Get
            Return _quantity
        End Get
        Set(ByVal Value As Decimal)
            _quantity = Value
        End Set
    End Property
    Private _rljcdescription As String = String.Empty
    Public Property Description() As String
        Get
            Return _rljcdescription
        End Get
        Set(ByVal Value As String)
            _rljcdescription = Value
        End Set
    End Property
    Private _rljcsequencenumber As TalrotoSequenceTypes
    Public Property TALROTOSequenceNumber() As TalrotoSequenceTypes
        Get
            Return _rljcsequencenumber
        End Get
        Set(ByVal Value As TalrotoSequenceTypes)
            _rljcsequencenumber = Value
        End Set
    End Property
    ''' <summary>
    ''' Copied into the record's Billing_Type by each method that builds a TALROTOTransaction.
    ''' </summary>
    Private _billingtype As BillingTypes
    Public Property BillingType() As BillingTypes
        Get
            Return _billingtype
        End Get
        Set(ByVal Value As BillingTypes)
            _billingtype = Value
        End Set
    End Property
    ''' <summary>
    ''' Copied into the record's Case_Number; the empty default passes through as an empty case
    ''' number.
    ''' </summary>
    Private _projectnumber As String = String.Empty
    Public Property ProjectNumber() As String
        Get
            Return _projectnumber
        End Get
        Set(ByVal Value As String)
            _projectnumber = Value
        End Set
    End Property
    Private _taxamount As Decimal
    Public Property TaxAmount() As Decimal
        Get
            Return _taxamount
        End Get
        Set(ByVal Value As Decimal)
            _taxamount = Value
        End Set
    End Property
    Private _miscamount As Decimal
    Public Property MiscAmount() As Decimal
        Get
            Return _miscamount
        End Get
        Set(ByVal Value As Decimal)
            _miscamount = Value
        End Set
    End Property
    Private _freightamount As Decimal
    Public Property FreightAmount() As Decimal
        Get
            Return _freightamount
        End Get
        Set(ByVal Value As Decimal)
            _freightamount = Value
        End Set
    End Property
    Private _traddiscount As Decimal
    Public Property TradeDiscAmount() As Decimal
        Get
            Return _traddiscount
        End Get
        Set(ByVal Value As Decimal)
            _traddiscount = Value
        End Set
    End Property
    Private _PurchaseAmount As Decimal
    Public Property PurchaseAmount() As Decimal
        Get
            Return _PurchaseAmount
        End Get
        Set(ByVal Value As Decimal)
            _PurchaseAmount = Value
        End Set
    End Property
    Private _ponumber As String = String.Empty
    Public Property PONumber() As String
        Get
            Return _ponumber
        End Get
        Set(ByVal Value As String)
            _ponumber = Value
        End Set
    End Property
    Private _vendordocument As String = String.Empty
    Public Property VendorDocNumber() As String
        Get
            Return _vendordocument
        End Get
        Set(ByVal Value As String)
            _vendordocument = Value
        End Set
    End Property
    ''' <summary>
    ''' CalledBy is copied twice, into the voucher or SOP header and into the record's CALLEDBY, so
    ''' both carry the same value.
    ''' </summary>
    Private _calledby As Integer
    Public Property CalledBy() As Integer
        Get
            Return _calledby
        End Get
        Set(ByVal Value As Integer)
            _calledby = Value
        End Set
    End Property
    ''' <summary>
    ''' Together with VoucherNumber this forms the key for the existing-lines check in the create
    ''' methods and for the record's CNTRLTYP.
    ''' </summary>
    Private _controltype As Integer
    Public Property ControlType() As Integer
        Get
            Return _controltype
        End Get
        Set(ByVal Value As Integer)
            _controltype = Value
        End Set
    End Property
    ''' <summary>
    ''' The create methods trim this before the duplicate check but copy it untrimmed into the
    ''' voucher, header and record. Setting it to Nothing makes that Trim throw, which is then
    ''' reported as ErrNumber 90.
    ''' </summary>
    Private _vouchernumber As String = String.Empty
    Public Property VoucherNumber() As String
        Get
            Return _vouchernumber
        End Get
        Set(ByVal Value As String)
            _vouchernumber = Value
        End Set
    End Property
    Private _glpostdate As Date = #1/1/1900#
    Public Property GLPostDate() As Date
        Get
            Return _glpostdate
        End Get
        Set(ByVal Value As Date)
            _glpostdate = Value
        End Set
    End Property
    Private _amounttopost As Decimal
    Public Property AmountToPost() As Decimal
        Get
            Return _amounttopost
        End Get
        Set(ByVal Value As Decimal)
            _amounttopost = Value
        End Set
    End Property
    Private _accountindex As Integer
    Public Property AccountIndex() As Integer
        Get
            Return _accountindex
        End Get
        Set(ByVal Value As Integer)
            _accountindex = Value
        End Set
    End Property
    Private _linesequence As Integer
    Public Property LineSequence() As Integer
        Get
            Return _linesequence
        End Get
        Set(ByVal Value As Integer)
            _linesequence = Value
        End Set
    End Property
    Private _documentnumber As String = String.Empty
    Public Property DocumentNumber() As String
        Get
            Return _documentnumber
        End Get
        Set(ByVal Value As String)
            _documentnumber = Value
        End Set
    End Property
    ''' <summary>
    ''' After Dispose this holds Nothing, so any later method that calls ConnCls.Clone or
    ''' _connclass.Clone fails with a NullReferenceException.
    ''' </summary>
    Public Property ConnCls() As TWO.Connection.Connection
        Get
            Return _connclass
        End Get
        Set(ByVal Value As TWO.Connection.Connection)
            _connclass = Value
        End Set
    End Property
#End Region

#Region " Methods "
    ''' <summary>
    ''' Rebuilds the payables distribution lines for VoucherNumber/ControlType from the current
    ''' properties. Unlike createTalrotoDistributions, it does not first check for existing lines.
    ''' </summary>
    Public Function recreateTalrotoDistributions() As TWO.ErrHandler.ErrHandler
        ' GPInit prepares the handler before any path can reach the Catch blocks that fill it in.
        Dim errhnd As New TWO.ErrHandler.ErrHandler
        errhnd.GPInit()

        Dim progressForm As New ProgressForm.Progress
        progressForm.Message = "Recreating PM Lite distributions ..."
        ' The progress window runs on its own thread, so it keeps showing while this thread does
        ' the database work. IsBackground lets the process exit even if that thread is still
        ' running.
        Dim progressThread As New System.Threading.Thread(AddressOf progressForm.Progress)
        progressThread.IsBackground = True
        progressThread.Start()

        ' The Finally below disposes connectionObj, the object Clone returned, and never calls
        ' Dispose on _connclass itself.
        Dim connectionObj As TWO.Connection.Connection = _connclass.Clone
        Try
            Using ctx As New CompanyDataDataContext
                ' dbConnect ties ctx to the cloned connection. The same ctx is later assigned to
                ' deferralClass.CompanyDataContext.
                connectionObj.dbConnect(ctx)
                ' The voucher identity is carried twice, in oPayablesVoucher and in the record
                ' filled below, so both arguments to the deferral call describe the same document.
                Dim oPayablesVoucher As New PayablesVoucher
                oPayablesVoucher.VoucherNumber = VoucherNumber
                oPayablesVoucher.ControlType = ControlType
                oPayablesVoucher.CalledBy = CalledBy
                oPayablesVoucher.VendorDocNumber = VendorDocNumber
                oPayablesVoucher.PONumber = PONumber

                Dim oTALROTOTransaction As New TALROTOTransaction
                ' The transaction is given a Clone, as the deferral class below is: disposing each
                ' line's transaction disposes its connection, which the caller still holds otherwise.
                oTALROTOTransaction.ConnCls = ConnCls.Clone
                ' Every record field comes from a property at call time. A property left at its
                ' default goes in as that default, for example an empty BillingCode or a GLPOSTDT
                ' of 1/1/1900.
                With oTALROTOTransaction.Record
                    .VNDDOCNM = oPayablesVoucher.VendorDocNumber
                    .VCHRNMBR = oPayablesVoucher.VoucherNumber
                    .CNTRLTYP = oPayablesVoucher.ControlType
                    .CALLEDBY = CalledBy
                    .Billing_Type = BillingType
                    .Case_Number = ProjectNumber
                    .DSCRIPTN = Description
                    .QUANTITY = Quantity
                    .CB_ShowVendorToggle = If(ShowVendorToggle, 1, 0)
                    .Billing_Code = BillingCode
                    .Task_Code = TaskCode
                    .Project_Component = ComponenentCode
                    .GLPOSTDT = DocumentDate
                    .OverRideGLPostDate = 0
                End With

                Dim deferralClass As deferrals.Deferrals
                ' The deferral object gets ctx and its own ConnCls clone, separate from
                ' connectionObj and from the transaction's clone.
                deferralClass = New deferrals.Deferrals(DeferralProductInstalled)
                deferralClass.CompanyDataContext = ctx
                deferralClass.ConnClass = ConnCls.Clone
                Dim numRecords As Integer
                Try
                    numRecords = deferralClass.recreateTALROTODistributions(oPayablesVoucher _
                                                               , oTALROTOTransaction)
                Finally
                    ' Disposal runs whether the call succeeds or throws.
                    deferralClass.Dispose()
                End Try
                deferralClass = Nothing
                ' The context's connection is closed before the success throw, and so before the
                ' Using block disposes ctx.
                ctx.Connection.Close()
                ' Success is reported by throwing dravonixErr with ErrNumber 0. The count is carried
                ' in the message, for example 12 lines giving "12 records created.". The dravonixErr
                ' handler below turns it into the returned ErrHandler.
                Throw New dravonixErr With {.ErrNumber = 0, .ErrMessage = numRecords & " records created.", .ErrorCategory = "createTalrotoDistributions"}
            End Using
        Catch oExcept As dravonixErr
            ' Both the success signal and any failure raised as dravonixErr arrive here, and their
            ' number, message and category are copied unchanged. A caller therefore tests
            ' ErrNumber: 0 with "12 records created." means success.
            With errhnd
                .ErrMsg = oExcept.ErrMessage
                .ErrorCategory = oExcept.ErrorCategory
                .ErrNumber = oExcept.ErrNumber
                .GPAppendError(errhnd, True)
            End With
            Return errhnd
        Catch ex As Exception
            ' Any other exception is reported with its message, ErrNumber 90 and category "Main".
            ' This covers a failure in dbConnect or in the deferral call.
            With errhnd
                .ErrMsg = ex.Message
                .ErrorCategory = "Main"
                .ErrNumber = 90
                .GPAppendError(errhnd, True)
            End With
            Return errhnd
        Finally
            ' This runs after either Return, so the progress window is told to quit and the
            ' connection clone is disposed whatever the outcome.
            progressForm.Quit()
            connectionObj.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Follows the same flow as recreateTalrotoDistributions, but it refuses to run when lines
    ''' already exist and calls createDistributions. The ErrNumber it returns is 0 with the count on
    ''' success, 1 when lines already exist, and 90 for any other exception.
    ''' </summary>
    Public Function createTalrotoDistributions() As TWO.ErrHandler.ErrHandler
        Dim errhnd As New TWO.ErrHandler.ErrHandler
        errhnd.GPInit()
        Dim progressForm As New ProgressForm.Progress
        progressForm.Message = "Processing Payables..."
        Dim progressThread As New System.Threading.Thread(AddressOf progressForm.Progress)
        progressThread.IsBackground = True
        progressThread.Start()

        Dim connectionObj As TWO.Connection.Connection = _connclass.Clone
        Try
            Using ctx As New CompanyDataDataContext
                connectionObj.dbConnect(ctx)
                Dim oPayablesVoucher As New PayablesVoucher
                oPayablesVoucher.VoucherNumber = VoucherNumber
                oPayablesVoucher.ControlType = ControlType
                oPayablesVoucher.CalledBy = CalledBy
                oPayablesVoucher.VendorDocNumber = VendorDocNumber
                oPayablesVoucher.PONumber = PONumber

                Dim oTALROTOTransaction As New TALROTOTransaction
                ' Unlike the recreate method, the record is given ConnCls itself rather than a
                ' clone.
                oTALROTOTransaction.ConnCls = ConnCls
                With oTALROTOTransaction.Record
                    .VNDDOCNM = oPayablesVoucher.VendorDocNumber
                    .VCHRNMBR = oPayablesVoucher.VoucherNumber
                    .CNTRLTYP = oPayablesVoucher.ControlType
                    .CALLEDBY = CalledBy
                    .Billing_Type = BillingType
                    .Case_Number = ProjectNumber
                    .DSCRIPTN = Description
                    .QUANTITY = Quantity
                    .CB_ShowVendorToggle = If(ShowVendorToggle, 1, 0)
                    .Billing_Code = BillingCode
                    .Task_Code = TaskCode
                    .Project_Component = ComponenentCode
                    .GLPOSTDT = DocumentDate
                    .OverRideGLPostDate = 0
                End With

                ' The duplicate check runs after the record is filled but before any Deferrals
                ' object exists, so a refusal creates nothing. For example, " V100 " with control
                ' type 1 is checked as "V100" and 1, and a match throws ErrNumber 1 to the first
                ' Catch.
                If ctx.existsTALROTOVoucherDetails(VoucherNumber.Trim, ControlType) = True Then
                    Throw New dravonixErr With {.ErrNumber = 1, .ErrMessage = "PM Lite Voucher records already exist.  Cannot create new records", .ErrorCategory = "createTalrotoDistributions"}
                End If

                Dim deferralClass As deferrals.Deferrals
                deferralClass = New deferrals.Deferrals(DeferralProductInstalled)
                deferralClass.CompanyDataContext = ctx
                deferralClass.ConnClass = ConnCls.Clone
                Dim numRecords As Integer
                Try
                    numRecords = deferralClass.createDistributions(oPayablesVoucher _
                                                               , oTALROTOTransaction)
                Finally
                    deferralClass.Dispose()
                End Try
                deferralClass = Nothing
                ' Here the context's connection is both closed and disposed before the success
                ' throw.
                ctx.Connection.Close()
                ctx.Connection.Dispose()
                ' Same success-by-exception path as in recreateTalrotoDistributions.
                Throw New dravonixErr With {.ErrNumber = 0, .ErrMessage = numRecords & " records created.", .ErrorCategory = "createTalrotoDistributions"}
            End Using
        Catch oExcept As dravonixErr
            With errhnd
                .ErrMsg = oExcept.ErrMessage
                .ErrorCategory = oExcept.ErrorCategory
                .ErrNumber = oExcept.ErrNumber
                .GPAppendError(errhnd, True)
            End With
            Return errhnd
        Catch ex As Exception
            With errhnd
                .ErrMsg = ex.Message
                .ErrorCategory = "Main"
                .ErrNumber = 90
                .GPAppendError(errhnd, True)
            End With
            Return errhnd
        Finally
            ' Quits the progress window and disposes the clone on the success, refusal and failure
            ' paths alike.
            progressForm.Quit()
            connectionObj.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Returns False at once when the deferral product is not installed, so no clone is made and a
    ''' Nothing voucher number is never trimmed. Otherwise the trimmed number is queried, and any
    ''' exception is rethrown to the caller rather than turned into an ErrHandler.
    ''' </summary>
    Public Function existsVoucherDeferrals(ByVal nVoucherNumber As String) As Boolean
        Try
            If Not DeferralProductInstalled Then Return False
            Dim deferralClass As New deferrals.Deferrals(DeferralProductInstalled)
            deferralClass.ConnClass = ConnCls.Clone
            ' The Using block disposes deferralClass whether the query returns or throws.
            Using deferralClass
                Return deferralClass.existsVoucherDeferrals(nVoucherNumber.Trim)
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' The SOP type is converted to DeferralRecordType by CType on its numeric value. Each document
    ''' type must therefore have the same number in both enums, and the module passed is always
    ''' SalesOrderProcessing.
    ''' </summary>
    Public Function existsSalesDocumentDeferrals(ByVal nSopNumber As String _
                                                 , ByVal nSopType As GPSOPTypes) As Boolean
        Try
            If Not DeferralProductInstalled Then Return False
            Dim deferralClass As New deferrals.Deferrals(DeferralProductInstalled)
            deferralClass.ConnClass = ConnCls.Clone
            Using deferralClass
                Return deferralClass.existsDocumentDeferrals(nSopNumber.Trim _
                                                          , DeferralModule.SalesOrderProcessing _
                                                          , CType(nSopType, DeferralRecordType))
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns the count that deleteTALROTODistributions reports. Init is called on the cloned
    ''' connection before the delete, and the voucher number is passed untrimmed, unlike in the
    ''' exists methods.
    ''' </summary>
    Public Function deleteTalrotoDistributions(ByVal nVoucherNumber As String _
                                            , ByVal nControlType As Integer) As Integer
        Try
            Dim numRecords As Integer = 0
            Dim deferralClass As New deferrals.Deferrals(DeferralProductInstalled)
            deferralClass.ConnClass = ConnCls.Clone
            With deferralClass
                .ConnClass.Init()
                numRecords = .deleteTALROTODistributions(nVoucherNumber _
                                                      , nControlType)
                .Dispose()
            End With
            Return numRecords
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Uses the same pattern as deleteTalrotoDistributions: Init on the clone, an untrimmed voucher
    ''' number, and the deferral class's count returned as is.
    ''' </summary>
    Public Function getProjectCountFromTALROTODistributions(ByVal nVoucherNumber As String _
                                                         , ByVal nControlType As Integer) As Integer
        Try
            Dim projectCount As Integer = 0
            Dim deferralClass As New deferrals.Deferrals(DeferralProductInstalled)
            deferralClass.ConnClass = ConnCls.Clone
            With deferralClass
                .ConnClass.Init()
                projectCount = .getProjectCountFromTalrotoDists(nVoucherNumber _
                                                          , nControlType)
                .Dispose()
            End With
            Return projectCount
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' No Init call is made on the clone before this query, unlike the delete and project-count
    ''' methods.
    ''' </summary>
    Public Function getNextTALROTOLineSeqNumber(ByVal nVoucherNumber As String _
                                                , ByVal nControlType As Integer) As Integer
        Try
            Dim lineSeqNumber As Integer = 0
            Dim deferralClass As New deferrals.Deferrals(DeferralProductInstalled)
            deferralClass.ConnClass = ConnCls.Clone
            With deferralClass
                lineSeqNumber = .getNextTALROTOLineSeqNumber(nVoucherNumber _
                                                          , nControlType)
                .Dispose()
            End With
            Return lineSeqNumber
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' lineCount is returned only after the query assigns it. A failure rethrows the exception
    ''' instead of returning the initial 0.
    ''' </summary>
    Public Function countTALROTOLineItems(ByVal nVoucherNumber As String _
                                       , ByVal nControlType As Integer) As Integer
        Dim lineCount As Integer = 0
        Dim deferralClass As deferrals.Deferrals

        Try

            deferralClass = New deferrals.Deferrals(DeferralProductInstalled)
            deferralClass.ConnClass = ConnCls.Clone
            With deferralClass

                lineCount = .countTALROTOLineItems(nVoucherNumber _
                                                , nControlType)
                .Dispose()
            End With
            Return lineCount
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Sales counterpart of recreateTalrotoDistributions. It shows no progress window, and it
    ''' reuses VoucherNumber as the SOP number and ControlType as the SOP type.
    ''' </summary>
    Public Function recreateSOPTalrotoDistributions() As TWO.ErrHandler.ErrHandler
        Dim errhnd As New TWO.ErrHandler.ErrHandler
        errhnd.GPInit()

        Dim connectionObj As TWO.Connection.Connection = _connclass.Clone
        Try
            Using ctx As New CompanyDataDataContext
                connectionObj.dbConnect(ctx)
                Dim oSOPHeader As New SOPHeaderFields
                oSOPHeader.SOPNumber = VoucherNumber
                oSOPHeader.SopType = ControlType
                oSOPHeader.CalledBy = CalledBy
                oSOPHeader.VendorDocNumber = VendorDocNumber
                oSOPHeader.PONumber = PONumber

                ' The record is filled in the same way as on the payables path, but only the
                ' helper itself and True are passed to the deferral call.
                Dim oTALROTOTransaction As New TALROTOTransaction
                oTALROTOTransaction.ConnCls = ConnCls
                With oTALROTOTransaction.Record
                    .VNDDOCNM = oSOPHeader.VendorDocNumber
                    .VCHRNMBR = oSOPHeader.SOPNumber
                    .CNTRLTYP = oSOPHeader.SopType
                    .CALLEDBY = CalledBy
                    .Billing_Type = BillingType
                    .Case_Number = ProjectNumber
                    .DSCRIPTN = Description
                    .QUANTITY = Quantity
                    .CB_ShowVendorToggle = If(ShowVendorToggle, 1, 0)
                    .Billing_Code = BillingCode
                    .Task_Code = TaskCode
                    .Project_Component = ComponenentCode
                    .GLPOSTDT = DocumentDate
                    .OverRideGLPostDate = 0
                End With

                Dim numRecords As Integer
                Dim deferralClass As New deferrals.Deferrals(DeferralProductInstalled)
                deferralClass.CompanyDataContext = ctx
                deferralClass.ConnClass = ConnCls.Clone
                ' The Using block disposes deferralClass whether talrotoAutoCreateSopItems returns
                ' or throws.
                Using deferralClass
                    ' The call receives this helper itself, with True.
                    ' AutoCreateTalrotoSOPDistributions makes the same call with False.
                    numRecords = deferralClass.talrotoAutoCreateSopItems(Me, True)
                End Using
                ' The connection is closed before the success throw, so the first Catch returns
                ' ErrNumber 0 with the count and this method's category.
                ctx.Connection.Close()
                ' Success is signalled by a dravonixErr carrying the count, as in the payables
                ' methods.
                Throw New dravonixErr With {.ErrNumber = 0, .ErrMessage = numRecords & " records created.", .ErrorCategory = "recreateSOPTalrotoDistributions"}
            End Using
        Catch oExcept As dravonixErr
            With errhnd
                .ErrMsg = oExcept.ErrMessage
                .ErrorCategory = oExcept.ErrorCategory
                .ErrNumber = oExcept.ErrNumber
                .GPAppendError(errhnd, True)
            End With
            Return errhnd
        Catch ex As Exception
            ' Other failures are tagged "Main" with ErrNumber 90, as on the payables path.
            With errhnd
                .ErrMsg = ex.Message
                .ErrorCategory = "Main"
                .ErrNumber = 90
                .GPAppendError(errhnd, True)
            End With
            Return errhnd
        Finally

            ' No progress window is started here, so the Finally only disposes the connection
            ' clone.
            connectionObj.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Unlike the other SOP methods, success is not signalled by an exception. The count from
    ''' talrotoAutoCreateSopItems is discarded and ErrNumber is set to 0 after the Try, and a
    ''' dravonixErr that the call throws still returns through the first Catch with its own number.
    ''' </summary>
    Public Function AutoCreateTalrotoSOPDistributions() As TWO.ErrHandler.ErrHandler
        Dim errhnd As New TWO.ErrHandler.ErrHandler
        errhnd.GPInit()
        Try


            ' Here the clone is owned by a Using block, and Init is called on it before dbConnect.
            Using connectionObj As TWO.Connection.Connection = _connclass.Clone
                connectionObj.Init()
                Using ctx As New CompanyDataDataContext
                    connectionObj.dbConnect(ctx)

                    ' The deferral object receives a second clone through the object initializer
                    ' but no CompanyDataContext. The nested Using blocks dispose it, then ctx,
                    ' then the connection clone, on both normal and exceptional exit.
                    Using deferralClass As New deferrals.Deferrals(DeferralProductInstalled) With {.ConnClass = ConnCls.Clone}
                        deferralClass.talrotoAutoCreateSopItems(Me, False)
                    End Using
                End Using
            End Using
        Catch oExcept As dravonixErr
            With errhnd
                .ErrMsg = oExcept.ErrMessage
                .ErrorCategory = oExcept.ErrorCategory
                .ErrNumber = oExcept.ErrNumber
                .GPAppendError(errhnd, True)
            End With
            Return errhnd
        Catch ex As Exception
            With errhnd
                .ErrMsg = ex.Message
                .ErrorCategory = "Main"
                .ErrNumber = 90
                .GPAppendError(errhnd, True)
            End With
            Return errhnd
        Finally

        End Try
        ' This is reached only when the Try ends without an exception, and GPAppendError is not
        ' called on this path.
        errhnd.ErrNumber = 0
        Return errhnd

    End Function
#End Region


#Region " Disposal "
    ''' <summary>
    ''' This flag makes Dispose run once: the second and later calls skip the body.
    ''' </summary>
    Private disposedValue As Boolean = False        ' To detect redundant calls
    ''' True to indicate that we should release objects because we are cleaning up ourselves.
    ''' False to indicate that the Finalize method is already running and will release objects for us.
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The disposing argument is not consulted. In both cases only the ConnCls reference is
        ' cleared, and the connection object is not disposed by this method.
        If Not Me.disposedValue Then
            ' Release any other aggregated objects
            ConnCls = Nothing

            ' Indicate that the instance has been disposed
            Me.disposedValue = True
        End If
    End Sub
    ''' Call Dispose when the instance hasn't already been disposed and
    ''' the Finalize method hasn't already run.
    Public Sub Dispose() Implements System.IDisposable.Dispose
        Me.Dispose(True)
        ' Change this instance so the Finalize method won't run
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    ''' <summary>
    ''' Works like existsSalesDocumentDeferrals, but takes the DeferralRecordType directly and has
    ''' no DeferralProductInstalled check, so every call creates a Deferrals instance and queries
    ''' through it.
    ''' </summary>
    Public Function existsDeferrals(ByVal nDocumentNumber As String _
                                                 , ByVal nControlType As DeferralRecordType) As Boolean

        Try
            Dim deferralClass As New deferrals.Deferrals(DeferralProductInstalled)
            deferralClass.ConnClass = ConnCls.Clone
            Using deferralClass
                Return deferralClass.existsDocumentDeferrals(nDocumentNumber.Trim _
                                                          , DeferralModule.SalesOrderProcessing _
                                                          , nControlType)
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Sales counterpart of createTalrotoDistributions, with the same duplicate guard and progress
    ''' window.
    ''' </summary>
    Public Function createSOPTalrotoDistributions() As TWO.ErrHandler.ErrHandler
        Dim errhnd As New TWO.ErrHandler.ErrHandler
        errhnd.GPInit()
        Dim progressForm As New ProgressForm.Progress
        progressForm.Message = "Processing SOP Items..."
        Dim progressThread As New System.Threading.Thread(AddressOf progressForm.Progress)
        progressThread.IsBackground = True
        progressThread.Start()

        Dim connectionObj As TWO.Connection.Connection = _connclass.Clone
        Try
            Using ctx As New CompanyDataDataContext
                connectionObj.dbConnect(ctx)
                Dim oSOPHeader As New SOPHeaderFields
                oSOPHeader.SOPNumber = VoucherNumber
                oSOPHeader.SopType = ControlType
                oSOPHeader.CalledBy = CalledBy
                oSOPHeader.VendorDocNumber = VendorDocNumber
                oSOPHeader.PONumber = PONumber

                Dim oTALROTOTransaction As New TALROTOTransaction
                oTALROTOTransaction.ConnCls = ConnCls
                With oTALROTOTransaction.Record
                    .VNDDOCNM = oSOPHeader.VendorDocNumber
                    .VCHRNMBR = oSOPHeader.SOPNumber
                    .CNTRLTYP = oSOPHeader.SopType
                    .CALLEDBY = CalledBy
                    .Billing_Type = BillingType
                    .Case_Number = ProjectNumber
                    .DSCRIPTN = Description
                    .QUANTITY = Quantity
                    .CB_ShowVendorToggle = If(ShowVendorToggle, 1, 0)
                    .Billing_Code = BillingCode
                    .Task_Code = TaskCode
                    .Project_Component = ComponenentCode
                    .GLPOSTDT = DocumentDate
                    .OverRideGLPostDate = 0
                End With
                ' Applies the same existence guard as the payables path, keyed on the trimmed SOP
                ' number and SOP type that VoucherNumber and ControlType hold here.
                If ctx.existsTALROTOVoucherDetails(VoucherNumber.Trim, ControlType) = True Then
                    Throw New dravonixErr With {.ErrNumber = 1, .ErrMessage = "PM Lite Voucher records already exist.  Cannot create new records", .ErrorCategory = "createSOPTalrotoDistributions"}
                End If

                Dim deferralClass As deferrals.Deferrals
                deferralClass = New deferrals.Deferrals(DeferralProductInstalled)
                deferralClass.CompanyDataContext = ctx
                deferralClass.ConnClass = ConnCls.Clone
                Dim numRecords As Integer
                Try
                    ' createDistributions is passed the SOP header in place of a PayablesVoucher,
                    ' with the record filled above.
                    numRecords = deferralClass.createDistributions(oSOPHeader _
                                                               , oTALROTOTransaction)
                Finally
                    deferralClass.Dispose()
                End Try
                deferralClass = Nothing
                ctx.Connection.Close()
                ' The context's connection is closed and disposed before the success throw, as in
                ' createTalrotoDistributions.
                ctx.Connection.Dispose()
                ' Success is signalled by a dravonixErr carrying the count.
                Throw New dravonixErr With {.ErrNumber = 0, .ErrMessage = numRecords & " records created.", .ErrorCategory = "createSOPTalrotoDistributions"}
            End Using
        Catch oExcept As dravonixErr
            With errhnd
                .ErrMsg = oExcept.ErrMessage
                .ErrorCategory = oExcept.ErrorCategory
                .ErrNumber = oExcept.ErrNumber
                .GPAppendError(errhnd, True)
            End With
            Return errhnd
        Catch ex As Exception
            With errhnd
                .ErrMsg = ex.Message
                .ErrorCategory = "Main"
                .ErrNumber = 90
                .GPAppendError(errhnd, True)
            End With
            Return errhnd
        Finally
            ' Quits the progress window and disposes the clone on every path out of the Try.
            progressForm.Quit()
            connectionObj.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Takes the SOP number and type as arguments instead of reading VoucherNumber and ControlType,
    ''' and builds no transaction record. On success it returns ErrNumber 0 with the message
    ''' "Success" rather than a count.
    ''' </summary>
    Public Function RecreateSOPLineDistributions(ByVal nSopNumber As String _
                                                 , ByVal nSopType As Integer) As TWO.ErrHandler.ErrHandler
        Dim errhnd As New TWO.ErrHandler.ErrHandler
        errhnd.GPInit()


        Dim connectionObj As TWO.Connection.Connection = _connclass.Clone
        Try
            Using ctx As New CompanyDataDataContext
                connectionObj.dbConnect(ctx)


                Dim deferralClass As New deferrals.Deferrals(DeferralProductInstalled)
                deferralClass.ConnClass = ConnCls.Clone
                With deferralClass
                    ' The deferral connection's ConnStr is replaced with the plain-text form of
                    ' connectionObj's secured connection string, so the recalculation uses the
                    ' string held by this method's clone.
                    .ConnClass.ConnStr = TWO.Authentication.Security.ConvertToUnsecureString(connectionObj.SecuredConnectionString)
                    ' A False result becomes a general exception, so it is reported as ErrNumber
                    ' 90 rather than a dravonixErr.
                    If .recreateSOPSalesDistributions(nSopNumber.Trim, nSopType) = False Then
                        Throw New Exception("Unable to sucessfully recreate the line item distributions for sales items.")
                    End If
                End With
                ' The connection is closed before the success throw. The thrown dravonixErr is
                ' then caught by the first Catch and returned with ErrNumber 0.
                ctx.Connection.Close()
                Throw New dravonixErr With {.ErrNumber = 0, .ErrMessage = "Success", .ErrorCategory = "RecreateSOPLineDistributions"}

            End Using
        Catch oExcept As dravonixErr
            With errhnd
                .ErrMsg = oExcept.ErrMessage
                .ErrorCategory = oExcept.ErrorCategory
                .ErrNumber = oExcept.ErrNumber
                .GPAppendError(errhnd, True)
            End With
            Return errhnd
        Catch ex As Exception
            With errhnd
                .ErrMsg = ex.Message
                ' Non-dravonixErr failures here are tagged with this method's name instead of "Main".
                .ErrorCategory = "RecreateSOPLineDistributions"
                .ErrNumber = 90
                .GPAppendError(errhnd, True)
            End With
            Return errhnd
        Finally

            ' Only the connection clone needs disposing here, because this method starts no
            ' progress window.
            connectionObj.Dispose()
        End Try
    End Function

End Class
