Imports TWO.Connection

Namespace Helper

''' <summary>
''' ComClass exposes this class to COM clients, which create it through the implicit public
''' parameterless constructor, so adding only constructors that take arguments would break them.
''' </summary>
<Microsoft.VisualBasic.ComClass()> Public Class KeysRecord
   Implements ICloneable
   Private _controlnumber As String = String.Empty
   Private _controltype As Short = 0
   Private _batchnumber As String = String.Empty
   Private _batchsource As String = String.Empty
   Private _billingtype As Integer = 0
   Private _casenumber As String = String.Empty
   Private _customernumber As String = String.Empty
   Private _documentnumber As String = String.Empty
   Private _employeeid As String = String.Empty
   Private _journalid As Integer = 0
   Private _lineitemseq As Long = 0
   Private _originationfromjcl As Boolean = False
   Private _paymentnumber As String = String.Empty
   Private _recordstatus As Integer = 0
   Private _vendorid As String = String.Empty
   Private _wipstatus As Integer = 0
   Private _vouchernumber As String = String.Empty
   ''' <summary>
   ''' Starts at 0 and nothing in this class sets it; callers record the error code here.
   ''' </summary>
   Private _lastdberror As Integer
   Private _connclass As Connection
   ''' <summary>
   ''' dbConnect replaces this initial context with one built from ConnCls, so queries run before
   ''' dbConnect use this unconfigured instance.
   ''' </summary>
   Private _companydatacontext As CompanyDataDataContext = New CompanyDataDataContext
   Private _connection As Connection

   '*********************************************************************
   ' / Property: CompanyDataContext
   '    Notes: represents the MS SQL Server database where TWO data structures come from
   '   Rules: <none>
   ' Returns: DataContext connected to TWO data on MS SQL Server
   '   Calls: <none>
   ' Modification History:
   ' Date      Reason
   ' 05/21/09  TWO-898 research table contents
   '*********************************************************************
   Friend Property CompanyDataContext() As CompanyDataDataContext
      Get
         Return Me._companydatacontext
      End Get
      Set(ByVal value As CompanyDataDataContext)
         Me._companydatacontext = value
      End Set
   End Property

   '*********************************************************************
   '   Property: Connection
   '      Notes: representation of a singleton database connection that this application uses
   '     Rules: <none>
   '   Returns: singleton database connection that this application uses
   '     Calls: <none>
   ' Assumption: Designed to avoid exceeding 64 bit database user connection limit
   '            more than a single database connection may be used in specific circumstance
   ' Modification History:
   ' Date      Reason
   ' 04/17/08  TWO-794 Attempting to keep a single point of entry for the connection.
   '           We will still need to create more than 1 db connection in some cases
   '           [e.g. RTWIP needs 3 database connections to function about 20 are
   '           that are named...]
   '*********************************************************************
   Public Property Connection() As Connection
      Get
         ' dbConnect and dbDispose use only ConnCls, so this separate reference is neither opened
         ' nor disposed by them.
         Return Me._connection
      End Get
      Set(ByVal value As Connection)
         Me._connection = value
      End Set
   End Property

   Public Property ControlType() As Short
      Get
         Return Me._controltype
      End Get
      Set(ByVal value As Short)
         Me._controltype = value
      End Set
   End Property

   Public Property ControlNumber() As String
      Get
         Return Me._controlnumber
      End Get
      Set(ByVal value As String)
         Me._controlnumber = value
      End Set
   End Property

   '*********************************************************************
   ' / Property: ConnCls
   '    Notes: Connection Helper
   '   Rules: <none>
   ' Returns: Connection Helper object
   '   Calls: <none>
   '*********************************************************************
   Public Property ConnCls() As Connection
      Get
         Return Me._connclass
      End Get
      Set(ByVal value As Connection)
         Me._connclass = value
      End Set
   End Property

   '*********************************************************************
   ' / Property: LastDBError
   '    Notes: current database error assigned to this property if an SQL error occurs
   '   Rules: <none>
   ' Returns: current database error assigned to this property if an SQL error occurs
   '   Calls: <none>
   '*********************************************************************
   Public Property LastDBError() As Integer
      Get
         Return Me._lastdberror
      End Get
      Set(ByVal value As Integer)
         Me._lastdberror = value
      End Set
   End Property

   '*********************************************************************
   ' / Property: Voucher_Number
   '    Notes: key for this key record from PM_Distribution_Work
   '   Rules: <none>
   ' Returns: Voucher_Number to key
   '   Calls: <none>
   '*********************************************************************
   Public Property VoucherNumber() As String
      Get
         Return Me._vouchernumber
      End Get
      Set(ByVal value As String)
         Me._vouchernumber = value
      End Set
   End Property

   '*********************************************************************
   ' / Property: WIP_Status
   '    Notes: was distribution line already communicated to Projects
   '   Rules: <none>
   ' Returns: WIP_Status
   '   Calls: <none>
   '*********************************************************************
   Public Property WipStatus() As Integer
      Get
         Return Me._wipstatus
      End Get
      Set(ByVal value As Integer)
         Me._wipstatus = value
      End Set
   End Property

   '*********************************************************************
   ' / Property: VendorID
   '    Notes: vendor if applicable
   '   Rules: <none>
   ' Returns: VendorID
   '   Calls: <none>
   '*********************************************************************
   Public Property VendorID() As String
      Get
         Return Me._vendorid
      End Get
      Set(ByVal value As String)
         Me._vendorid = value
      End Set
   End Property

   '*********************************************************************
   ' / Property: RecordStatus
   '    Notes: allow for more complex logic based on reason for particular line or type
   '            of line maintained to be cancelled
   '   Rules: <none>
   ' Returns: RecordStatus
   '   Calls: <none>
   '*********************************************************************
   Public Property RecordStatus() As Integer
      Get
         Return Me._recordstatus
      End Get
      Set(ByVal value As Integer)
         Me._recordstatus = value
      End Set
   End Property


   '*********************************************************************
   ' / Property: PaymentNumber
   '    Notes: check or payment number if it exists
   '   Rules: <none>
   ' Returns: PaymentNumber
   '   Calls: <none>
   '*********************************************************************
   Public Property PaymentNumber() As String
      Get
         Return Me._paymentnumber
      End Get
      Set(ByVal value As String)
         Me._paymentnumber = value
      End Set
   End Property

   Public Property OriginationFromWELVOVEX() As Boolean
      Get
         Return Me._originationfromjcl
      End Get
      Set(ByVal value As Boolean)
         Me._originationfromjcl = value
      End Set
   End Property

   '*********************************************************************
   ' / Property: LineItemSequence
   '    Notes: distribution line from GP for this key
   '   Rules: <none>
   ' Returns: LineItemSequence
   '   Calls: <none>
   '*********************************************************************
   Public Property LineItemSequence() As Long
      Get
         ' CheckRequiredFields treats 0 as missing, and SetDefaultValues keeps the current value.
         Return Me._lineitemseq
      End Get
      Set(ByVal value As Long)
         Me._lineitemseq = value
      End Set
   End Property

   '*********************************************************************
   ' / Property: JournalID
   '    Notes: journal updated in or from if this record originated with Projects
   '          assuming the parent record came from GP first
   '   Rules: originally TM or SOP allocation cross reference to source journal as bridged to
   '          sales or actual journal
   ' Returns: JournalID (originated from sales or actuals)
   '   Calls: <none>
   ' Modification History:
   ' Date      Reason
   ' 07/07/09  TWO-978 unit cost cross reference to case
   '*********************************************************************
   Public Property JournalID() As Integer
      Get
         Return Me._journalid
      End Get
      Set(ByVal value As Integer)
         Me._journalid = value
      End Set
   End Property

   '*********************************************************************
   ' / Property: EmployeeID
   '    Notes: appropriate id for TM or AC_Trxent actual finance entries
   '   Rules: <none>
   ' Returns: employee id is populated when AC_Trxent [Actuals] original source case
   '   Calls: <none>
   '*********************************************************************
   Public Property EmployeeID() As String
      Get
         Return Me._employeeid
      End Get
      Set(ByVal value As String)
         Me._employeeid = value
      End Set
   End Property

   '*********************************************************************
   ' / Property: DocumentNumber
   '    Notes: string text representation of invoice number
   '   Rules: <none>
   ' Returns: invoice number as string, but we havent expanded to that size yet
   '   Calls: <none>
   '*********************************************************************
   Public Property DocumentNumber() As String
      Get
         Return Me._documentnumber
      End Get
      Set(ByVal value As String)
         Me._documentnumber = value
      End Set
   End Property


   '*********************************************************************
   ' / Property: CustomerNumber
   '    Notes: CustomerID for this case when originating from SOP or RM
   '   Rules: <none>
   ' Returns: CustomerID
   '   Calls: <none>
   '*********************************************************************
   Public Property CustomerNumber() As String
      Get
         Return Me._customernumber
      End Get
      Set(ByVal value As String)
         Me._customernumber = value
      End Set
   End Property

   '*********************************************************************
   ' / Property: CaseNumber
   '    Notes: Project/Case ID of the currently processed case
   '   Rules: <none>
   ' Returns: ProjectID (FK to case)
   '   Calls: <none>
   '*********************************************************************
   Public Property ProjectNumber() As String
      Get
         ' The backing field is _casenumber; CheckRequiredFields requires this value to be
         ' non-empty.
         Return Me._casenumber
      End Get
      Set(ByVal value As String)
         Me._casenumber = value
      End Set
   End Property

   '*********************************************************************
   ' / Property: BillingType
   '    Notes: billing type being processed (invoicing, WIP, Hard Cost, and so forth)
   '   Rules: <none>
   ' Returns: the current billing type processing (Ex. TM - Time, SQ - Sales Quotes
   '   Calls: <none>
   ' Modification History:
   ' Date      Reason
   ' 03/23/07  TWO-129 research logic and issues
   ' 10/29/09  TWO-1097 Reason 4
   '*********************************************************************
   Public Property BillingType() As Integer
      Get
         Return Me._billingtype
      End Get
      Set(ByVal value As Integer)
         Me._billingtype = value
      End Set
   End Property

   '*********************************************************************
   ' / Property: BatchSource
   '    Notes: source batch supplied by user who did the original Project transaction
   '   Rules: <none>
   ' Returns: Batch source
   '   Calls: <none>
   '*********************************************************************
   Public Property BatchSource() As String
      Get
         Return Me._batchsource
      End Get
      Set(ByVal value As String)
         Me._batchsource = value
      End Set
   End Property

   '*********************************************************************
   ' / Property: BatchNumber
   '    Notes: batch supplied by user for this accounting distribution
   '   Rules: <none>
   ' Returns: Batch Number
   '   Calls: <none>
   '*********************************************************************
   Public Property BatchNumber() As String
      Get
         Return Me._batchnumber
      End Get
      Set(ByVal value As String)
         Me._batchnumber = value
      End Set
   End Property

   '*********************************************************************
   ' / Method: CheckRequiredFields
   '    Notes: ensure this key contains everything that's required before going any further
   '   Rules: <none>
   ' Returns: [Exception] Nothing if all required fields are present
   '   Calls: <none>
   '*********************************************************************
   Public Function CheckRequiredFields() As Exception
      ' Failures are returned, not thrown, so callers must test the result against Nothing. Checks
      ' run in a fixed order and report only the first missing field.
      Try
         If String.IsNullOrEmpty(Me.ProjectNumber) = True Then
            Throw New ArgumentException("Project Number was empty.")
         End If
         If String.IsNullOrEmpty(Me.BatchNumber) = True Then
            Throw New ArgumentException("Batch Number was empty.")
         End If
         If String.IsNullOrEmpty(Me.BatchSource) = True Then
            Throw New ArgumentException("Batch Source was empty.")
         End If
         ' Zero counts as empty; any non-zero value, including a negative one, passes.
         If Me.LineItemSequence = 0 Or Me.LineItemSequence = 0 Then
            Throw New ArgumentException("Line Item Sequence was empty.")
         End If
         Return Nothing
      Catch ex As Exception
         Return ex
      End Try
   End Function

   '*********************************************************************
   ' / Method: SetDefault
   '    Notes: Synchronized default values to the VB6 code world
   '   Rules: <none>
   ' Returns: [Exception] Nothing if all is well
   '   Calls: <none>
   '*********************************************************************
   Public Function SetDefaultValues() As Exception
      ' Unlike CheckRequiredFields, a failure here is rethrown, so the only value ever returned is
      ' Nothing.
      Try
         Me.BatchNumber = TWO.Shared.Common.IsNull(Of String)(Me.BatchNumber, String.Empty)
         Me.BatchSource = TWO.Shared.Common.IsNull(Of String)(Me.BatchSource, String.Empty)
         Me.BillingType = TWO.Shared.Common.IsNull(Of Integer)(Me.BillingType, 0)
         Me.ProjectNumber = TWO.Shared.Common.IsNull(Of String)(Me.ProjectNumber, String.Empty)
         Me.CustomerNumber = TWO.Shared.Common.IsNull(Of String)(Me.CustomerNumber, String.Empty)
         Me.DocumentNumber = TWO.Shared.Common.IsNull(Of String)(Me.DocumentNumber, String.Empty)
         Me.EmployeeID = TWO.Shared.Common.IsNull(Of String)(Me.EmployeeID, String.Empty)
         ' JournalID 0 drives RecordStatus below, which becomes 0. The line sequence keeps its
         ' value, and the payment number too, with an empty one when none is set.
         Me.JournalID = CInt(IIf(Me.JournalID = 0, 0, Me.JournalID))
         ' The payment number defaults to an empty string when it is missing.
         Me.PaymentNumber = TWO.Shared.Common.IsNull(Of String)(Me.PaymentNumber, String.Empty)
         Me.RecordStatus = CInt(IIf(Me.JournalID = 0, 0, Me.RecordStatus))
         Me.VendorID = TWO.Shared.Common.IsNull(Of String)(Me.VendorID, String.Empty)
         Me.WipStatus = TWO.Shared.Common.IsNull(Of Integer)(Me.WipStatus, 0)
         Me.VoucherNumber = TWO.Shared.Common.IsNull(Of String)(Me.VoucherNumber, String.Empty)
         Return Nothing
      Catch ex As Exception
         Throw ex
      End Try
   End Function

   '*********************************************************************
   '   Method: Clone
   '    Notes: Returns new record of KeysRecord class
   '     Rules: <none>
   '   Returns: [Object]
   '    Calls: <none>
   '*********************************************************************
   Public Function Clone() As Object Implements ICloneable.Clone
      ' MemberwiseClone is a shallow copy: the clone shares Connection, ConnCls and
      ' CompanyDataContext with this record. Calling dbDispose on either copy closes and disposes
      ' the objects both depend on.
      Return Me.MemberwiseClone

   End Function

   '*********************************************************************
   '   Method: dbConnect
   '    Notes: Connects to data contexts for KeysRecords
   '           Uses Connection class for continuity
   '     Rules: <none>
   '   Returns: <none>
   '    Calls: <none>
   '*********************************************************************
   Public Sub dbConnect()
      ' ConnCls must be set before this call, because the check below reads its members directly.
      Try
         'Sanity check
         If ConnCls.Database = vbNullString OrElse ConnCls.Server = vbNullString OrElse ConnCls.User = vbNullString Then
            ' Comparing with vbNullString treats both Nothing and an empty string as missing, so
            ' Database, Server and User must each hold text.
            Throw New ArgumentException("db connection items are missing.", "1")
         End If

         'Simplify
         With ConnCls
            ' A fresh context is built each time, so a failed attempt leaves the previously
            ' assigned CompanyDataContext unchanged.
            Dim companyContext As New CompanyDataDataContext
            Try
               'I decided to use the tried and true component rather than reinvent wheel
               .dbConnect(companyContext)
               ConnCls.ConnStr = .ConnStr
               ' The context is stored before its connection is closed. LINQ to SQL reopens a
               ' closed connection when a query runs, so later queries still work through it.
               Me.CompanyDataContext = companyContext
               companyContext.Connection.Close()
            Catch ex As Exception
               ' On failure only the new context's connection is released, and the exception goes
               ' back to the caller.
               companyContext.Connection.Dispose()
               Throw ex
            End Try
         End With
      Catch ex As Exception
         Throw ex
      End Try
   End Sub


   '*********************************************************************
   '   Method: dbDispose
   '    Notes: Disconnects from data contexts for KeysRecords
   '           Uses Connection class for continuity
   '     Rules: <none>
   '   Returns: <none>
   '    Calls: <none>
   '*********************************************************************
   Public Sub dbDispose()
      Try
         'Disconnect from server(s)
         Me.CompanyDataContext.Connection.Close()
         Me.CompanyDataContext.Connection.Dispose()
         'Be nice to other users
         ConnCls.Dispose()
      Catch ex As Exception
         Throw ex
      End Try
   End Sub

End Class

End Namespace
