Imports PMLite.exceptions
Imports PMLite.myTypes
Imports TWO.Authentication
Imports System.Data.Linq.SqlClient
Imports TWO.BO
Imports System.Transactions
Imports PMLite.SharedCode
Namespace deferrals
	''' <summary>
	''' WARNING : Deferrals are for GP Versions 2013 and 2015 only.  they simulate the new GP Deferral system before
	''' it officially arrived with GP 2018.  This code works in conjunction with SQL StorProcs and views.
	''' </summary>
	''' <remarks></remarks>
	Friend Class Deferrals
		Implements IDisposable

#Region " Member Declarations "
        ''' <summary>
        ''' SEQUENCE_NUMBER is not read anywhere in this class.
        ''' </summary>
        Private Const SEQUENCE_NUMBER As Integer = 16384
        ''' <summary>
        ''' _db is the context shared by every method that reads CompanyDataContext. Methods that
        ''' need their own connection build a new context over a clone of ConnClass instead.
        ''' </summary>
        Private _db As New CompanyDataDataContext
        Private _connectionclass As TWO.Connection.Connection
		Private _deferralinstalled As Boolean = False
		Private disposedValue As Boolean
#End Region

#Region " Properities "
		Public Property DeferralProductInstalled() As Boolean
			Get
				Return _deferralinstalled
			End Get
			Set(value As Boolean)
				_deferralinstalled = value
			End Set
		End Property
		''' <summary>
		''' This property holds the current connection used by 
		''' this deferral library.  This class will manage the 
		''' current connection to use for returning objects.  
		''' The class will instantiate a clone of this connection 
		''' class.  It will then use the connection string to create 
		''' a unique linq connection context.  This will alllow 
		''' multiple threads to run concurrently.
		''' </summary>
		''' <value>Class of type TWO.Connection.Connection</value>
		''' <returns>Type TWO.Connection.Connection</returns>
		''' <remarks></remarks>
		Public Property ConnClass() As TWO.Connection.Connection
			Get
				Return _connectionclass
			End Get
			Set(value As TWO.Connection.Connection)
				_connectionclass = value
			End Set
		End Property
		Friend Property CompanyDataContext() As CompanyDataDataContext
			Get
                Return _db
			End Get
			Set(value As CompanyDataDataContext)
				_db = value
			End Set
		End Property

#End Region

#Region " Constructors / Destructors "
		''' <summary>
		''' Default constructor.
		''' </summary>
		''' <remarks></remarks>
        Public Sub New(ByVal DeferralInstalled As Boolean)
            ' When this is False, every deferral check short-circuits and all lines are built from
            ' the GP distribution rows alone.
            DeferralProductInstalled = DeferralInstalled
        End Sub

#End Region

#Region " TALROTO Distribution Methods "
		''' <summary>
		''' Deletes all TALROTO Items for this voucher number and control type.  Then it checks to see if any defrrals are 
		''' active.  If so, it will use those records to recreate the TALROTO lines.
        ''' Warning, this routine has no dependency on the generation of the original distributions.  It simply 
        ''' recreates the GP generated GL accounts and amounts.
		''' </summary>
		''' <param name="nPayablesClass">Holds the identifier and type of distributions to regenerate</param>
		''' <param name="nTALROTOClass">A completed TALROTO Class record for a project.</param>
        ''' <returns>The number of distributions added to the TALROTO Item Lines.</returns>
		''' <remarks></remarks>
		Friend Function recreateTALROTODistributions(ByRef nPayablesClass As PayablesVoucher, nTALROTOClass As TALROTOTransaction) As Integer
			Const METH_NAME As String = "PMLite.deferrals.Deferrals.recreateTALROTODistributions"
			' Both checks run before the delete, so a bad argument leaves the existing lines
			' untouched.
			If String.IsNullOrEmpty(nTALROTOClass.Record.Case_Number) Then Throw New ArgumentException("Project number is null or empty.", "nTALROTOClass.Record.Case_Number")
			If String.IsNullOrEmpty(nPayablesClass.VoucherNumber) Then Throw New ArgumentException("Voucher number is null or empt.", "nPayablesClass.VoucherNumber")
            Dim trxcount As Integer = 0
			Try
                Dim dc As CompanyDataDataContext = CompanyDataContext

                'Remove all the old distributions from the TALROTO20000 table
                'Otherwise, you would have duplicate TALROTO lines for each GP PM distribution sequence.
                dc.deleteTALROTODistributions(nPayablesClass.VoucherNumber, nPayablesClass.ControlType)
                ' Distribution type 2 is left out. Ordering by DSTSQNUM makes the TALROTO line
                ' numbers follow the GP distribution order.
                Dim Ordered = From dists In dc.getPayablesDistributions(nPayablesClass.VoucherNumber, 0, String.Empty, 0) _
                                Where dists.DISTTYPE <> 2 Order By dists.DSTSQNUM
                                Select dists

                'Create the TALROTO lines based on the sequence number from the GP PM Distribution file.
                For Each dist In Ordered
                    Dim distrnacls As New DistributionPMTransaction With {.GPDistributionRecord = dist}
                    Dim rljctrx As New TALROTOTransaction
                    'Rebuild the TALROTO Transaction with what came in
                    SharedObjects.loadLinqTblDefaults(rljctrx)
                    rljctrx = DirectCast(nTALROTOClass.Clone, TALROTOTransaction)

                    ' A distribution with deferrals writes one batch of lines per deferral record.
                    ' A distribution without deferrals writes one batch from the GP distribution
                    ' row itself.
                    If DeferralProductInstalled AndAlso dc.existsDeferrals(DeferralModule.Payables, DeferralRecordType.None, nPayablesClass.VoucherNumber.Trim, dist.DSTSQNUM) Then
                        For Each defrrec In dc.getDeferrals(DeferralModule.Payables, DeferralRecordType.None, nPayablesClass.VoucherNumber.Trim, dist.DSTSQNUM)
                            distrnacls.DeferralDistributionRecord = defrrec
                            ' The header is read again for every deferral record. SingleOrDefault
                            ' throws when the sequence has more than one deferral header.
                            distrnacls.DeferalDistHeaderRecord = dc.getDeferralHeader(DeferralModule.Payables, DeferralRecordType.None, nPayablesClass.VoucherNumber.Trim, dist.DSTSQNUM).SingleOrDefault
                            trxcount += createPMDistSequenceDistributions(nPayablesClass, rljctrx, distrnacls, True)
                        Next
                    Else
                        trxcount += createPMDistSequenceDistributions(nPayablesClass, rljctrx, distrnacls, False)
                    End If
                    distrnacls.Dispose()
                    rljctrx.Dispose()
                Next
				Return trxcount
			Catch ex As Exception
				Throw ex
			End Try
		End Function
        
		''' <summary>
		''' Performs a check to see if there is a valid Deferral for the passed voucher number
		''' </summary>
		''' <param name="nVoucherNumber">Actual GP Voucher Number</param>
		''' <returns>True if a deferral exists, false otherwise.</returns>
		''' <remarks>If no module use the other overloaded version</remarks>
		Public Function existsVoucherDeferrals(nVoucherNumber As String) As Boolean
			' Without the deferral product, no database call is made and the answer is always
			' False.
			If Not DeferralProductInstalled Then Return False
			' Each call works on its own clone of the connection class and its own context, so
			' concurrent calls share no connection state. ConnClass must be set first, or Clone
			' fails on Nothing.
			Dim ConnClass As TWO.Connection.Connection = DirectCast(Me.ConnClass.Clone, TWO.Connection.Connection)
			ConnClass.Init()

			Dim Result As Boolean = False
			Try
				Using mdb As New CompanyDataDataContext
					ConnClass.dbConnect(mdb)
					' Only payables deferrals are checked here; existsDocumentDeferrals takes the
					' module and record type.
					Result = mdb.existsDeferrals(DeferralModule.Payables, DeferralRecordType.None, nVoucherNumber.Trim)
					mdb.Connection.Close()
					mdb.Connection.Dispose()
                    Return Result
				End Using

			Catch ex As Exception
				Throw ex
			Finally
				' The clone is disposed on every path, including a failed query.
				ConnClass.Dispose()
			End Try
		End Function
        ''' <summary>
        ''' Performs a check for a Deferral for the passed voucher number
        ''' </summary>
        ''' <param name="nVoucherNumber">Actual GP Voucher Number</param>
        ''' <param name="nModule">GP Product Module number</param>
        ''' <param name="nRecordType">RecordType SOP - Sales order, Invoice</param>
        ''' <returns>True if a deferral exists, false otherwise.</returns>
        ''' <remarks></remarks>
        Public Function existsDocumentDeferrals(nVoucherNumber As String, ByVal nModule As DeferralModule, ByVal nRecordType As DeferralRecordType) As Boolean
            ' As in existsVoucherDeferrals, False is returned without a query when the deferral
            ' product is off.
            If Not DeferralProductInstalled Then Return False
            Dim ConnClass As TWO.Connection.Connection = DirectCast(Me.ConnClass.Clone, TWO.Connection.Connection)
            ConnClass.Init()

            Dim Result As Boolean = False
            Try
                Using mdb As New CompanyDataDataContext
                    ConnClass.dbConnect(mdb)
                    Result = mdb.existsDeferrals(nModule, nRecordType, nVoucherNumber.Trim)
                    mdb.Connection.Close()
                    mdb.Connection.Dispose()
                    Return Result
                End Using

            Catch ex As Exception
                Throw ex
            Finally
                ConnClass.Dispose()
            End Try
        End Function
        ''' <summary>
        ''' Provides a distributions dataset used to display and later store distributions back 
        ''' into the TALROTO20000 data file for the project or direct charge file.
        ''' </summary>
        ''' <param name="nPayablesClass">A valid GP Payables Class type</param>
        ''' <returns>Dataset containing all the TALROTO Distributions for the current
        ''' GP Payables Type.  Types are direct charge or purchase order based.</returns>
        ''' <remarks></remarks>
        Friend Function getCurrentTALROTODistributions(ByRef nPayablesClass As PayablesVoucher) As DataSet
            Const METH_NAME As String = "PMLite.deferrals.Deferrals.getCurrentTALROTODistributions"
            If String.IsNullOrEmpty(nPayablesClass.VoucherNumber) Then Throw New ArgumentException("Vouchernumber cannot be null or empty", "nPayablesClass")
            ' Only a ControlType of 0 is rejected; no other value is checked.
            If nPayablesClass.ControlType = 0 Then Throw New ArgumentException("Control Type cannot be must be in the range of  1 - 1")
            Try
                ' The invariant culture keeps the table's number and date handling independent of
                ' the machine locale.
                Dim DsRljrcDist As New DataSetTempTables With {.Locale = Globalization.CultureInfo.InvariantCulture}
                Dim RJLCTbl As DataTable = DsRljrcDist.Tables("TALROTO20000")

                With CompanyDataContext
                    Dim Distributions = .getTALROTOVoucherDetails(nPayablesClass.VoucherNumber, nPayablesClass.ControlType)
                    For Each Dist In Distributions
                        ' Rows.Add assigns values by position, so this argument order has to match
                        ' the column order of TALROTO20000 in DataSetTempTables.
                        RJLCTbl.Rows.Add(Dist.VCHRNMBR, Dist.CNTRLTYP, Dist.CALLEDBY, Dist.Billing_Type, Dist.SEQNUMBR, _
                            Dist.DSTSQNUM, Dist.LNITMSEQ, Dist.VNDDOCNM, Dist.Case_Number, Dist.Task_Code, Dist.Project_Component, _
                            Dist.PONUMBER, Dist.DEPRTMNT, Dist.NONINVEN, Dist.Billing_Code, Dist.DSCRIPTN, Dist.AMNTOPST, Dist.QUANTITY, _
                            Dist.ACTINDX, Dist.Original_Line_Sequence, Dist.CB_ShowVendorToggle)
                    Next
                End With
                Return DsRljrcDist
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
        ''' Creates a single distribution record in the TALROTO20000 table based on the TALROTOTransaction 
        ''' and the current GP PM Distribution line
        ''' </summary>
        ''' <param name="nPayablesClass">TALROTO Transaction Record to use when checking for deferrals lookup accounts and dates</param>
        ''' <param name="nTALROTOTrxClass">TALROTO Transaction Class used to provide the basic information to create the TALROTO20000 record.</param>
        ''' <param name="nDistributions">The current GP PM Distribution line item whose deferrals need processed for the currennt TALROTO Transaction</param>
        ''' <returns>The the actual number of TALROTO Distribution records created</returns>
        ''' <remarks></remarks>
        Friend Function createPMDistSequenceDistributions(ByRef nPayablesClass As PayablesVoucher, ByRef nTALROTOTrxClass As TALROTOTransaction, nDistributions As DistributionPMTransaction, nUseDeferrals As Boolean) As Integer
            Dim receivedcount As Integer = 0
            Dim ConnClass As TWO.Connection.Connection = DirectCast(Me.ConnClass.Clone, TWO.Connection.Connection)
            ConnClass.Init()
            Try
                ' This method uses its own context on a cloned connection rather than the shared
                ' CompanyDataContext.
                Dim pdb As New CompanyDataDataContext
                ConnClass.dbConnect(pdb)
                ' Lines are keyed to the header's VCHRNMBR and CNTRLTYP, so the header must
                ' already exist.
                If pdb.existsTALROTOHeader(nPayablesClass.VoucherNumber, nPayablesClass.ControlType) = False Then Throw New DataException("The TALROTO Header does not exist for voucher # " & nPayablesClass.VoucherNumber.Trim)
                If String.IsNullOrEmpty(nPayablesClass.VendorDocNumber) Then Throw New ArgumentException("Vendor Document Number cannot be null or empty", "nPayablesClass")
                ' SingleOrDefault throws when more than one header matches the voucher and control
                ' type.
                Dim Keymaster As TALROTO_Voucher_HDR = pdb.getTALROTOHeader(nPayablesClass.VoucherNumber.Trim, nPayablesClass.ControlType).SingleOrDefault
                Dim MyDists As Object = Nothing
                ' MyDists is Object, so gpline below is late bound. The same loop walks deferral
                ' rows or payables distribution rows depending on the branch.
                If DeferralProductInstalled AndAlso nUseDeferrals Then
                    ' With deferrals, the rows are those of this distribution sequence that fall
                    ' on the current deferral record's GL posting date. One line is written per
                    ' row.
                    MyDists = From MyDists2 In pdb.getDeferrals(DeferralModule.Payables, DeferralRecordType.None, nPayablesClass.VoucherNumber.Trim, nDistributions.GPDistributionRecord.DSTSQNUM, nDistributions.DeferralDistributionRecord.GLPOSTDT) Select MyDists2
                Else
                    MyDists = From MyDists2 In pdb.getPayablesDistributions(nPayablesClass.VoucherNumber, 0, String.Empty, 0, nDistributions.GPDistributionRecord.DSTSQNUM) Select MyDists2
                End If

                For Each gpline In MyDists
                    ' Distribution types 4, 6, 7, 8 and 9 have an TALROTO sequence. Any other type
                    ' writes nothing and adds nothing to the count.
                    If getPayableTALROTOSequenceFromGPDistributionType(nDistributions.GPDistributionRecord.DISTTYPE) <> TalrotoSequenceTypes.None Then
                        Dim TALROTOLine As New TALROTO_Voucher_DTL
                        Dim NextNumberSolver As New GetNextDocmentNumbers With {.ConnInfo = New GetNextDocmentNumbers.ConnectionInfo With {.ConnCls = Me.ConnClass, .ConnString = String.Empty}}
                        With nTALROTOTrxClass
                            ' These flags stay set on the passed transaction, which is shared
                            ' across every distribution of the voucher. validateData runs once for
                            ' each row written.
                            .ValidateItems(TALROTOTransaction.Fields.Case_Number).Exists = True
                            .ValidateItems(TALROTOTransaction.Fields.ACTINDX).Exists = True
                            .ValidateItems(TALROTOTransaction.Fields.VNDDOCNM).Required = True
                            .ValidateItems(TALROTOTransaction.Fields.Task_Code).Exists = True
                            .ValidateItems(TALROTOTransaction.Fields.Project_Component).Exists = True
                            .ValidateItems(TALROTOTransaction.Fields.Billing_Type).NotZero = True
                            .ValidateItems(TALROTOTransaction.Fields.CNTRLTYP).NotZero = True
                            .ValidateItems(TALROTOTransaction.Fields.CALLEDBY).NotZero = True
                        End With
                        Dim TALROTOValErrs As TALROTOTransactionValidateArgsExceptions  'Validate items returns type TALROTOTransactionValidateArgsExceptions
                        TALROTOValErrs = nTALROTOTrxClass.validateData()
                        ' Errors are reported through ValidationErrorsFound. Their messages are
                        ' joined with commas into one ArgumentException, and nothing is inserted
                        ' for this row.
                        If nTALROTOTrxClass.ValidationErrorsFound Then Throw New ArgumentException("The following errors occured :" & SharedObjects.ArrayToString(TALROTOValErrs.ErrorMessage, ","c))
                        With TALROTOLine
                            .VCHRNMBR = Keymaster.VCHRNMBR.Trim
                            .CNTRLTYP = Keymaster.CNTRLTYP
                            .CALLEDBY = nPayablesClass.CalledBy
                            .Billing_Type = nTALROTOTrxClass.Record.Billing_Type
                            .SEQNUMBR = getPayableTALROTOSequenceFromGPDistributionType(nDistributions.GPDistributionRecord.DISTTYPE)
                            .DSTSQNUM = nDistributions.GPDistributionRecord.DSTSQNUM
                            ' Each line takes the next free line sequence number, read from the
                            ' database just before its own insert.
                            .LNITMSEQ = CInt(NextNumberSolver.GetNextTALROTOVoucherLineSequenceNumber(nPayablesClass))
                            .VNDDOCNM = nTALROTOTrxClass.Record.VNDDOCNM.Trim
                            .Case_Number = nTALROTOTrxClass.Record.Case_Number.Trim
                            .Task_Code = nTALROTOTrxClass.Record.Task_Code.Trim
                            .Project_Component = nTALROTOTrxClass.Record.Project_Component.Trim
                            .PONUMBER = nTALROTOTrxClass.Record.PONUMBER.Trim
                            .DEPRTMNT = nTALROTOTrxClass.Record.DEPRTMNT.Trim
                            .NONINVEN = nTALROTOTrxClass.Record.NONINVEN
                            .Billing_Code = nTALROTOTrxClass.Record.Billing_Code.Trim
                            .DSCRIPTN = nTALROTOTrxClass.Record.DSCRIPTN.Trim
                            .QUANTITY = nTALROTOTrxClass.Record.QUANTITY
                            .Original_Line_Sequence = nTALROTOTrxClass.Record.Original_Line_Sequence
                            .CB_ShowVendorToggle = nTALROTOTrxClass.Record.CB_ShowVendorToggle

                            ' Deferred lines take their amount, account and GL date from the
                            ' deferral record held in nDistributions, not from gpline.
                            ' OverRideGLPostDate 1 keeps that date.
                            If DeferralProductInstalled AndAlso nUseDeferrals Then
                                .AMNTOPST = nDistributions.DeferralDistributionRecord.TRXAMNT
                                .ACTINDX = nDistributions.DeferalDistHeaderRecord.ACTINDX
                                .GLPOSTDT = nDistributions.DeferralDistributionRecord.GLPOSTDT
                                .OverRideGLPostDate = 1
                            Else
                                ' Debits post as they are and credits are negated; a credit of
                                ' 25.00 posts as -25.00.
                                .AMNTOPST = IIf(gpline.DEBITAMT <> 0, gpline.DEBITAMT, -1 * gpline.CRDTAMNT)
                                .ACTINDX = nDistributions.GPDistributionRecord.DSTINDX
                                ' A date of 1900-01-01 with OverRideGLPostDate 0 marks a line with
                                ' no GL date of its own.
                                .GLPOSTDT = New Date(1900, 1, 1)
                                .OverRideGLPostDate = 0
                            End If
                        End With

                        ' Each insert commits in its own scope, so lines already written stay in
                        ' place if a later row fails.
                        ' Suppress: Mono cannot finish a transaction that LINQ to SQL enlists in.
                        Using ts As New System.Transactions.TransactionScope(TransactionScopeOption.Suppress)
                            pdb.TALROTO_Voucher_DTLs.InsertOnSubmit(TALROTOLine)
                            pdb.SubmitChanges()
                            ts.Complete()
                        End Using
                        receivedcount += 1
                    End If
                Next
                pdb.Connection.Close()
                Return receivedcount
            Catch ex As Exception
                Throw ex
            Finally
                ConnClass.Dispose()
            End Try
        End Function
        ''' <summary>
        ''' Translates a GP payables distribution type into its TALROTO sequence type.
        ''' </summary>
        ''' <param name="nGPDistributionType">The value of the a GP Distribution Type is set equal to nGPDistributionType.</param>
        ''' <returns>The GP DISTYPE value matched with its correspondiing TALROTO sequence type</returns>
        ''' <remarks></remarks>
        Friend Function getPayableTALROTOSequenceFromGPDistributionType(nGPDistributionType As Integer) As TalrotoSequenceTypes
            'These are constant labels found in the GP Dynamics Dictionary.
            Select Case nGPDistributionType
                ' The payables codes map one to one onto sequence types.
                ' getTALROTOSequenceFromGPDistributionType holds the reverse table, so both have to
                ' change together.
                Case 9 : Return TalrotoSequenceTypes.PMFreight
                Case 8 : Return TalrotoSequenceTypes.PMMisc
                Case 6 : Return TalrotoSequenceTypes.PMPurchase
                Case 4 : Return TalrotoSequenceTypes.PMTax
                Case 7 : Return TalrotoSequenceTypes.PMTradeDiscount
                Case Else : Return TalrotoSequenceTypes.None
            End Select

        End Function
        ''' <summary>
        ''' Match the constants up with the GP Enumeration for distribution types.
        ''' </summary>
        ''' <param name="nTALROTOSequenceNumber">The current sequence number code</param>
        ''' <returns>An integer type matching the GP Distribution Enumeration for 
        ''' distribution types.</returns>
        ''' <remarks></remarks>
        Friend Function getTALROTOSequenceFromGPDistributionType(nTALROTOSequenceNumber As TalrotoSequenceTypes) As Integer
            'These are constant labels found in the GP Dynamics Dictionary.
            'GP Enumerations are used.
            Select Case nTALROTOSequenceNumber
                ' This is the reverse of getPayableTALROTOSequenceFromGPDistributionType. None and
                ' unknown types give 0, which that method maps back to None.
                Case TalrotoSequenceTypes.PMFreight : Return 9
                Case TalrotoSequenceTypes.PMMisc : Return 8
                Case TalrotoSequenceTypes.PMPurchase : Return 6
                Case TalrotoSequenceTypes.PMTax : Return 4
                Case TalrotoSequenceTypes.PMTradeDiscount : Return 7
                Case Else : Return 0
            End Select
        End Function
        ''' <summary>
        ''' Returns a Collection of type List of type TALROTO_Voucher_DTL for a voucher.
        ''' </summary>
        ''' <param name="nVoucherNumber">The actuall voucher number created by GP</param>
        ''' <param name="nControlType">Set to the GP control type found in the original payables form</param>
        ''' <returns>A System.Collections.Generic.List of TALROTO_Voucher_DTL</returns>
        ''' <remarks>The read runs in a read uncommitted transaction scope.</remarks>
        Friend Function getTALROTODistributionCollection(nVoucherNumber As String, nControlType As Integer) As List(Of TALROTO_Voucher_DTL)
            Try
                Dim Db As CompanyDataDataContext = CompanyDataContext
                Dim Items As New List(Of TALROTO_Voucher_DTL)
                ' Read uncommitted lets this read see lines that other sessions have not committed
                ' yet, and it does not wait on their locks.
                Using ts As New Transactions.TransactionScope(TransactionScopeOption.Required, New System.Transactions.TransactionOptions With {.IsolationLevel = Transactions.IsolationLevel.ReadUncommitted})
                    ' ToList materialises the rows inside the scope, before the scope completes.
                    Items = (From rljcitem In Db.getTALROTOVoucherDetails(nVoucherNumber.Trim, nControlType).ToList Select rljcitem).ToList
                    ts.Complete()
                End Using
                Return Items
            Catch ex As Exception
                Throw ex
            End Try
        End Function

        ''' <summary>
		''' Deletes all the TALROTO distibution records for the current Direct Charge/Purchase order voucher number
		''' </summary>
		''' <param name="nVoucherNumber">Direct charge/Purchase order voucher number</param>
		''' <param name="nControlType">Record identifer.  Either a Direct Charge or Purchase order type.</param>
		''' <returns>Returns the number of distributions deleted from the TALROTO20000 table.</returns>
		''' <remarks></remarks>
		Friend Function deleteTALROTODistributions(nVoucherNumber As String, nControlType As Integer) As Integer
			Const METH_NAME As String = "PMLite.deferrals.Deferrals.deleteTALROTODistributions"
			Dim ConnClass As TWO.Connection.Connection = DirectCast(Me.ConnClass.Clone, TWO.Connection.Connection)
			ConnClass.Init()
			Try
				Dim deletecount As Integer = 0
				Using mdb As New CompanyDataDataContext
					Dim dbrec As New TALROTO_Voucher_DTL
					ConnClass.dbConnect(mdb)
                    ' The voucher and control type travel as parameters, so neither value is
                    ' spliced into the SQL text.
                    Dim SQLStmnt As String = "delete TALROTO20000  Where VCHRNMBR = @VCHRNMBR and CNTRLTYP = @CNTRLTYP"
					Dim Conn As New SqlClient.SqlConnection
                    Dim Cmd As New SqlClient.SqlCommand
                    Conn.ConnectionString = TWO.Authentication.Security.ConvertToUnsecureString(ConnClass.SecuredConnectionString)
					Conn.Open()
					' The delete runs on its own SqlConnection, switched to the company database
					' that ConnClass names.
					Conn.ChangeDatabase(ConnClass.Database)
					Cmd.Connection = Conn
					Cmd.CommandText = SQLStmnt
					Cmd.Parameters.AddWithValue("@VCHRNMBR", nVoucherNumber.Trim)
					Cmd.Parameters.AddWithValue("@CNTRLTYP", nControlType)
					' This is the number of rows deleted; it is 0 when the voucher has no lines.
					deletecount = Cmd.ExecuteNonQuery
					Cmd.Dispose()
					Conn.Close()
					Conn.Dispose()
					mdb.Connection.Close()
				End Using
				Return deletecount
			Catch ex As Exception
				Throw ex
			Finally
				ConnClass.Dispose()
			End Try

		End Function
		''' <summary>
		''' Counts the distinct project numbers entered into the current voucher
		''' </summary>
		''' <param name="nVoucherNumber">Voucher Number to count projects for</param>
		''' <param name="nControlType">Voucher Control Type</param>
		''' <returns>The number of distinct project numbers in the TALROTO distributions</returns>
		''' <remarks></remarks>
		Friend Function getProjectCountFromTalrotoDists(nVoucherNumber As String, nControlType As Integer) As Integer
			Const METH_NAME As String = "PMLite.deferrals.Deferrals.getProjectCountFromTalrotoDists"
			'Must create a single instance of a connection class file.  Otherwise, multuple instances could
			'freeze up the DLL.  The communications breaks down across all instances.
			Dim ConnClass As TWO.Connection.Connection = DirectCast(Me.ConnClass.Clone, TWO.Connection.Connection)
			ConnClass.Init()

			Try
				Dim linecnt As Integer = 0
				Using mdb As New CompanyDataDataContext(TWO.Authentication.Security.ConvertToUnsecureString(ConnClass.SecuredConnectionString))
					ConnClass.dbConnect(mdb)
					' Distinct Case_Number values are counted; a voucher without lines gives 0.
					linecnt = (From rljcitem In mdb.getTALROTOVoucherDetails(nVoucherNumber.Trim, nControlType) Select rljcitem.Case_Number).Distinct.Count
					mdb.Connection.Close()
				End Using
				Return linecnt
			Catch ex As Exception
				Throw ex
			Finally
				ConnClass.Dispose()
			End Try
		End Function
		Public Function getNextTALROTOLineSeqNumber(nVoucherNumber As String, nControlType As Integer) As Integer
			'Gets the next line item sequence number for a voucher being added to the TALROTO20000 table.
			Dim ConnClass As TWO.Connection.Connection = DirectCast(Me.ConnClass.Clone, TWO.Connection.Connection)
			ConnClass.Init()

			Try
				Dim linecnt As Integer = 0
				Using mdb As New CompanyDataDataContext(TWO.Authentication.Security.ConvertToUnsecureString(ConnClass.SecuredConnectionString))
					ConnClass.dbConnect(mdb)
					' The next line item sequence is read on a fresh context over a cloned
					' connection.
					linecnt = mdb.getNextTALROTOVoucherDetailsLineSeqNumber(nVoucherNumber.Trim, nControlType)
					mdb.Connection.Close()
				End Using
				Return linecnt
			Catch ex As Exception
				Throw ex
			Finally
				ConnClass.Dispose()
			End Try


		End Function
		''' <summary>
		''' Scans the TALROTO Voucher Table and returns a count of the records
		''' Associated with the current control type and voucher number
		''' </summary>
		''' <param name="nVoucherNumber">Voucher Number Desired</param>
		''' <param name="nControlType">Control type associated with the current voucher number</param>
		''' <returns>Integer containing the number of Records found.</returns>
		''' <remarks></remarks>
		Function countTALROTOLineItems(nVoucherNumber As String, nControlType As Integer) As Integer
			Try
				' Using disposes the cloned connection class on every path.
				Using ConnClass As TWO.Connection.Connection = DirectCast(Me.ConnClass.Clone, TWO.Connection.Connection)
					ConnClass.Init()

					Dim linecnt As Integer = 0
					Using mdb As New CompanyDataDataContext(TWO.Authentication.Security.ConvertToUnsecureString(ConnClass.SecuredConnectionString))
						ConnClass.dbConnect(mdb)
						linecnt = mdb.getTALROTOVoucherDetails(nVoucherNumber, nControlType).Count
						mdb.Connection.Close()
					End Using
					Return linecnt
				End Using
			Catch ex As Exception
				Throw ex
			End Try

		End Function
		''' <summary>
		''' Creates TALROTO Distribution line items in the TALROTO_Voucher_DTL table for each 
		''' line item, trade discount, tax, freight and miscellaneous amount of the 
		''' SOP document.  When deferrals exist, the deferral helper creates the 
		''' distributions instead.
		''' </summary>
		''' <param name="nTALROTO">All neccessary fields to create an TALROTO entry in the TALROTO_Voucher_DTL table.</param>
		''' <param name="nDestroyExisting">A boolean setting whether or not to destroy existing data.</param>
		''' <returns>Returns the status of the insert transaction.  Okay if no error
		''' occurs.</returns>
		''' <remarks> Header Key is set as follows for trade discount, freight, misc, tax: 
		''' VCHRNMBR = nPayables.VoucherNumber
		''' CNTRLTYP = nPayables.ControlType
		''' CALLEDBY = nPayables.CalledBy
		''' </remarks>
		Function talrotoAutoCreateSopItems(nTALROTO As PMDeferralHelper, nDestroyExisting As Boolean) As AbortedException.ErrorType
			Const METH_NAME As String = "PMLite.deferrals.Deferrals.talrotoAutoCreateSopItems"
            Dim ProjectNumber As String, TaskCode As String
			Try
				' Both checks throw before any connection is opened.
				If String.IsNullOrEmpty(nTALROTO.ProjectNumber) Then Throw New ApplicationException("Project Number cannot be null or empty")
				If String.IsNullOrEmpty(nTALROTO.VoucherNumber) Then Throw New ApplicationException("Document Number cannot be null or empty")
                Using ConnClass As TWO.Connection.Connection = DirectCast(Me.ConnClass.Clone, TWO.Connection.Connection)
                    ConnClass.Init()
                    Using mdb As New CompanyDataDataContext(TWO.Authentication.Security.ConvertToUnsecureString(ConnClass.SecuredConnectionString))
                        ConnClass.dbConnect(mdb)
                        'Grab the current project number data for this particular ProjectNumber 
                        ProjectNumber = String.Empty : TaskCode = String.Empty
                        ' Task and component codes come from the project table. When several rows
                        ' match, the last row read wins.
                        If mdb.existsCaseNumber(nTALROTO.ProjectNumber.Trim) Then
                            For Each MyCases In mdb.getCaseNumber(nTALROTO.ProjectNumber.Trim)
                                nTALROTO.TaskCode = MyCases.Task_Code.Trim
                                nTALROTO.ComponenentCode = MyCases.Project_Component.Trim
                            Next
                        Else
                            Throw New ApplicationException("Project Number could not be located in the projects table.")
                        End If

                        ' Existing lines and the header are removed only when nDestroyExisting is
                        ' set. Otherwise, lines are updated or added next to what is already
                        ' there.
                        If mdb.existsTALROTOHeader(nTALROTO.VoucherNumber, nTALROTO.ControlType) Then
                            If nDestroyExisting Then
                                talrotoDestoryItems(nTALROTO.VoucherNumber.Trim, nTALROTO.ControlType)
                            End If
                        End If
                        Dim talrotoHdrRec As TALROTO_Voucher_HDR = New TALROTO_Voucher_HDR

                        ' After a destroy the header no longer exists, so a new one is built below
                        ' with today's date.
                        If mdb.existsTALROTOHeader(nTALROTO.VoucherNumber.Trim, nTALROTO.ControlType) Then
                            talrotoHdrRec = mdb.getTALROTOHeader(nTALROTO.VoucherNumber.Trim, nTALROTO.ControlType).SingleOrDefault
                        Else
                            With talrotoHdrRec
                                .Billing_Code = nTALROTO.BillingCode
                                .CALLEDBY = nTALROTO.CalledBy
                                .CNTRLTYP = nTALROTO.ControlType
                                .DEPRTMNT = nTALROTO.Department
                                .DOCNUMBR = nTALROTO.VendorDocNumber
                                .PCS_Code = String.Empty
                                .POSTEDDT = Now().Date
                                .PSTGSTUS = 0
                                .State_Confirm_Number = String.Empty
                                .Transmitted_Date = Now.Date
                                .Transmitted_Status = 0
                                .VCHRNMBR = nTALROTO.VoucherNumber
                                .VOIDDATE = New Date(1900, 1, 1)
                                .VOIDSTTS = 0
                            End With
                            mdb.TALROTO_Voucher_HDRs.InsertOnSubmit(talrotoHdrRec)
                        End If
                        ' The header is committed before any line is written.
                        mdb.SubmitChanges()
                        Dim results As New TWO.ErrHandler.ErrHandler
                        Using distls As New PMDeferralHelper
                            distls.DeferralProductInstalled = DeferralProductInstalled
                            distls.ConnCls = DirectCast(Me.ConnClass.Clone, TWO.Connection.Connection)
                            ' When deferrals exist, PMDeferralHelper writes all lines and none of
                            ' the SOP item steps below run.
                            If DeferralProductInstalled AndAlso distls.existsDeferrals(nTALROTO.VoucherNumber.Trim, CType(nTALROTO.ControlType, DeferralRecordType)) Then
                                With distls
                                    .VendorDocNumber = nTALROTO.VendorDocNumber
                                    .VoucherNumber = nTALROTO.VoucherNumber
                                    .BillingType = nTALROTO.BillingType
                                    .CalledBy = nTALROTO.CalledBy
                                    .ControlType = nTALROTO.ControlType
                                    .ProjectNumber = nTALROTO.ProjectNumber
                                    .Quantity = nTALROTO.Quantity
                                    .ShowVendorToggle = nTALROTO.ShowVendorToggle
                                    .PONumber = nTALROTO.PONumber
                                    .TaskCode = nTALROTO.TaskCode
                                    .ComponenentCode = nTALROTO.ComponenentCode
                                End With
                                results = distls.createSOPTalrotoDistributions
                                ' A nonzero ErrNumber becomes an AbortedException. This method
                                ' catches it and returns UnKnownError instead of throwing.
                                If results.ErrNumber <> 0 Then
                                    Throw New AbortedException(AbortedException.ErrorType.UnKnownError)
                                End If
                            Else
                                '96.2.3.0 Add items from the SOP transaction table. (10200)
                                ' Under PMLite, the sop transaction items from the 10200 tables are not held to be reconciled on the final 
                                ' document entry.  However, GP requres a deferral account distribution for all line items in the reporting
                                ' table to PeopleSoft.  Otherwise, PeopleSoft will reject this voucher.
                                If mdb.existsSOPLineItem(nTALROTO.VoucherNumber.Trim, CShort(nTALROTO.ControlType)) Then
                                    For Each SopItems In mdb.getSOPLineItem(nTALROTO.VoucherNumber.Trim, CShort(nTALROTO.ControlType))
                                        ' A line already stored under this LNITMSEQ is updated in
                                        ' place; otherwise a new line is inserted.
                                        If mdb.existsTALROTOVoucherDetails(nTALROTO.VoucherNumber, nTALROTO.ControlType, SopItems.LNITMSEQ) Then
                                            Dim hdrlines As TALROTO_Voucher_DTL = mdb.getTALROTOVoucherDetails(nTALROTO.VoucherNumber, nTALROTO.ControlType, SopItems.LNITMSEQ).SingleOrDefault
                                            With hdrlines
                                                .ACTINDX = SopItems.SLSINDX
                                                ' Substring(0, 30) needs at least 30 characters in
                                                ' ITEMDESC and ITEMNMBR. Shorter text throws
                                                ' ArgumentOutOfRangeException, which is rethrown to
                                                ' the caller.
                                                .DSCRIPTN = SopItems.ITEMDESC.Substring(0, 30)
                                                .QUANTITY = SopItems.QUANTITY
                                                .Billing_Code = SopItems.ITEMNMBR.Substring(0, 30)
                                                .Billing_Type = BillingTypes.Materials
                                                .AMNTOPST = SopItems.XTNDPRCE
                                                .NONINVEN = SopItems.NONINVEN
                                            End With
                                            mdb.SubmitChanges()
                                        Else
                                            nTALROTO.TALROTOSequenceNumber = SopItems.LNITMSEQ
                                            nTALROTO.LineSequence = mdb.getNextTALROTOVoucherDetailsLineSeqNumber(nTALROTO.VoucherNumber, nTALROTO.ControlType)
                                            nTALROTO.AccountIndex = SopItems.SLSINDX
                                            nTALROTO.Description = SopItems.ITEMDESC.Substring(0, 30)
                                            nTALROTO.Quantity = SopItems.QUANTITY
                                            nTALROTO.BillingCode = SopItems.ITEMNMBR.Substring(0, 30)
                                            nTALROTO.BillingType = BillingTypes.Materials
                                            nTALROTO.AmountToPost = SopItems.XTNDPRCE
                                            nTALROTO.NonInventory = SopItems.NONINVEN
                                            talrotoAutoCreateItems(nTALROTO, mdb)
                                        End If
                                    Next
                                End If
                                'adds a trade discount record
                                If nTALROTO.TradeDiscAmount <> 0 Then
                                    ' The account stays 0 when the document has no trade discount
                                    ' distribution; the same holds for tax, freight and misc
                                    ' below.
                                    Dim AcctIndex As Integer = 0
                                    If mdb.existsSOPDistribution(nTALROTO.VoucherNumber.Trim, CShort(nTALROTO.ControlType), GPSopDistributionsTypes.Trade) Then
                                        AcctIndex = talrotoGetSOPDistributionAccount(nTALROTO.VoucherNumber.Trim, CShort(nTALROTO.ControlType), GPSopDistributionsTypes.Trade, mdb)
                                    End If
                                    ' The line keys 9001 to 9004 are searched for existing trade
                                    ' discount, tax, freight and misc lines.
                                    If mdb.existsTALROTOVoucherDetails(nTALROTO.VoucherNumber, nTALROTO.ControlType, TalrotoSequenceTypes.PMTradeDiscount) = True Then
                                        Dim hdrlines As TALROTO_Voucher_DTL = mdb.getTALROTOVoucherDetails(nTALROTO.VoucherNumber, nTALROTO.ControlType, TalrotoSequenceTypes.PMTradeDiscount).SingleOrDefault
                                        With hdrlines
                                            .ACTINDX = AcctIndex
                                            .DSCRIPTN = "Trade Discount"
                                            .QUANTITY = 1
                                            .Billing_Code = String.Empty
                                            .Billing_Type = BillingTypes.Materials
                                            ' The trade discount posts as a reduction, so 5.00
                                            ' becomes -5.00. Tax, freight and misc amounts post
                                            ' unchanged.
                                            .AMNTOPST = nTALROTO.TradeDiscAmount * -1
                                            .NONINVEN = 0
                                        End With
                                        mdb.SubmitChanges()
                                    Else
                                        nTALROTO.TALROTOSequenceNumber = TalrotoSequenceTypes.PMTradeDiscount
                                        nTALROTO.LineSequence = mdb.getNextTALROTOVoucherDetailsLineSeqNumber(nTALROTO.VoucherNumber.Trim, nTALROTO.ControlType)
                                        nTALROTO.AccountIndex = AcctIndex
                                        nTALROTO.PurchaseAmount = nTALROTO.TradeDiscAmount
                                        nTALROTO.Description = "Trade Discount"
                                        nTALROTO.Quantity = 1
                                        nTALROTO.BillingCode = String.Empty
                                        nTALROTO.BillingType = BillingTypes.Materials
                                        nTALROTO.AmountToPost = nTALROTO.TradeDiscAmount * -1
                                        talrotoAutoCreateItems(nTALROTO, mdb)
                                    End If
                                End If
                                'adds a tax record
                                If nTALROTO.TaxAmount <> 0 Then
                                    Dim AcctIndex As Integer = 0
                                    If mdb.existsSOPDistribution(nTALROTO.VoucherNumber.Trim, CShort(nTALROTO.ControlType), GPSopDistributionsTypes.Taxes) Then
                                        AcctIndex = talrotoGetSOPDistributionAccount(nTALROTO.VoucherNumber.Trim, CShort(nTALROTO.ControlType), GPSopDistributionsTypes.Taxes, mdb)
                                    End If
                                    If mdb.existsTALROTOVoucherDetails(nTALROTO.VoucherNumber, nTALROTO.ControlType, TalrotoSequenceTypes.PMTax) = True Then
                                        Dim hdrlines As TALROTO_Voucher_DTL = mdb.getTALROTOVoucherDetails(nTALROTO.VoucherNumber, nTALROTO.ControlType, TalrotoSequenceTypes.PMTax).SingleOrDefault
                                        With hdrlines
                                            .ACTINDX = AcctIndex
                                            .DSCRIPTN = "Tax"
                                            .QUANTITY = 1
                                            .Billing_Code = String.Empty
                                            .Billing_Type = BillingTypes.Materials
                                            .AMNTOPST = nTALROTO.TaxAmount
                                            .NONINVEN = 0
                                        End With
                                        mdb.SubmitChanges()
                                    Else
                                        nTALROTO.TALROTOSequenceNumber = TalrotoSequenceTypes.PMTax
                                        nTALROTO.LineSequence = mdb.getNextTALROTOVoucherDetailsLineSeqNumber(nTALROTO.VoucherNumber.Trim, nTALROTO.ControlType)
                                        nTALROTO.AccountIndex = AcctIndex
                                        nTALROTO.PurchaseAmount = nTALROTO.TaxAmount
                                        nTALROTO.Description = "Tax"
                                        nTALROTO.Quantity = 1
                                        nTALROTO.BillingCode = String.Empty
                                        nTALROTO.BillingType = BillingTypes.Materials
                                        nTALROTO.AmountToPost = nTALROTO.TaxAmount
                                        talrotoAutoCreateItems(nTALROTO, mdb)
                                    End If
                                End If
                                'adds a freight record
                                If nTALROTO.FreightAmount <> 0 Then
                                    Dim AcctIndex As Integer = 0
                                    If mdb.existsSOPDistribution(nTALROTO.VoucherNumber.Trim, CShort(nTALROTO.ControlType), GPSopDistributionsTypes.Freight) Then
                                        AcctIndex = talrotoGetSOPDistributionAccount(nTALROTO.VoucherNumber.Trim, CShort(nTALROTO.ControlType), GPSopDistributionsTypes.Freight, mdb)
                                    End If
                                    If mdb.existsTALROTOVoucherDetails(nTALROTO.VoucherNumber, nTALROTO.ControlType, TalrotoSequenceTypes.PMFreight) = True Then
                                        Dim hdrlines As TALROTO_Voucher_DTL = mdb.getTALROTOVoucherDetails(nTALROTO.VoucherNumber, nTALROTO.ControlType, TalrotoSequenceTypes.PMFreight).SingleOrDefault
                                        With hdrlines
                                            .ACTINDX = AcctIndex
                                            .DSCRIPTN = "Freight"
                                            .QUANTITY = 1
                                            .Billing_Code = String.Empty
                                            .Billing_Type = BillingTypes.Materials
                                            .AMNTOPST = nTALROTO.FreightAmount
                                            .NONINVEN = 0
                                        End With
                                        mdb.SubmitChanges()
                                    Else
                                        nTALROTO.TALROTOSequenceNumber = TalrotoSequenceTypes.PMFreight
                                        nTALROTO.LineSequence = mdb.getNextTALROTOVoucherDetailsLineSeqNumber(nTALROTO.VoucherNumber.Trim, nTALROTO.ControlType)
                                        nTALROTO.AccountIndex = AcctIndex
                                        nTALROTO.Description = "Freight"
                                        nTALROTO.Quantity = 1
                                        nTALROTO.BillingCode = String.Empty
                                        nTALROTO.BillingType = BillingTypes.Materials
                                        nTALROTO.AmountToPost = nTALROTO.FreightAmount
                                        talrotoAutoCreateItems(nTALROTO, mdb)
                                    End If
                                End If
                                If nTALROTO.MiscAmount <> 0 Then
                                    Dim AcctIndex As Integer = 0
                                    If mdb.existsSOPDistribution(nTALROTO.VoucherNumber.Trim, CShort(nTALROTO.ControlType), GPSopDistributionsTypes.Misc) Then
                                        AcctIndex = talrotoGetSOPDistributionAccount(nTALROTO.VoucherNumber.Trim, CShort(nTALROTO.ControlType), GPSopDistributionsTypes.Misc, mdb)
                                    End If
                                    If mdb.existsTALROTOVoucherDetails(nTALROTO.VoucherNumber, nTALROTO.ControlType, TalrotoSequenceTypes.PMMisc) = True Then
                                        Dim hdrlines As TALROTO_Voucher_DTL = mdb.getTALROTOVoucherDetails(nTALROTO.VoucherNumber, nTALROTO.ControlType, TalrotoSequenceTypes.PMMisc).SingleOrDefault
                                        With hdrlines
                                            .ACTINDX = AcctIndex
                                            .DSCRIPTN = "Misc. Amount"
                                            .QUANTITY = 1
                                            .Billing_Code = String.Empty
                                            .Billing_Type = BillingTypes.Materials
                                            .AMNTOPST = nTALROTO.MiscAmount
                                            .NONINVEN = 0
                                        End With
                                        mdb.SubmitChanges()
                                    Else
                                        nTALROTO.TALROTOSequenceNumber = TalrotoSequenceTypes.PMMisc
                                        nTALROTO.LineSequence = mdb.getNextTALROTOVoucherDetailsLineSeqNumber(nTALROTO.VoucherNumber.Trim, nTALROTO.ControlType)
                                        nTALROTO.AccountIndex = AcctIndex
                                        nTALROTO.PurchaseAmount = nTALROTO.MiscAmount
                                        nTALROTO.Description = "Misc. Amount"
                                        nTALROTO.Quantity = 1
                                        nTALROTO.BillingCode = String.Empty
                                        nTALROTO.BillingType = BillingTypes.Materials
                                        nTALROTO.AmountToPost = nTALROTO.MiscAmount
                                        talrotoAutoCreateItems(nTALROTO, mdb)
                                    End If
                                End If
                            End If
                        End Using
                        mdb.Connection.Close()
                    End Using
                End Using
                Return AbortedException.ErrorType.Okay
            Catch ex As AbortedException
                Return ex.Err
            Catch ex As Exception
                Throw ex
            End Try
        End Function
		''' <summary>
		''' Many SOP Transactions contain multiple line item sequences.  In some cases, each line item sequence contains multiple 
		''' sales accounts.  This translates a GP SOP distribution type into its TALROTO sequence type.
		''' </summary>
		''' <param name="nGPDistributionType">GP Distributions file record type</param>
		''' <returns>An SOP Typed TALROTO Sequence Type</returns>
		''' <remarks></remarks>
		Friend Function getSOPRLJCSequenceFromGPDistributionType(nGPDistributionType As Integer) As TalrotoSequenceTypes
			' SOP codes differ from the payables codes: freight is 7 here but 9 for payables, and
			' tax is 9 here but 4. The two mappings cannot be swapped.
			Select Case nGPDistributionType
				Case 7 : Return TalrotoSequenceTypes.PMFreight
				Case 8 : Return TalrotoSequenceTypes.PMMisc
				Case 1 : Return TalrotoSequenceTypes.PMPurchase
				Case 9 : Return TalrotoSequenceTypes.PMTax
				Case 6 : Return TalrotoSequenceTypes.PMTradeDiscount
				Case Else : Return TalrotoSequenceTypes.None
			End Select
		End Function
		''' <summary>
		''' Returns the account of the first GP SOP distribution of the given type.
		''' </summary>
		''' <param name="nSopNumber">SOP Number to query</param>
		''' <param name="nSopType">SOP type (Invoice, etc)</param>
		''' <param name="nDistType">Distribution Type (Purchase, Trade Dist, Freight, Tax, Misc)</param>
		''' <param name="nDb">Database 1 Instance</param>
		''' <returns>The account index of the distribution</returns>
		''' <remarks></remarks>
		Function talrotoGetSOPDistributionAccount(nSopNumber As String, nSopType As Short, nDistType As GPSopDistributionsTypes, nDb As CompanyDataDataContext) As Integer
			Try
				If nDb.existsSOPDistribution(nSopNumber.Trim, nSopType, nDistType) Then
					' With several distributions of the type, the account of the first row the
					' query returns is used.
					If nDb.getSOPDistribution(nSopNumber.Trim, nSopType, nDistType).Count > 1 Then
						Return (From SOPDists In nDb.getSOPDistribution(nSopNumber.Trim, nSopType, nDistType).Take(1) Select SOPDists.ACTINDX).SingleOrDefault
					Else
						Return (From SOPDists In nDb.getSOPDistribution(nSopNumber.Trim, nSopType, nDistType) Select SOPDists.ACTINDX).SingleOrDefault
					End If
				Else
					' Having no distribution of the type is an error, not account 0.
					Throw New Exception("SOP Distributions are not available for this document yet: " & nSopNumber.Trim)
				End If
			Catch ex As Exception
				Throw ex
			End Try
		End Function
		''' <summary>
		''' Creates the TALROTO distribution lines for one GP SOP distribution sequence.
		''' </summary>
		''' <param name="nSopHeader">Current SOP Header being processed.</param>
		''' <param name="nTALROTOTrxClass">TALROTO Transaction to be used when creating the TALROTO20000 table entries.</param>
		''' <param name="nDistributions">The actual deferral and header structure defined in the DistributionSopTransaction Class routine</param>
		''' <returns>The number of TALROTO Distributions created.</returns>
		''' <remarks></remarks>
        Private Function createSOPDistSequenceDistributions(ByRef nSopHeader As SOPHeaderFields, nTALROTOTrxClass As TALROTOTransaction, nDistributions As DistributionSOPTransaction, nUseDeferrals As Boolean, nDeferralInfo As ListOfLineItems, nNonDeferredAmount As Decimal) As Integer
            Dim receivedcount As Integer = 0
            Dim ConnClass As Object = Me.ConnClass.Clone

            Try
                ConnClass.Init()
                Dim pdb As New CompanyDataDataContext
                ConnClass.dbConnect(pdb)
                If pdb.existsTALROTOHeader(nSopHeader.SOPNumber, nSopHeader.SopType) = False Then Throw New DataException("The TALROTO Header does not exist for voucher # " & nSopHeader.SOPNumber.Trim)
                With nTALROTOTrxClass
                    .ValidateItems(TALROTOTransaction.Fields.Case_Number).Exists = True
                    .ValidateItems(TALROTOTransaction.Fields.ACTINDX).Exists = True
                    .ValidateItems(TALROTOTransaction.Fields.Task_Code).Exists = True
                    .ValidateItems(TALROTOTransaction.Fields.Project_Component).Exists = True
                    .ValidateItems(TALROTOTransaction.Fields.Billing_Type).NotZero = True
                    .ValidateItems(TALROTOTransaction.Fields.CNTRLTYP).NotZero = True
                    .ValidateItems(TALROTOTransaction.Fields.CALLEDBY).NotZero = True
                End With
                Dim TALROTOValErrs As TALROTOTransactionValidateArgsExceptions  'Validate items returns type TALROTOTransactionValidateArgsExceptions
                TALROTOValErrs = nTALROTOTrxClass.validateData()
                If nTALROTOTrxClass.ValidationErrorsFound Then Throw New ArgumentException("The following errors occured :" & SharedObjects.ArrayToString(TALROTOValErrs.ErrorMessage, ","c))


                Dim Keymaster As TALROTO_Voucher_HDR = pdb.getTALROTOHeader(nSopHeader.SOPNumber.Trim, nSopHeader.SopType).SingleOrDefault
                ' MyDists is Object, so gpline is late bound. The fields read from it depend on
                ' whether the rows came from getDeferrals or getSOPDistribution.
                Dim MyDists As Object = Nothing
                'Find all the SOP Distributions based on the SOP Number and SOP Type identifiers
                If DeferralProductInstalled AndAlso nUseDeferrals Then
                    ' With matched line info, deferrals are fetched by the matched distribution
                    ' sequence under the document's own SOP type. Without it, they are fetched by
                    ' the distribution's SEQNUMBR, always as a sales invoice.
                    If Not IsNothing(nDeferralInfo) Then
                        MyDists = From MyDists2 In pdb.getDeferrals(DeferralModule.SalesOrderProcessing, CType(nSopHeader.SopType, DeferralRecordType), nSopHeader.SOPNumber.Trim, nDeferralInfo.DistributionSequence) Select MyDists2
                    Else
                        MyDists = From MyDists2 In pdb.getDeferrals(DeferralModule.SalesOrderProcessing, DeferralRecordType.SalesInvoice, nSopHeader.SOPNumber, nDistributions.GPDistributionRecord.SEQNUMBR) Select MyDists2
                    End If

                Else
                    MyDists = From MyDists2 In pdb.getSOPDistribution(nSopHeader.SOPNumber, nSopHeader.SopType, nDistributions.GPDistributionRecord.SEQNUMBR) Select MyDists2
                End If

                'on each iteration, the next line item loaded.
                Dim lineitemcnt As Integer = 0
                For Each gpline In MyDists
                    'Assign GP distribution data to TALROTO line 
                    If getSOPRLJCSequenceFromGPDistributionType(nDistributions.GPDistributionRecord.DISTTYPE) <> TalrotoSequenceTypes.None Then
                        Dim TALROTOLine As New TALROTO_Voucher_DTL
                        Dim NextNumberSolver As New GetNextDocmentNumbers With {.ConnInfo = New GetNextDocmentNumbers.ConnectionInfo With {.ConnCls = Me.ConnClass, .ConnString = String.Empty}}

                        ' Only purchase-type rows carry a split quantity; every other type is
                        ' written with a quantity of 1.
                        If getSOPRLJCSequenceFromGPDistributionType(nDistributions.GPDistributionRecord.DISTTYPE) = TalrotoSequenceTypes.PMPurchase Then
                            Dim lineAmount As Decimal = 0
                            Dim lineSequence As Integer = 0
                            Dim lineQuantity As Decimal = 0
                            ' Three cases fill the amount, line sequence and quantity. No line
                            ' info means a plain non-deferred line. Line info with a nonzero
                            ' remaining amount means the non-deferred remainder of a deferred
                            ' line. Anything else is one deferral row of a deferred line.
                            If IsNothing(nDeferralInfo) Then
                                lineAmount = nNonDeferredAmount
                                lineSequence = nTALROTOTrxClass.Record.LNITMSEQ
                                lineQuantity = nTALROTOTrxClass.Record.QUANTITY
                            ElseIf Not IsNothing(nDeferralInfo) AndAlso nNonDeferredAmount <> 0 Then
                                'There is a remaining non deferred amount, so use this algorithm to grab
                                'the remaining amount.
                                lineAmount = nNonDeferredAmount
                                lineSequence = nDeferralInfo.LineItemSequence
                                ' CMPNTSEQ = 0 selects the line's own row rather than its
                                ' component rows. With no such row, decplaces is 0, and the -1
                                ' places passed on make Math.Round throw
                                ' ArgumentOutOfRangeException.
                                Dim decplaces As Short = (From SOPItem In pdb.getSOPLineItem(nSopHeader.SOPNumber.Trim, nSopHeader.SopType) Where SOPItem.LNITMSEQ = nDeferralInfo.LineItemSequence And SOPItem.CMPNTSEQ = 0 Select SOPItem.DECPLQTY).SingleOrDefault
                                ' The remainder line takes the closing share of DeferralCount + 1
                                ' quantity shares and absorbs the rounding. Quantity 10 with 2
                                ' deferrals at 2 places gives 3.33 to each deferred line and 3.34
                                ' here.
                                lineQuantity = RoundSolution(nDeferralInfo.Quantity, nDeferralInfo.DeferralCount + 1, decplaces - 1)
                            Else 'deferred item.
                                ' lineitemcnt counts the deferral rows of this line so the last
                                ' one can be recognised.
                                lineitemcnt += 1
                                ' TRXAMNT exists only on deferral rows, so this branch needs
                                ' MyDists to come from getDeferrals.
                                lineAmount = gpline.TRXAMNT
                                lineSequence = nDeferralInfo.LineItemSequence
                                Dim decplaces As Short = (From SOPItem In pdb.getSOPLineItem(nSopHeader.SOPNumber.Trim, nSopHeader.SopType) Where SOPItem.LNITMSEQ = nDeferralInfo.LineItemSequence And SOPItem.CMPNTSEQ = 0 Select SOPItem.DECPLQTY).SingleOrDefault
                                Dim TotalDivisor As Decimal = 0
                                'determine if this is the very last item
                                If nDeferralInfo.SalesAmount <> nDeferralInfo.DeferralAmount Then
                                    TotalDivisor = nDeferralInfo.DeferralCount + 1
                                Else
                                    TotalDivisor = nDeferralInfo.DeferralCount
                                End If
                                ' With nothing left undeferred, the last deferral row takes the
                                ' closing share. Quantity 10 over 3 deferrals at 2 places gives
                                ' 3.33, 3.33 and 3.34.
                                If lineitemcnt = TotalDivisor Then
                                    lineQuantity = RoundSolution(nDeferralInfo.Quantity, TotalDivisor, decplaces - 1)
                                Else
                                    ' The quantity is rounded to one place fewer than DECPLQTY
                                    ' holds, the same offset used with DECPLCUR in
                                    ' createSOPDistribution.
                                    lineQuantity = Math.Round(nDeferralInfo.Quantity / TotalDivisor, decplaces - 1, MidpointRounding.AwayFromZero)
                                End If

                            End If
                            With TALROTOLine
                                .VCHRNMBR = Keymaster.VCHRNMBR.Trim
                                .CNTRLTYP = Keymaster.CNTRLTYP
                                .CALLEDBY = nSopHeader.CalledBy
                                .Billing_Type = nTALROTOTrxClass.Record.Billing_Type
                                .SEQNUMBR = lineSequence
                                .DSTSQNUM = nDistributions.GPDistributionRecord.SEQNUMBR
                                .LNITMSEQ = CInt(NextNumberSolver.GetNextTALROTOVoucherLineSequenceNumber(nSopHeader))
                                .VNDDOCNM = nTALROTOTrxClass.Record.VNDDOCNM.Trim
                                .Case_Number = nTALROTOTrxClass.Record.Case_Number.Trim
                                .Task_Code = nTALROTOTrxClass.Record.Task_Code.Trim
                                .Project_Component = nTALROTOTrxClass.Record.Project_Component.Trim
                                .PONUMBER = nTALROTOTrxClass.Record.PONUMBER.Trim
                                .DEPRTMNT = nTALROTOTrxClass.Record.DEPRTMNT.Trim
                                .NONINVEN = nTALROTOTrxClass.Record.NONINVEN
                                .Billing_Code = nTALROTOTrxClass.Record.Billing_Code.Trim
                                .DSCRIPTN = nTALROTOTrxClass.Record.DSCRIPTN.Trim
                                .AMNTOPST = lineAmount
                                '96.2.3.5
                                .QUANTITY = lineQuantity

                                If DeferralProductInstalled AndAlso nUseDeferrals Then
                                    .ACTINDX = nDistributions.DeferalDistHeaderRecord.ACTINDX
                                    .GLPOSTDT = gpline.GLPOSTDT
                                    .OverRideGLPostDate = 1
                                Else
                                    .ACTINDX = nDistributions.GPDistributionRecord.ACTINDX
                                    .GLPOSTDT = New Date(1900, 1, 1)
                                    .OverRideGLPostDate = 0
                                End If

                                ' Each line commits on its own, so an exception part way through
                                ' keeps the lines already inserted.
                                ' Suppress: Mono cannot finish a transaction that LINQ to SQL enlists in.
                                Using ts As New System.Transactions.TransactionScope(TransactionScopeOption.Suppress)
                                    pdb.TALROTO_Voucher_DTLs.InsertOnSubmit(TALROTOLine)
                                    pdb.SubmitChanges()
                                    ts.Complete()
                                End Using
                                receivedcount += 1
                            End With

                        Else
                            Dim AmountMultiplier As Short = 1
                            ' Trade discount and tax amounts have their sign reversed. A tax
                            ' credit of 8.00 becomes -8.00 after the credit negation and 8.00
                            ' after this multiplier. A trade discount debit of 5.00 becomes -5.00.
                            If (getSOPRLJCSequenceFromGPDistributionType(nDistributions.GPDistributionRecord.DISTTYPE) = TalrotoSequenceTypes.PMTradeDiscount) OrElse _
                            (getSOPRLJCSequenceFromGPDistributionType(nDistributions.GPDistributionRecord.DISTTYPE) = TalrotoSequenceTypes.PMTax) Then
                                AmountMultiplier = -1
                            End If
                            With TALROTOLine
                                .VCHRNMBR = Keymaster.VCHRNMBR.Trim
                                .CNTRLTYP = Keymaster.CNTRLTYP
                                .CALLEDBY = nSopHeader.CalledBy
                                .Billing_Type = nTALROTOTrxClass.Record.Billing_Type
                                '3.15.1.1 Changed so that the purhcase sequence type is the original nTALROTO Given
                                If nDistributions.GPDistributionRecord.DISTTYPE = 1 Then
                                    .SEQNUMBR = nTALROTOTrxClass.Record.LNITMSEQ
                                Else
                                    .SEQNUMBR = getSOPRLJCSequenceFromGPDistributionType(nDistributions.GPDistributionRecord.DISTTYPE)
                                End If
                                'Sequence Number is [PP_Sequencer] for deferrals OR [SEQNUMBR] for GP distributions
                                If gpline.GetType Is GetType(DefWorkTable) Then
                                    .DSTSQNUM = gpline.PP_Sequencer
                                    .AMNTOPST = gpline.TRXAMNT * AmountMultiplier
                                    .ACTINDX = nDistributions.DeferalDistHeaderRecord.ACTINDX
                                    .GLPOSTDT = gpline.GLPOSTDT
                                    .OverRideGLPostDate = 1
                                Else
                                    .DSTSQNUM = gpline.SEQNUMBR
                                    ' Debits pass through and credits are negated before the sign
                                    ' multiplier; a credit of 25.00 becomes -25.00.
                                    .AMNTOPST = IIf(gpline.DEBITAMT <> 0, gpline.DEBITAMT, -1 * gpline.CRDTAMNT) * AmountMultiplier
                                    .ACTINDX = gpline.ACTINDX
                                    .GLPOSTDT = New Date(1900, 1, 1)
                                    .OverRideGLPostDate = 0
                                End If
                                .LNITMSEQ = CInt(NextNumberSolver.GetNextTALROTOVoucherLineSequenceNumber(nSopHeader))
                                .VNDDOCNM = nTALROTOTrxClass.Record.VNDDOCNM.Trim
                                .Case_Number = nTALROTOTrxClass.Record.Case_Number.Trim
                                .Task_Code = nTALROTOTrxClass.Record.Task_Code.Trim
                                .Project_Component = nTALROTOTrxClass.Record.Project_Component.Trim
                                .PONUMBER = nTALROTOTrxClass.Record.PONUMBER.Trim
                                .DEPRTMNT = nTALROTOTrxClass.Record.DEPRTMNT.Trim
                                .NONINVEN = nTALROTOTrxClass.Record.NONINVEN
                                .Billing_Code = nTALROTOTrxClass.Record.Billing_Code.Trim
                                .DSCRIPTN = nTALROTOTrxClass.Record.DSCRIPTN.Trim
                                .QUANTITY = 1
                                .Original_Line_Sequence = nTALROTOTrxClass.Record.Original_Line_Sequence
                                .CB_ShowVendorToggle = nTALROTOTrxClass.Record.CB_ShowVendorToggle
                            End With
                            ' Suppress: Mono cannot finish a transaction that LINQ to SQL enlists in.
                            Using ts As New System.Transactions.TransactionScope(TransactionScopeOption.Suppress)
                                pdb.TALROTO_Voucher_DTLs.InsertOnSubmit(TALROTOLine)
                                pdb.SubmitChanges()
                                ts.Complete()
                            End Using
                            receivedcount += 1
                        End If
                    End If
                Next
                pdb.Connection.Close()
                Return receivedcount
            Catch ex As Exception
                Throw ex
            Finally
                ConnClass.Dispose()
            End Try
        End Function
        Public Function getTALROTOToBeDistributedList(nSOPInfo As SOPHeaderFields) As List(Of ListOfLineItems)
            Dim result As List(Of ListOfLineItems)
            Try
                Dim CompanyDB As CompanyDataDataContext = CompanyDataContext
                Using ConnClass As Object = Me.ConnClass.Clone
                    ConnClass.Init()
                    ConnClass.CheckConnection(CompanyDB)
                    ' Both lists are built from the same SOP document, and
                    ' matchupLinesWithDeferrals pairs them by position.
                    Dim deferrals As IEnumerable(Of ListOfDeferralDistributions) = getListOfDeferrals(nSOPInfo)
                    Dim lineitems As IEnumerable(Of ListOfLineItems) = getListOfLineItems(nSOPInfo)
                    'In this simple case, both the deferrals and the lines should always have the same value and order
                    'So, no match up algorithm is neccessary.
                    result = matchupLinesWithDeferrals(nSOPInfo, lineitems, deferrals)
                End Using
            Catch ex As Exception
                Throw ex
            End Try
            Return result
        End Function
        ''' <summary>
        ''' Matches up the line item records created and stored in the SOP10200 table with the GP Distribution records created to distributed
        ''' the deferreing GL distributins needed.  If there are no lines or no deferrals, returns an empty list.
        ''' </summary>
        ''' <param name="nSopInfo">Current SOP Header Fields</param>
        ''' <param name="nLines">An ordered list (If possible) of Line Item records</param>
        ''' <param name="nDeferrals">An ordered list (If possible) of Deferral Distribtuions</param>
        ''' <returns>Either an empty list if there are no lines or deferrals or the current list
        ''' of actual Line Items to be disitibuted for the current SOP Number.</returns>
        ''' <remarks></remarks>
        Function matchupLinesWithDeferrals(nSopInfo As SOPHeaderFields, nLines As IEnumerable(Of ListOfLineItems), nDeferrals As IEnumerable(Of ListOfDeferralDistributions)) As List(Of ListOfLineItems)
            Try
                Dim result As New List(Of ListOfLineItems)
                Dim CompanyDB As CompanyDataDataContext = CompanyDataContext
                Using ConnClass As Object = Me.ConnClass.Clone
                    ConnClass.Init()
                    ConnClass.CheckConnection(CompanyDB)
                    ' Empty lines or empty deferrals return an empty list. It is also empty when the
                    ' deferral product is off or the document has no sales distributions.
                    If nLines.Count > 0 AndAlso nDeferrals.Count > 0 Then
                        If DeferralProductInstalled AndAlso CompanyDB.existsSOPDistribution(nSopInfo.SOPNumber.Trim, nSopInfo.SopType, GPSopDistributionsTypes.Sales) Then
                            'Are the sales distributions in the same order as the line items (Sequence, etc)
                            Dim SalesGPDistributions As IEnumerable(Of SOP10102) = From SOPDists In CompanyDB.getSOPDistribution(nSopInfo.SOPNumber.Trim, nSopInfo.SopType, GPSopDistributionsTypes.Sales) _
                                           Order By SOPDists.SEQNUMBR Select SOPDists
                            If nLines.Count <> SalesGPDistributions.Count Then Throw New Exception("The Line item count does not match the sales distributions count.  Please use [Default] for distributions to use deferral logic for Job distributions.")
                            'Each line item is matched up to the proper deferral distribution
                            For FindMatchingX As Integer = 0 To SalesGPDistributions.Count - 1
                                result.Add(DirectCast(nLines(FindMatchingX).Clone, ListOfLineItems))
                                result(FindMatchingX).DistributionSequence = SalesGPDistributions(FindMatchingX).SEQNUMBR
                                ' The deferral list is grouped by sequence, so at most one group
                                ' matches. A sales distribution without deferrals gets a count of
                                ' 0 and an amount of 0.
                                result(FindMatchingX).DeferralCount = (From ListOfDeferral In nDeferrals Where ListOfDeferral.DistSequenceNumber = SalesGPDistributions(FindMatchingX).SEQNUMBR Select ListOfDeferral.DistributionCount).SingleOrDefault
                                result(FindMatchingX).DeferralAmount = (From ListOfDeferral In nDeferrals Where ListOfDeferral.DistSequenceNumber = SalesGPDistributions(FindMatchingX).SEQNUMBR Select ListOfDeferral.TotalDistributedAmount).SingleOrDefault
                            Next
                        End If
                        Return result
                    End If
                    Return result
                End Using
            Catch ex As Exception
                Throw ex
            End Try
        End Function
        ''' <summary>
        ''' This function returns an enumeration of ListOfDeferralDistributions, one per deferral sequence.
        ''' 96.1.0.7
        ''' </summary>
        ''' <param name="nSOPInfo">current sop header information</param>
        ''' <returns>New Ienumerable ListofDeferralDistributions type of records</returns>
        ''' <remarks></remarks>
        Public Function getListOfDeferrals(nSOPInfo As SOPHeaderFields) As IEnumerable(Of ListOfDeferralDistributions)
            Try
                Dim CompanyDB As CompanyDataDataContext = CompanyDataContext
                Using ConnClass As Object = Me.ConnClass.Clone
                    ConnClass.Init()
                    ConnClass.CheckConnection(CompanyDB)
                    If DeferralProductInstalled AndAlso CompanyDB.existsDeferrals(DeferralModule.SalesOrderProcessing, CType(nSOPInfo.SopType, DeferralRecordType), nSOPInfo.SOPNumber.Trim) Then
                        ' The result has one entry per PP_Sequencer, with the number of deferral
                        ' rows and their summed TRXAMNT. Three rows of 100 on one sequence give a
                        ' count of 3 and a total of 300.
                        Return From def In CompanyDB.getDeferrals(DeferralModule.SalesOrderProcessing, CType(nSOPInfo.SopType, DeferralRecordType), nSOPInfo.SOPNumber.Trim) _
                        Group By def.PP_Sequencer Into Group _
                        Select New ListOfDeferralDistributions With {.DistributionCount = Group.Count, .DistSequenceNumber = PP_Sequencer, _
                            .TotalDistributedAmount = Group.Sum(Function(g) g.TRXAMNT)}
                    End If
                    ' An empty list is returned when the product is off or the document has no
                    ' deferrals.
                    Return New List(Of ListOfDeferralDistributions)
                End Using
            Catch ex As Exception
                Throw ex
            End Try
        End Function
        ''' <summary>
        ''' Gets a distinct group of line item sequences and account indexes based on 
        ''' the line items of the current sales invoice.
        ''' Each group should be the same number and order in the associatied sales distributions for the current sales invoice.
        ''' That is group one is the same LNITMSEQ as the first sales distribution, etc.
        ''' 96.1.3.7
        ''' </summary>
        ''' <param name="nSOPInfo">SOP Header to obtain all line items.</param>
        ''' <returns>IEnumerable of type LineItems based on the current Sop Header being processed</returns>
        ''' <remarks>The grouping should have the same order inn primalry key structure as the sales distribution.</remarks>
        Public Function getListOfLineItems(nSopInfo As SOPHeaderFields) As IEnumerable(Of ListOfLineItems)
            Try
                Dim CompanyDB As CompanyDataDataContext = CompanyDataContext
                Using ConnClass As Object = Me.ConnClass.Clone
                    ConnClass.Init()
                    ConnClass.CheckConnection(CompanyDB)
                    If CompanyDB.existsSOPLineItem(nSopInfo.SOPNumber.Trim, nSopInfo.SopType) Then
                        ' Rows without a sales account are skipped. Rows that share a line
                        ' sequence and account, such as component rows, merge into one item with
                        ' summed amount and quantity; 60.00 and 40.00 give 100.00.
                        Return From l In CompanyDB.getSOPLineItem(nSopInfo.SOPNumber.Trim, nSopInfo.SopType) Where l.SLSINDX <> 0 Order By l.LNITMSEQ _
                                        Group By l.LNITMSEQ, l.SLSINDX Into Group _
                                            Select New ListOfLineItems With {.AccountIndex = SLSINDX, .LineItemSequence = LNITMSEQ, .SalesAmount = Group.Sum(Function(g) g.XTNDPRCE), _
                                               .Quantity = Group.Sum(Function(g) g.QUANTITY)}
                    End If
                    ' An empty list is returned when the document has no line rows.
                    Return New List(Of ListOfLineItems)
                End Using
            Catch ex As Exception
                Throw ex
            End Try
        End Function
        ''' <summary>
        ''' Recreate the sales distributions for the current sop transaction record lines.
        ''' Removes the current sales distributions and creates one sales distribution for each
        ''' line item of the sop transaction.
        ''' </summary>
        ''' <param name="nSopNumber">Sop Number to reapply distributions with.</param>
        ''' <param name="nSopType">Sop Type of the sop number</param>
        ''' <returns>True if successful</returns>
        ''' <remarks></remarks>
        Public Function recreateSOPSalesDistributions(nSopNumber As String, nSopType As Short) As Boolean
            Try
                Dim CompanyDB As CompanyDataDataContext = CompanyDataContext
                Using ConnClass As TWO.Connection.Connection = DirectCast(Me.ConnClass.Clone, TWO.Connection.Connection)
                    ConnClass.Init()
                        ConnClass.dbConnect(CompanyDB)
                        'destroy all the current sop sales distributions
                        ' Suppress: Mono cannot finish a transaction that LINQ to SQL enlists in.
                        Using scopeTrxRecreateDist As New Transactions.TransactionScope(TransactionScopeOption.Suppress)
                            Dim sophdrnfo As SOPHeaderFields = New SOPHeaderFields With {.SOPNumber = nSopNumber.Trim, .SopType = nSopType}
                            If destroySOPCurrentDistributions(sophdrnfo, GPSopDistributionsTypes.Sales) Then
                                'get all the line items as well as accounts and amounts by line item sequence fromt 10200 table
                                If CompanyDB.existsSOPLineItem(sophdrnfo.SOPNumber, sophdrnfo.SopType) Then
                                    ' One sales distribution is created per line row, component
                                    ' rows included, in the order the rows are returned.
                                    For Each SopLines In CompanyDB.getSOPLineItem(sophdrnfo.SOPNumber, sophdrnfo.SopType)
                                        Dim LnSOPLine As SOPLineFields = New SOPLineFields With {.SOPNumber = nSopNumber.Trim, .SOPType = nSopType, _
                                                                                                .SalesAmount = SopLines.XTNDPRCE, .MarkDownAmount = SopLines.MRKDNAMT, .Quantity = SopLines.QUANTITY, _
                                                                                                .DecCurrency = SopLines.DECPLCUR, .DecQuantity = SopLines.DECPLQTY, .LineSequence = SopLines.LNITMSEQ, _
                                                                                                .CurrencyIndex = SopLines.CURRNIDX, .ComponenetSequence = SopLines.CMPNTSEQ, .AccountIndex = SopLines.SLSINDX}
                                        If Not createSOPDistribution(LnSOPLine, GPSopDistributionsTypes.Sales) Then
                                            Throw New Exception("Error when attempting to recreate the line distributions in recreateSOPSalesDistributions.")
                                        End If
                                    Next
                                End If
                            Else
                                Throw New Exception("There was an error destroying the old sop distributions in recreateSOPSalesDistributions.")
                            End If

                            scopeTrxRecreateDist.Complete()
                        End Using
                        CompanyDB.Connection.Close()
                End Using
                Return True
            Catch ex As Exception
                Throw ex
            End Try
        End Function
        ''' <summary>
        ''' Removes the current GP SOP distributions of the given type for the sop document.
        ''' </summary>
        ''' <param name="nSOPInfo">Current SOP Header Fields</param>
        ''' <param name="nDistType">Distribution type to remove</param>
        ''' <returns>True if successful</returns>
        ''' <remarks></remarks>
        Public Function destroySOPCurrentDistributions(nSOPInfo As SOPHeaderFields, nDistType As GPSopDistributionsTypes) As Boolean
            Try
                Dim CompanyDB As CompanyDataDataContext = CompanyDataContext
                Using ConnClass As Object = Me.ConnClass.Clone
                    ConnClass.Init()
                    ConnClass.CheckConnection(CompanyDB)
                    ' The method returns True or throws; with nothing to delete, it still returns
                    ' True.
                    If CompanyDB.existsSOPDistribution(nSOPInfo.SOPNumber.Trim, nSOPInfo.SopType, nDistType) Then
                        CompanyDB.SOP10102s.DeleteAllOnSubmit(getSOPCurrentDistributions(nSOPInfo, nDistType))
                        CompanyDB.SubmitChanges()
                    End If
                End Using
                Return True
            Catch ex As Exception
                Throw ex
            End Try
        End Function
        ''' <summary>
        ''' Returns the current GP SOP distributions of the given type for the sop document.
        ''' </summary>
        ''' <param name="nSOPInfo">Current SOP Header Fields</param>
        ''' <param name="nDistType">Distribution type to return</param>
        ''' <returns>The distributions found, or null if none exist</returns>
        ''' <remarks></remarks>
        Public Function getSOPCurrentDistributions(nSOPInfo As SOPHeaderFields, nDistType As GPSopDistributionsTypes) As IEnumerable(Of SOP10102)
            Try
                Dim CompanyDB As CompanyDataDataContext = CompanyDataContext
                Using ConnClass As Object = Me.ConnClass.Clone
                    ConnClass.Init()
                    ConnClass.CheckConnection(CompanyDB)
                    ' Nothing is returned when no distribution of the type exists.
                    If CompanyDB.existsSOPDistribution(nSOPInfo.SOPNumber, nSOPInfo.SopType, nDistType) Then
                        Return CompanyDB.getSOPDistribution(nSOPInfo.SOPNumber.Trim, nSOPInfo.SopType, nDistType)
                    End If
                    Return Nothing
                End Using
            Catch ex As Exception
                Throw ex
            End Try
        End Function
        Private Class SOPLineDistribution
            Private _accountindex As Integer
            Private _remainingamount As Decimal
            Private _lineitemamount As Decimal
            Private _linesequence As Integer
            Private _remainingquantity As Decimal
            Private _quantity As Decimal
            Private _decplacesqty As Short

            Public Sub New()
            End Sub
            Public Property DecPlacesQty() As Short
                Get
                    Return _decplacesqty
                End Get
                Set(value As Short)
                    _decplacesqty = value
                End Set
            End Property
            Public Property Quantity() As Decimal
                Get
                    Return _quantity
                End Get
                Set(value As Decimal)
                    _quantity = value
                End Set
            End Property

            Public Property RemainingQuantity() As Decimal
                Get
                    Return _remainingquantity
                End Get
                Set(value As Decimal)
                    _remainingquantity = value
                End Set
            End Property

            Public Property LineSequenceNumber() As Integer
                Get
                    Return _linesequence
                End Get
                Set(value As Integer)
                    _linesequence = value
                End Set
            End Property
            Public Property LineItemAmount() As Decimal
                Get
                    Return _lineitemamount
                End Get
                Set(value As Decimal)
                    _lineitemamount = value
                End Set
            End Property

            Public Property RemainingAmount() As Decimal
                Get
                    Return _remainingamount
                End Get
                Set(value As Decimal)
                    _remainingamount = value
                End Set
            End Property
            Public Property AccountIndex() As Integer
                Get
                    Return _accountindex
                End Get
                Set(value As Integer)
                    _accountindex = value
                End Set
            End Property


        End Class
        Public Function createSOPDistribution(nSOPLine As SOPLineFields, nDistType As GPSopDistributionsTypes) As Boolean
            Try
                Dim CompanyDB As CompanyDataDataContext = CompanyDataContext
                Using ConnClass As Object = Me.ConnClass.Clone
                    ConnClass.Init()
                    ConnClass.CheckConnection(CompanyDB)
                    Dim SeqNumber As Integer = CompanyDB.getNextSOPDistributionSequence(nSOPLine.SOPNumber.Trim, nSOPLine.SOPType, nDistType)
                    Dim GPDistLine As New SOP10102
                    With GPDistLine
                        .ACTINDX = nSOPLine.AccountIndex
                        .Contract_Exchange_Rate = 0
                        '3.15.1.0 Changed so that the nSopType is based on having either no invoice (4) or invoice (1).
                        .CRDTAMNT = IIf(nSOPLine.SOPType = 4, 0, nSOPLine.SalesAmount + Math.Round(nSOPLine.MarkDownAmount * nSOPLine.Quantity, nSOPLine.DecCurrency - 1, MidpointRounding.AwayFromZero))
                        .DEBITAMT = IIf(nSOPLine.SOPType = 4, nSOPLine.SalesAmount + Math.Round(nSOPLine.MarkDownAmount * nSOPLine.Quantity, nSOPLine.DecCurrency - 1, MidpointRounding.AwayFromZero), 0)
                        .CURRNIDX = nSOPLine.CurrencyIndex
                        .DistRef = "Deferral Creation"
                        .DISTTYPE = CShort(nDistType)
                        ' The originating amounts copy the functional ones, so no currency
                        ' conversion is applied.
                        .ORCRDAMT = .CRDTAMNT
                        .ORDBTAMT = .DEBITAMT
                        .POSTED = 0
                        .SEQNUMBR = SeqNumber
                        .SOPNUMBE = nSOPLine.SOPNumber.Trim
                        .SOPTYPE = nSOPLine.SOPType
                        .TRXSORCE = String.Empty
                    End With
                    CompanyDB.SOP10102s.InsertOnSubmit(GPDistLine)
                    CompanyDB.SubmitChanges()
                End Using
                Return True
            Catch ex As Exception
                Throw ex
            End Try
        End Function
#Region "Recreate TALROTO Distrubiotns Routine"
		''' <summary>
		''' Creates TALROTO distributions for line items found in the PM Transaction Distributions table in GP.
		''' The system generates account amounts and distributions based on data entered during the Payables entry screen.
		''' This routine also handles cases where deferral transactions occured (Payables for direct charge or Purchase 
		''' orders).
		''' </summary>
		''' <param name="nPayablesClass">Current Payables voucher record.</param>
		''' <param name="nTALROTOTrxClass">A partially loaded (no account or amounts loaded) TALROTO Transaction holding the proper header key identifier.
		''' This should not contain any information about a particular deferral distribution.</param>
		''' <returns>Returns the number of TALROTO Distribution lines created.</returns>
		''' <remarks> The master routine that recreates TALROTO Distribution lines</remarks>
		Friend Function createDistributions(nPayablesClass As PayablesVoucher, nTALROTOTrxClass As TALROTOTransaction) As Integer
			Const METH_NAME As String = "PMLite.deferrals.Deferrals.createDistributions"
			' Both checks throw before the shared context is touched.
			If String.IsNullOrEmpty(nTALROTOTrxClass.Record.Case_Number) Then Throw New ArgumentException("Project number is null or empty.", "nTALROTOTrxClass.Record.Case_Number")
			If String.IsNullOrEmpty(nPayablesClass.VoucherNumber) Then Throw New ArgumentException("Voucher number is null or empty.", "nPayablesClass.VoucherNumber")
			Try
				Dim dc As CompanyDataDataContext = CompanyDataContext
				Dim distributionscount As Integer = 0

                'Obtain a list of all GP PM distributions for the voucher, excluding the accrued type.
                'For each GP distribution record returned, use the corresponding deferral distributions when they exist.
                'If there are no deferral transactions for that sequence identifier, then use the account and amount stored in the 
                'GP distribution.
                Dim Ordered = From dists In dc.getPayablesDistributions(nPayablesClass.VoucherNumber, 0, String.Empty, 0)
                    Where dists.DISTTYPE <> 2 Order By dists.DSTSQNUM
                    Select dists

                For Each dist In Ordered
                    ' nTALROTOTrxClass is shared by every distribution, so a value set for one
                    ' distribution stays for the next unless it is overwritten.
                    Dim mydist As New DistributionPMTransaction With {.GPDistributionRecord = dist}
                    ' The description is the enum name for DISTTYPE. Enum.Parse accepts numeric
                    ' text even for undefined values, and GetName then returns Nothing.
                    nTALROTOTrxClass.Record.DSCRIPTN = [Enum].GetName(GetType(GPPayablesDistribtutionTypes), [Enum].Parse(GetType(GPPayablesDistribtutionTypes), CStr(dist.DISTTYPE)))

                    ' A distribution with deferrals writes one batch per deferral record; without
                    ' deferrals, it writes one batch from the GP row.
                    If DeferralProductInstalled AndAlso dc.existsDeferrals(DeferralModule.Payables, DeferralRecordType.None, nPayablesClass.VoucherNumber.Trim, dist.DSTSQNUM) Then
                        For Each defrrec In dc.getDeferrals(DeferralModule.Payables, DeferralRecordType.None, nPayablesClass.VoucherNumber.Trim, dist.DSTSQNUM)
                            mydist.DeferralDistributionRecord = defrrec
                            mydist.DeferalDistHeaderRecord = dc.getDeferralHeader(DeferralModule.Payables, DeferralRecordType.None, nPayablesClass.VoucherNumber.Trim, dist.DSTSQNUM).SingleOrDefault
                            distributionscount += createPMDistSequenceDistributions(nPayablesClass, nTALROTOTrxClass, mydist, True)
                        Next
                    Else
                        distributionscount += createPMDistSequenceDistributions(nPayablesClass, nTALROTOTrxClass, mydist, False)
                    End If
                    mydist.Dispose()
                Next
                Return distributionscount
            Catch ex As Exception
                Throw ex
            End Try
        End Function
        ''' <summary>
        ''' Creates the TALROTO distribution lines for each GP SOP distribution of a sales document, using the
        ''' deferral distributions where they exist.
        ''' </summary>
        ''' <param name="nSopHeader">An Sales Work Order Record that also hold the AMP Control information.</param>
        ''' <returns>Returns the number of Records written to the database file.</returns>
        ''' <remarks></remarks>
        Friend Function createDistributions(nSopHeader As SOPHeaderFields, nTALROTOTrxClass As TALROTOTransaction) As Integer
            Const METH_NAME As String = "PMLite.deferrals.Deferrals.createDistributions"
            If String.IsNullOrEmpty(nTALROTOTrxClass.Record.Case_Number) Then Throw New ArgumentException("Project number is null or empty.", "nTALROTOTrxClass.Record.Case_Number")
            If String.IsNullOrEmpty(nSopHeader.SOPNumber) Then Throw New ArgumentException("SOPNumber is null or empty.", "nSopHeader.SOPNumber")
            Try
                Dim dc As CompanyDataDataContext = CompanyDataContext
                Dim distributionscount As Integer = 0

                '96.21.2
                ' Creates an object of type ListOfLineItems holding a record of selected line items in the SOP Transactions table (10200).
                '   The account indexes and number of distributions for each of the line items.  
                Dim LineDeferralDists As List(Of ListOfLineItems) = getTALROTOToBeDistributedList(nSopHeader)

                'Get a list of the current distributions in GP for the current Order Number
                Dim Ordered = From dists In dc.getSOPDistribution(nSopHeader.SOPNumber, nSopHeader.SopType) Where dists.DISTTYPE <> 2 Order By dists.SEQNUMBR Select dists

                For Each dist In Ordered
                    Dim mydist As New DistributionSOPTransaction With {.GPDistributionRecord = dist}
                    nTALROTOTrxClass.Record.DSCRIPTN = [Enum].GetName(GetType(GPSopDistributionsTypes), [Enum].Parse(GetType(GPSopDistributionsTypes), CStr(dist.DISTTYPE)))
                    If DeferralProductInstalled AndAlso dc.existsDeferrals(DeferralModule.SalesOrderProcessing, CType(nSopHeader.SopType, DeferralRecordType), nSopHeader.SOPNumber.Trim, dist.SEQNUMBR) Then
                        'Find the line item matched up with this distribution sequence.
                        Dim LineDeferral As IEnumerable(Of ListOfLineItems) = From def In LineDeferralDists Where def.DistributionSequence = dist.SEQNUMBR Select def
                        If LineDeferral.Count <> 0 Then
                            ' SingleOrDefault throws when two line items share the same
                            ' distribution sequence.
                            mydist.DeferralDistributionRecords = dc.getDeferrals(DeferralModule.SalesOrderProcessing, CType(nSopHeader.SopType, DeferralRecordType), nSopHeader.SOPNumber.Trim, LineDeferral.SingleOrDefault.DistributionSequence)
                            mydist.DeferalDistHeaderRecord = dc.getDeferralHeader(DeferralModule.SalesOrderProcessing, CType(nSopHeader.SopType, DeferralRecordType), nSopHeader.SOPNumber.Trim, LineDeferral.SingleOrDefault.DistributionSequence).SingleOrDefault
                            distributionscount += createSOPDistSequenceDistributions(nSopHeader, nTALROTOTrxClass, mydist, True, LineDeferral.SingleOrDefault, 0)
                            'The remaining non deferred amount is distributed on its own line.
                            If LineDeferral.SingleOrDefault.SalesAmount <> LineDeferral.SingleOrDefault.DeferralAmount Then
                                nTALROTOTrxClass.Record.LNITMSEQ = LineDeferral.SingleOrDefault.LineItemSequence
                                distributionscount += createSOPDistSequenceDistributions(nSopHeader, nTALROTOTrxClass, mydist, False, LineDeferral.SingleOrDefault, (From item In LineDeferral Select item.SalesAmount - item.DeferralAmount).SingleOrDefault)
                            End If
                        Else
                            If DeferralProductInstalled Then
                                mydist.DeferralDistributionRecords = dc.getDeferrals(DeferralModule.SalesOrderProcessing, CType(nSopHeader.SopType, DeferralRecordType), nSopHeader.SOPNumber.Trim, dist.SEQNUMBR)
                                mydist.DeferalDistHeaderRecord = dc.getDeferralHeader(DeferralModule.SalesOrderProcessing, CType(nSopHeader.SopType, DeferralRecordType), nSopHeader.SOPNumber.Trim, dist.SEQNUMBR).SingleOrDefault
                            End If
                            ' Deferrals with no matched line item are written without line info,
                            ' so their quantity is not split.
                            distributionscount += createSOPDistSequenceDistributions(nSopHeader, nTALROTOTrxClass, mydist, True, Nothing, 0)
                        End If
                    Else
                        ' When no line is matched, LNITMSEQ and QUANTITY keep whatever an earlier
                        ' distribution left in the shared record.
                        If (From d In LineDeferralDists Where d.DistributionSequence = dist.SEQNUMBR Select d.LineItemSequence).Count > 0 Then
                            nTALROTOTrxClass.Record.LNITMSEQ = (From d In LineDeferralDists Where d.DistributionSequence = dist.SEQNUMBR Select d.LineItemSequence).SingleOrDefault
                            nTALROTOTrxClass.Record.QUANTITY = (From d In LineDeferralDists Where d.DistributionSequence = dist.SEQNUMBR Select d.Quantity).SingleOrDefault
                        End If

                        'Create other non-deferred distribution lines here for this sop number.  For job costs
                        distributionscount += createSOPDistSequenceDistributions(nSopHeader, nTALROTOTrxClass, mydist, False, Nothing, mydist.GPDistributionRecord.DEBITAMT + mydist.GPDistributionRecord.CRDTAMNT)
                    End If
                    mydist.Dispose()
                Next
                Return distributionscount
            Catch ex As Exception
                Throw ex
            End Try
        End Function
#End Region
		''' <summary>
		''' Inserts a single TALROTO distribution line built from the passed deferral helper.
		''' </summary>
		''' <param name="nTALROTO">The values of the TALROTO line to create</param>
		''' <param name="nDB">Database context used for the insert</param>
		''' <returns>Okay, or the error type of the aborted insert</returns>
		''' <remarks></remarks>
        Function talrotoAutoCreateItems(nTALROTO As PMDeferralHelper, nDB As CompanyDataDataContext) As AbortedException.ErrorType
            Const METH_NAME As String = "PMLite.PayablesEnhancements.talrotoAutoCreateItems"
            'talrotoAutoCreateItems will get called from various procedure passing in all
            'the variables needed.
            Try
                If nTALROTO.Quantity = 0 And nTALROTO.AmountToPost = 0 Then Throw New AbortedException(AbortedException.ErrorType.Okay)
                ' An existing line with the same document, control type, sequence and line
                ' sequence is left unchanged, and Okay is returned.
                If nDB.existsTALROTOVoucherDetails(nTALROTO.DocumentNumber.Trim, nTALROTO.ControlType, CInt(nTALROTO.TALROTOSequenceNumber), nTALROTO.LineSequence) Then
                    Throw New AbortedException(AbortedException.ErrorType.Okay)
                Else
                    Dim hdrlines As New TALROTO_Voucher_DTL
                    With hdrlines
                        .CALLEDBY = nTALROTO.CalledBy
                        .ACTINDX = nTALROTO.AccountIndex
                        .AMNTOPST = nTALROTO.AmountToPost
                        .Billing_Code = nTALROTO.BillingCode
                        .Billing_Type = nTALROTO.BillingType
                        .Case_Number = nTALROTO.ProjectNumber
                        .DEPRTMNT = nTALROTO.Department
                        .DSCRIPTN = nTALROTO.Description
                        .GLPOSTDT = nTALROTO.GLPostDate
                        .OverRideGLPostDate = 0
                        .PONUMBER = nTALROTO.PONumber
                        .QUANTITY = nTALROTO.Quantity
                        .VNDDOCNM = nTALROTO.VendorDocNumber
                        .Task_Code = nTALROTO.TaskCode
                        .Project_Component = nTALROTO.ComponenentCode
                        .CB_ShowVendorToggle = 0
                        ' Lines built here carry no GP distribution sequence and no GL date
                        ' override.
                        .DSTSQNUM = 0
                        .SEQNUMBR = nTALROTO.TALROTOSequenceNumber
                        .LNITMSEQ = nTALROTO.LineSequence
                        .VCHRNMBR = nTALROTO.VoucherNumber
                        .CNTRLTYP = nTALROTO.ControlType
                        .NONINVEN = nTALROTO.NonInventory
                    End With
                    nDB.TALROTO_Voucher_DTLs.InsertOnSubmit(hdrlines)
                    nDB.SubmitChanges()
                    Return AbortedException.ErrorType.Okay
                End If
            Catch ex As AbortedException
                Return ex.Err
            Catch ex As Exception
                Throw ex
            End Try
        End Function
		''' <summary>
		''' Removes both line items and header items from the TALROTO tables
		''' for the document.
		''' </summary>
		''' <param name="nDocumentNumber">Current PO, DC, SOP voucher number</param>
		''' <param name="nControlType">current record type, PO, DC, SOP etc.</param>
		''' <returns>Okay when finished</returns>
		''' <remarks></remarks>
		Function talrotoDestoryItems(nDocumentNumber As String, nControlType As Integer) As AbortedException.ErrorType
			Const METH_NAME As String = "PMLite.deferrals.Deferrals.talrotoCheckCreateItems"
			Try
				Using ConnClass As TWO.Connection.Connection = DirectCast(Me.ConnClass.Clone, TWO.Connection.Connection)
					ConnClass.Init()
					Using mdb As New CompanyDataDataContext(TWO.Authentication.Security.ConvertToUnsecureString(ConnClass.SecuredConnectionString))
						ConnClass.dbConnect(mdb)
						'Remove all TALROTO Detail Lines
						If mdb.existsTALROTOVoucherDetails(nDocumentNumber.Trim, nControlType) Then
							mdb.TALROTO_Voucher_DTLs.DeleteAllOnSubmit(mdb.getTALROTOVoucherDetails(nDocumentNumber.Trim, nControlType))
							mdb.SubmitChanges()
						End If
						'Remove TALROTO Header Line
						If mdb.existsTALROTOHeader(nDocumentNumber.Trim, nControlType) Then
							mdb.TALROTO_Voucher_HDRs.DeleteAllOnSubmit(mdb.getTALROTOHeader(nDocumentNumber.Trim, nControlType))
							mdb.SubmitChanges()
						End If
						mdb.Connection.Close()
					End Using
				End Using
				Return AbortedException.ErrorType.Okay
			Catch ex As Exception
				Throw ex
			End Try
		End Function

		''' <summary>
		''' This returns the share that closes a split of nValue into nDivisor parts, so that
		''' nDivisor - 1 rounded shares plus this one add back to nValue exactly. For 10 over 3 at 2
		''' places, the rounded share is 3.33; 3.33 * 3 is 9.99, so this returns 10 - 6.66 = 3.34.
		''' An even split such as 9 over 3 returns the plain share 3.
		''' </summary>
		Public Shared Function RoundSolution(ByVal nValue As Decimal, ByVal nDivisor As Integer, ByVal nDecimalPlaces As Short) As Decimal
				Try
					' Zero splits to zero before any division. A zero divisor with a nonzero value
					' makes decimal division throw DivideByZeroException.
					If nValue = 0 Then Return 0
					If nValue > 0 Then
						If (Math.Round(nValue / nDivisor, nDecimalPlaces, MidpointRounding.AwayFromZero) * nDivisor) = nValue Then Return Math.Round(nValue / nDivisor, nDecimalPlaces, MidpointRounding.AwayFromZero)
						' Either branch returns the value less nDivisor - 1 rounded shares. When
						' the rounded share overshoots, the closing share shrinks and can reach
						' zero: 2 over 3 at 0 places rounds to 1, and 2 - 1 * 2 leaves 0.
						If (Math.Round(nValue / nDivisor, nDecimalPlaces, MidpointRounding.AwayFromZero) * (nDivisor - 1)) < nValue Then
							Return nValue - (Math.Round(nValue / nDivisor, nDecimalPlaces, MidpointRounding.AwayFromZero) * (nDivisor - 1))
						ElseIf (Math.Round(nValue / nDivisor, nDecimalPlaces, MidpointRounding.AwayFromZero) * (nDivisor - 1)) >= nValue Then
							Return nValue - (Math.Round(nValue / nDivisor, nDecimalPlaces, MidpointRounding.AwayFromZero) * (nDivisor - 1))
						Else
							Throw New ApplicationException("Should have never reached this execution point in RoundSolution")
						End If
					Else
						' Negative values are rejected, so amounts to split must be passed as
						' positive numbers.
						Throw New ApplicationException("This routine does not handle negative amounts at this time.")
					End If
				Catch ex As Exception
                    Throw ex
                End Try
        End Function

#End Region
#Region " Disposal and Garbage Control "
        Protected Overridable Sub Dispose(disposing As Boolean)
            ' disposedValue keeps the connection class from being disposed twice. ConnClass must
            ' be set before Dispose is called.
            If Not Me.disposedValue Then ConnClass.Dispose()
            Me.disposedValue = True
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub
#End Region

    End Class
End Namespace
