' Exposes one SQL Server database through a LINQ to SQL DataContext: each table property hands out
' a queryable Table bound to this context, two methods call stored procedures by reflection, and
' two overloads build the batch query over the inventory work table. Every constructor passes the
' same shared attribute-based mapping unless the caller supplies another. The batch queries are
' deferred, so they run only when enumerated and need this context still open at that time. Both
' stored-procedure wrappers depend on their own Function and Parameter attributes to find the
' procedure and shape its argument.
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions
Imports System.Reflection

<Database(Name:="TWO02")> _
Partial Friend Class CompanyDataDataContext
    Inherits System.Data.Linq.DataContext

    ''' <summary>
    ''' Table and column mappings are read from the attributes on the entity classes. Keeping one
    ''' shared instance lets every context of this type reuse the model already built, instead of
    ''' rebuilding it each time.
    ''' </summary>
    Private Shared mappingSource As MappingSource = New AttributeMappingSource

    Private Const SEQUENCE_NUMBER As Integer = 16384

    ''' <summary>
    ''' Takes no arguments and connects with a fixed connection string built into the class. Use one
    ''' of the other constructors to reach any other server or catalog.
    ''' </summary>
    Public Sub New()
        MyBase.New( _
            "Data Source=devserver.example;Initial Catalog=TWO02;Persist Security Info=True;User ID=sa", _
            mappingSource)
    End Sub

    ''' <summary>
    ''' Takes a caller-supplied connection string but still uses the shared attribute mapping.
    ''' </summary>
    Public Sub New(ByVal connection As String)
        MyBase.New(connection, mappingSource)
    End Sub

    ''' <summary>
    ''' Wraps a connection the caller already holds, and uses the shared mapping.
    ''' </summary>
    Public Sub New(ByVal connection As System.Data.IDbConnection)
        MyBase.New(connection, mappingSource)
    End Sub

    ''' <summary>
    ''' The parameter here hides the shared field, so the caller's mapping source is the one passed
    ''' to the base class.
    ''' </summary>
    Public Sub New(ByVal connection As String, ByVal mappingSource As MappingSource)
        MyBase.New(connection, mappingSource)
    End Sub

    Public Sub New(ByVal connection As System.Data.IDbConnection, ByVal mappingSource As MappingSource)
        MyBase.New(connection, mappingSource)
    End Sub

#Region "To Merge"

    ''' <summary>
    ''' Each property returns GetTable for its entity type. No rows are read until a query built on
    ''' the table is enumerated, and changes go through this context's SubmitChanges.
    ''' </summary>
    Friend ReadOnly Property WELVOVEX_Adv_Data_IV_WORKs() As System.Data.Linq.Table(Of WELVOVEX_Adv_Data_IV_WORK)
        Get
            Return Me.GetTable(Of WELVOVEX_Adv_Data_IV_WORK)()
        End Get
    End Property

    Friend ReadOnly Property ItemMstrs() As System.Data.Linq.Table(Of ItemMstr)
        Get
            Return Me.GetTable(Of ItemMstr)()
        End Get
    End Property

    Friend ReadOnly Property SOLRONOR_WorkInProcess_OPENs() As System.Data.Linq.Table(Of SOLRONOR_WorkInProcess_OPEN)
        Get
            Return Me.GetTable(Of SOLRONOR_WorkInProcess_OPEN)()
        End Get
    End Property

    Friend ReadOnly Property SOLRONOR_Case_MSTRs() As System.Data.Linq.Table(Of SOLRONOR_Case_MSTR)
        Get
            Return Me.GetTable(Of SOLRONOR_Case_MSTR)()
        End Get
    End Property

    Friend ReadOnly Property SOLRONOR_Payables_DTL_WORKs() As System.Data.Linq.Table(Of SOLRONOR_Payables_DTL_WORK)
        Get
            Return Me.GetTable(Of SOLRONOR_Payables_DTL_WORK)()
        End Get
    End Property

    Friend ReadOnly Property PM_SETPs() As System.Data.Linq.Table(Of PM_SETP)
        Get
            Return Me.GetTable(Of PM_SETP)()
        End Get
    End Property

    Friend ReadOnly Property SOLRONOR_Payables_HDR_WORKs() As System.Data.Linq.Table(Of SOLRONOR_Payables_HDR_WORK)
        Get
            Return Me.GetTable(Of SOLRONOR_Payables_HDR_WORK)()
        End Get
    End Property

    Friend ReadOnly Property SOLRONOR_TimeSheet_Works() As System.Data.Linq.Table(Of SOLRONOR_TimeSheet_Work)
        Get
            Return Me.GetTable(Of SOLRONOR_TimeSheet_Work)()
        End Get
    End Property

    Friend ReadOnly Property DefWorkTables() As System.Data.Linq.Table(Of DefWorkTable)
        Get
            Return Me.GetTable(Of DefWorkTable)()
        End Get
    End Property

    Friend ReadOnly Property TALROTO_Voucher_HDRs() As System.Data.Linq.Table(Of TALROTO_Voucher_HDR)
        Get
            Return Me.GetTable(Of TALROTO_Voucher_HDR)()
        End Get
    End Property

    Friend ReadOnly Property PM_Distribution_WORKs() As System.Data.Linq.Table(Of PM_Distribution_WORK)
        Get
            Return Me.GetTable(Of PM_Distribution_WORK)()
        End Get
    End Property

    Friend ReadOnly Property DefWorkHeaders() As System.Data.Linq.Table(Of DefWorkHeader)
        Get
            Return Me.GetTable(Of DefWorkHeader)()
        End Get
    End Property

    Friend ReadOnly Property SOP10100s() As System.Data.Linq.Table(Of SOP10100)
        Get
            Return Me.GetTable(Of SOP10100)()
        End Get
    End Property

    Friend ReadOnly Property SOP10200s() As System.Data.Linq.Table(Of SOP10200)
        Get
            Return Me.GetTable(Of SOP10200)()
        End Get
    End Property

    Friend ReadOnly Property SOP10106s() As System.Data.Linq.Table(Of SOP10106)
        Get
            Return Me.GetTable(Of SOP10106)()
        End Get
    End Property

    Friend ReadOnly Property SOP10102s() As System.Data.Linq.Table(Of SOP10102)
        Get
            Return Me.GetTable(Of SOP10102)()
        End Get
    End Property

    Friend ReadOnly Property SOP30200s() As System.Data.Linq.Table(Of SOP30200)
        Get
            Return Me.GetTable(Of SOP30200)()
        End Get
    End Property

    Friend ReadOnly Property SOP30300s() As System.Data.Linq.Table(Of SOP30300)
        Get
            Return Me.GetTable(Of SOP30300)()
        End Get
    End Property

    Friend ReadOnly Property TWO_Recurring_Batch_HDRs() As System.Data.Linq.Table(Of TWO_Recurring_Batch_HDR)
        Get
            Return Me.GetTable(Of TWO_Recurring_Batch_HDR)()
        End Get
    End Property

    Friend ReadOnly Property TWO_Recurring_Batch_TEMPs() As System.Data.Linq.Table(Of TWO_Recurring_Batch_TEMP)
        Get
            Return Me.GetTable(Of TWO_Recurring_Batch_TEMP)()
        End Get
    End Property

    Friend ReadOnly Property TALROTO_Voucher_HDR_TEMPs() As System.Data.Linq.Table(Of TALROTO_Voucher_HDR_TEMP)
        Get
            Return Me.GetTable(Of TALROTO_Voucher_HDR_TEMP)()
        End Get
    End Property

    Friend ReadOnly Property SOLRONOR_KeysMstrs() As System.Data.Linq.Table(Of SOLRONOR_KeysMstrs)
        Get
            Return Me.GetTable(Of SOLRONOR_KeysMstrs)()
        End Get
    End Property

    Friend ReadOnly Property TALROTO_Trx_Job_Links() As System.Data.Linq.Table(Of TALROTO_Trx_Job_Link)
        Get
            Return Me.GetTable(Of TALROTO_Trx_Job_Link)()
        End Get
    End Property

    Friend ReadOnly Property SOLRONOR_Invoice_HDR_WORKs() As System.Data.Linq.Table(Of SOLRONOR_Invoice_HDR_WORK)
        Get
            Return Me.GetTable(Of SOLRONOR_Invoice_HDR_WORK)()
        End Get
    End Property

    Friend ReadOnly Property SOLRONOR_Invoice_DTL_WORKs() As System.Data.Linq.Table(Of SOLRONOR_Invoice_DTL_WORK)
        Get
            Return Me.GetTable(Of SOLRONOR_Invoice_DTL_WORK)()
        End Get
    End Property

    Friend ReadOnly Property SOLRONOR_Payroll_DTL_WORKs() As System.Data.Linq.Table(Of SOLRONOR_Payroll_DTL_WORK)
        Get
            Return Me.GetTable(Of SOLRONOR_Payroll_DTL_WORK)()
        End Get
    End Property

    Friend ReadOnly Property TALROTO_Voucher_DTLs() As System.Data.Linq.Table(Of TALROTO_Voucher_DTL)
        Get
            Return Me.GetTable(Of TALROTO_Voucher_DTL)()
        End Get
    End Property

    Friend ReadOnly Property TALROTO_Voucher_DTL_TEMPs() As System.Data.Linq.Table(Of TALROTO_Voucher_DTL_TEMP)
        Get
            Return Me.GetTable(Of TALROTO_Voucher_DTL_TEMP)()
        End Get
    End Property

    Friend ReadOnly Property IV10000s() As System.Data.Linq.Table(Of IV10000)
        Get
            Return Me.GetTable(Of IV10000)()
        End Get
    End Property

    Friend ReadOnly Property IV10001s() As System.Data.Linq.Table(Of IV10001)
        Get
            Return Me.GetTable(Of IV10001)()
        End Get
    End Property

    Friend ReadOnly Property GL00105s() As System.Data.Linq.Table(Of GL00105)
        Get
            Return Me.GetTable(Of GL00105)()
        End Get
    End Property

    Friend ReadOnly Property SOLRONOR_BillingHists() As System.Data.Linq.Table(Of SOLRONOR_BillingHist)
        Get
            Return Me.GetTable(Of SOLRONOR_BillingHist)()
        End Get
    End Property
#End Region

    ''' <summary>
    ''' The Function attribute names the stored procedure to run. The Parameter attribute sends the
    ''' nullable argument as a SQL Int, so passing Nothing sends a database NULL.
    ''' </summary>
    <[Function](Name:="dbo.two_sp_getNextNoteIDX")> _
    Friend Function two_sp_getNextNoteIDX(<Parameter(DbType:="Int")> ByVal dbID As System.Nullable(Of Integer)) As Integer
        ' GetCurrentMethod must run inside this attributed method. ExecuteMethodCall reads the
        ' procedure name and parameter list from that MethodInfo, so moving this call into a
        ' shared helper would point it at the wrong method.
        Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod, MethodInfo), dbID)
        ' ReturnValue carries the stored procedure's integer return value, not a result set. It is
        ' converted back to Integer for the caller.
        Return CInt(result.ReturnValue)
    End Function
    ''' <summary>
    ''' Works the same way as the method above, but calls a procedure that takes no parameters, so
    ''' no arguments follow the MethodInfo.
    ''' </summary>
    <[Function](Name:="dbo.two_sp_getNextNoteIDX2")> _
       Public Function two_sp_getNextNoteIDX2() As Integer
        Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod, MethodInfo))
        Return CInt(result.ReturnValue)
    End Function

    ''' <summary>
    ''' Because this is an inner join, a work row is dropped if its Billing_Code matches no
    ''' ITEMNMBR. It is also dropped if the matching item's ITEMTYPE is not 1. If several item rows
    ''' share one ITEMNMBR, the same work row comes back once for each of them.
    ''' </summary>
    Public Function getAdewIVTrxs(ByVal nBatchNumber As String) As IEnumerable(Of WELVOVEX_Adv_Data_IV_WORK)
        ' Join to ITEMMSTR to filter out the non-inventory TIME and MISC items
        Return From results In WELVOVEX_Adv_Data_IV_WORKs _
            Join items In ItemMstrs On results.Billing_Code _
            Equals items.ITEMNMBR _
            Where results.BACHNUMB = nBatchNumber AndAlso items.ITEMTYPE = 1 _
            Select results
    End Function

    ''' <summary>
    ''' Only the value 1 skips the item-type filter. For example, nNonIV = 1 returns every row in
    ''' the batch, while 0, 2 or any other value gives exactly the same result as the one-argument
    ''' overload.
    ''' </summary>
    Public Function getAdewIVTrxs(ByVal nBatchNumber As String, ByVal nNonIV As Integer) As IEnumerable(Of WELVOVEX_Adv_Data_IV_WORK)

        ' This branch has no join, so rows whose Billing_Code has no item master entry are kept
        ' here as well.
        If nNonIV = 1 Then

            'Look for all transactions associated with a batch
            Return From results In WELVOVEX_Adv_Data_IV_WORKs _
                Where results.BACHNUMB = nBatchNumber _
                Select results

        End If
        ' Join to ITEMMSTR to filter out the non-inventory TIME and MISC items
        Return From results In WELVOVEX_Adv_Data_IV_WORKs _
            Join items In ItemMstrs On results.Billing_Code _
            Equals items.ITEMNMBR _
            Where results.BACHNUMB = nBatchNumber AndAlso items.ITEMTYPE = 1 _
            Select results

    End Function
End Class
