' Turns open work-in-process lines that are flagged for payables into payables header and detail
' work rows in the company database, using a LINQ to SQL context. Each line is grouped under a
' temporary invoice number. Both public methods need ConnCls to hold a server, user and database,
' and both build a fresh connection from it on every call. getNextTempNumber returns the next
' temporary number for a batch. AutoCreateInvoices reads the setup record to pick a grouping mode,
' builds vendor lists, then runs one per-line pass inside a TransactionScope, chosen by its two
' flags, and reports the outcome in an ErrHandler instead of throwing.
Imports System.Transactions
Imports System.Transactions.TransactionScopeOption
Imports System.Threading
Imports TWO.Connection
Imports TWO.ErrHandler
Imports Microsoft.Dynamics.GP.eConnect
Imports Microsoft.Dynamics.GP.eConnect.Serialization
Imports TWO.Data
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Reflection
Imports PMLite.SharedCode
Imports System.Data.Linq.SqlClient
Imports System.Data.Linq
Imports Microsoft.Dynamics.GP.eConnect.Serialization.CreatePayablesBatchHeader

''' <summary>
''' ComClass exposes the public members to COM callers, so such a caller sets ConnCls first and then
''' calls either method.
''' </summary>
<ComClass()> _
Public Class PayablesHelper

    ''' <summary>
    ''' Shared connection settings that each method reads at call time; until a caller assigns
    ''' values, the validation checks in the methods reject it.
    ''' </summary>
    Private _connclass As New Connection

    ''' <summary>
    ''' The setter replaces the whole Connection object, so settings assigned afterwards apply to
    ''' the next method call.
    ''' </summary>
    Public Property ConnCls() As Connection
        Get
            Return _connclass
        End Get
        Set(ByVal value As Connection)
            _connclass = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the trimmed result of the context's getNextPayableTempNumber for the trimmed batch
    ''' number; unlike AutoCreateInvoices, it reports failures by throwing rather than through an
    ''' ErrHandler.
    ''' </summary>
    Public Function getNextTempNumber(nBactchNumber As String) As String

        Dim fErr As New ErrHandler

        fErr.GPInit()

        Try

            ' In Visual Basic a String compared with = Nothing is also true when empty, so blank
            ' values are rejected as well; Password is not checked, so an empty password gets
            ' through.
            If ConnCls.Database = Nothing OrElse ConnCls.Server = Nothing OrElse ConnCls.User = Nothing Then Throw New ArgumentException("db connection items are missing.", "1")

            Dim sqlConn As SqlConnection = Connectivity.BuildSqlConnection(ConnCls.Server, ConnCls.User, ConnCls.Password, ConnCls.Database)

            With New CompanyDataDataContext(sqlConn)
                Try
                    .Connection.ConnectionString = sqlConn.ConnectionString
                    .Connection.Open()
                    ' Switches the open connection to ConnCls.Database so the context's
                    ' stored-procedure calls run against that company database.
                    .Connection.ChangeDatabase(ConnCls.Database)

                    'Return the generated number into the calling app

                    getNextTempNumber = .getNextPayableTempNumber(nBactchNumber.Trim()).Trim()
                    ' Closed only on success; the failure path disposes the connection in Catch,
                    ' and Finally disposes the context on both paths.
                    .Connection.Close()

                Catch ex As Exception
                    ' The connection is disposed before the error is rethrown as dravonixErr
                    ' carrying the original message. Finally disposes the context on both paths.
                    .Connection.Dispose()
                    ' Only the message of the original exception is carried over; its type and
                    ' stack are not.
                    Dim sErr As New SharedCode.dravonixErr
                    sErr.ErrMessage = ex.Message
                    Throw sErr

                Finally
                    .Dispose()
                End Try
            End With

        Catch ex As Exception

            Throw ex

        End Try

    End Function

    ''' <summary>
    ''' Returns an ErrHandler whose ErrNumber is 0 on success. Both flags true walks the
    ''' vendor/project dictionary and looks up existing invoices by vendor and case. One invoice for
    ''' all vouchers without per-project splitting walks the vendor list and looks up invoices by
    ''' vendor only. A false first flag runs the same per-vendor steps whatever the second flag is.
    ''' </summary>
    Public Function AutoCreateInvoices(nOneInvoiceAllVouchers As Boolean, nOneInvoicePerProject As Boolean, nBactchNumber As String) As ErrHandler

        Dim fErr As New ErrHandler
        Dim bAddedToPayablesBefore As Boolean

        fErr.GPInit()

        Dim progressForm As New ProgressForm.Progress

        progressForm.Message = "Processing Payables..."

        ' The progress form runs on its own thread so it can display while the database work
        ' blocks this calling thread.
        Dim progressThread As New Thread(AddressOf progressForm.Progress)

        ' As a background thread it cannot keep the process alive; it is ended by Quit in the
        ' Finally block.
        progressThread.IsBackground = True

        progressThread.Start()

        Try

            ' This ArgumentException is caught by the general handler below and comes back with
            ' ErrNumber 90.
            If ConnCls.Database = Nothing OrElse ConnCls.Server = Nothing OrElse ConnCls.User = Nothing Then Throw New ArgumentException("db connection items are missing.", "1")

            Dim sqlConn As SqlConnection = Connectivity.BuildSqlConnection(ConnCls.Server, ConnCls.User, ConnCls.Password, ConnCls.Database)

            ' Using disposes the context on every exit path, including the early Returns in the
            ' Catch blocks.
            Using companyCtx As New CompanyDataDataContext(sqlConn)
            With companyCtx
                Try
                    .Connection.Open()
                    .Connection.ChangeDatabase(ConnCls.Database)
                Catch ex As Exception
                    ' This dravonixErr is caught by the first handler below and returned in fErr,
                    ' not thrown to the caller.
                    .Connection.Dispose()
                    Dim sErr As New SharedCode.dravonixErr
                    sErr.ErrMessage = ex.Message
                    Throw sErr
                End Try

                ' The initial True is always overwritten by the setup check below.
                Dim bUseVendorProjectNotJustVendor As Boolean = True

                Dim setupRec As New PM_SETP

                ' SingleOrDefault yields Nothing when no setup row has UNIQKEY "1", so reading
                ' ADUPINNM then throws and the method returns ErrNumber 90. More than one matching
                ' row also throws.
                setupRec = (From r In .PM_SETPs
                                      Where r.UNIQKEY = "1"
                                      Select r).SingleOrDefault

                ' ADUPINNM zero sets the flag True, which makes the WIP queries below match on
                ' vendor alone and pass Nothing as the document number to the invoice lookups. Any
                ' other value also matches DOCNUMBR against the tuple's Item2.
                If setupRec.ADUPINNM = 0 Then
                    bUseVendorProjectNotJustVendor = True
                Else
                    bUseVendorProjectNotJustVendor = False
                End If

                ' Item1 is compared with VENDORID and Item2 with DOCNUMBR in the queries below.
                Dim arrVendorList As New List(Of Tuple(Of String, String))

                'Create a list of the VendorID and CaseID's for each Vendor in the  open work in process...

                Dim arrVendorProjectList = New SortedDictionary(Of Tuple(Of String, String), List(Of String))

                Dim invoiceNumber As String = Nothing

                ' Carries the invoice number that each detail row receives: either an existing
                ' invoice found by the lookups or a new temporary number. It is reassigned for
                ' every line that gets past the checks.
                Dim tempInvoiceRef As String = String.Empty

                bAddedToPayablesBefore = False

                arrVendorList = .createListOfVendorsFromWIP(bUseVendorProjectNotJustVendor)

                arrVendorProjectList = .createDictOfVendorProjectsFromWIP(arrVendorList, bUseVendorProjectNotJustVendor)

                ' Both flags true: invoices are looked up per vendor and case, so each case of a
                ' vendor gets its own invoice.
                If nOneInvoiceAllVouchers = True AndAlso nOneInvoicePerProject = True Then

                    'grab the line item goods and add to the cart based on the vendor and projectID...

                    Using scope As New TransactionScope
                        ' The WIP query inside depends only on kvp.Key, so it is rebuilt for every
                        ' element of kvp.Value.
                        For Each kvp In arrVendorProjectList

                            For Each elem In kvp.Value

                                Dim WIPData As IEnumerable(Of SOLRONOR_WorkInProcess_OPEN)

                                If bUseVendorProjectNotJustVendor = True Then
                                    ' The query is deferred and runs when enumerated below, while
                                    ' SubmitChanges calls happen inside that loop on the same
                                    ' context.
                                    WIPData = From o In .SOLRONOR_WorkInProcess_OPENs _
                                              Where o.Send_to_Payables = 1 And o.VENDORID = kvp.Key.Item1.Trim()
                                              Select o
                                Else
                                    WIPData = From o In .SOLRONOR_WorkInProcess_OPENs _
                                              Where o.Send_to_Payables = 1 And o.VENDORID = kvp.Key.Item1.Trim() And o.DOCNUMBR = kvp.Key.Item2.Trim()
                                              Select o
                                End If

                                For Each rec As SOLRONOR_WorkInProcess_OPEN In WIPData

                                    ' A header is built for every line, but it is inserted only
                                    ' when no existing invoice is found.
                                    Dim hdr_work_entry As New SOLRONOR_Payables_HDR_WORK

                                    bAddedToPayablesBefore = False

                                    ' Lines whose posting status check returns True are skipped
                                    ' entirely.
                                    If getPayablesPostingStatus(rec.PSTGSTUS) = False Then

                                        ' Skips a case line whose case number and line sequence
                                        ' the context already reports as present, so a rerun does
                                        ' not write it twice.
                                        If .existsCaseLineSeq(rec.Case_Number.Trim(), rec.LNITMSEQ) = False Then

                                            'We will have a single invoice for all project data...

                                            If bUseVendorProjectNotJustVendor = False Then

                                                ' In vendor-plus-document mode the lookup also
                                                ' matches DOCNUMBR. A hit reuses that invoice number
                                                ' so this line joins the existing invoice.
                                                If .existsVendorProjectInvoice(nBactchNumber.Trim(), rec.VENDORID.Trim(), rec.Case_Number.Trim(), rec.DOCNUMBR.Trim()) Then
                                                    bAddedToPayablesBefore = True
                                                    tempInvoiceRef = .getVendorProjInvoiceNumber(nBactchNumber.Trim(), rec.VENDORID.Trim, rec.Case_Number.Trim, rec.DOCNUMBR.Trim).Trim
                                                End If

                                            Else

                                                ' Passing Nothing leaves the document number out of
                                                ' the lookup, so the match is by batch, vendor and
                                                ' case only.
                                                If .existsVendorProjectInvoice(nBactchNumber.Trim(), rec.VENDORID.Trim(), rec.Case_Number.Trim(), Nothing) Then
                                                    bAddedToPayablesBefore = True
                                                    tempInvoiceRef = .getVendorProjInvoiceNumber(nBactchNumber.Trim(), rec.VENDORID.Trim, rec.Case_Number.Trim, Nothing).Trim
                                                End If

                                            End If

                                            ' Example: if the first line for vendor V on case C
                                            ' finds no invoice, it gets a new header with number
                                            ' T. If a later line for V and C is then found by the
                                            ' lookup, it reuses T and adds only a detail row.
                                            If bAddedToPayablesBefore = False Then

                                                'Get the next available temporary invoice number...

                                                With hdr_work_entry
                                                    .BACHNUMB = nBactchNumber.Trim
                                                    .VENDORID = rec.VENDORID.Trim
                                                    ' companyCtx is named because inside With
                                                    ' hdr_work_entry a leading dot refers to the header,
                                                    ' not the context. Each new header draws its own
                                                    ' number.
                                                    tempInvoiceRef = companyCtx.getNextPayableTempNumber(nBactchNumber.Trim).Trim
                                                    .INVCNMBR = tempInvoiceRef
                                                    .DOCNUMBR = rec.DOCNUMBR
                                                    .ERROR = 0
                                                End With

                                                ' The inner With has ended, so the dot refers to the
                                                ' context again.
                                                .SOLRONOR_Payables_HDR_WORKs.InsertOnSubmit(hdr_work_entry)

                                            End If

                                            ' The detail row ties the case line to the invoice
                                            ' through both INVCNMBR and VCHNUMWK, each set to
                                            ' tempInvoiceRef.
                                            Dim payable_detail As New SOLRONOR_Payables_DTL_WORK

                                            With payable_detail
                                                .BACHNUMB = nBactchNumber.Trim
                                                .Case_Number = rec.Case_Number.Trim
                                                .ERROR = 0
                                                .INVCNMBR = tempInvoiceRef
                                                .LNITMSEQ = rec.LNITMSEQ
                                                .RCRDTYPE = 200
                                                .VCHNUMWK = tempInvoiceRef
                                            End With

                                            .SOLRONOR_Payables_DTL_WORKs.InsertOnSubmit(payable_detail)

                                            ' Submitting after each line means the rows just
                                            ' written are in the database when the lookups run for
                                            ' the next line.
                                            .SubmitChanges()

                                            hdr_work_entry = Nothing
                                            payable_detail = Nothing

                                        End If

                                    End If
                                Next rec

                            Next elem

                        Next kvp

                        ' Reached only if every loop finishes without an exception; any failure
                        ' skips it and jumps to the Catch blocks.
                        scope.Complete()

                    End Using

                End If

                ' One invoice for all vouchers without per-project splitting: the invoice lookups
                ' ignore the case number, so lines from different cases for the same vendor share
                ' one invoice.
                If nOneInvoiceAllVouchers = True AndAlso nOneInvoicePerProject = False Then

                    Using scope As New TransactionScope

                        For Each vendorID In arrVendorList

                            Dim WIPData As IEnumerable(Of SOLRONOR_WorkInProcess_OPEN)

                            If bUseVendorProjectNotJustVendor = True Then
                                WIPData = From o In .SOLRONOR_WorkInProcess_OPENs _
                                          Where o.Send_to_Payables = 1 And o.VENDORID = vendorID.Item1.Trim()
                                          Select o
                            Else
                                WIPData = From o In .SOLRONOR_WorkInProcess_OPENs _
                                          Where o.Send_to_Payables = 1 And o.VENDORID = vendorID.Item1.Trim() And o.DOCNUMBR = vendorID.Item2.Trim()
                                          Select o
                            End If

                            For Each rec As SOLRONOR_WorkInProcess_OPEN In WIPData

                                Dim hdr_work_entry As New SOLRONOR_Payables_HDR_WORK

                                bAddedToPayablesBefore = False

                                If getPayablesPostingStatus(rec.PSTGSTUS) = False Then

                                    If .existsCaseLineSeq(rec.Case_Number.Trim(), rec.LNITMSEQ) = False Then

                                        'We will have a single invoice for all project data...

                                        If bUseVendorProjectNotJustVendor = False Then

                                            ' Case_Number is not passed here, unlike in the
                                            ' per-project pass, so the lookup matches by batch,
                                            ' vendor and document number.
                                            If .existsVendorInvoice(nBactchNumber.Trim(), rec.VENDORID.Trim(), rec.DOCNUMBR.Trim()) Then
                                                bAddedToPayablesBefore = True
                                                tempInvoiceRef = .getVendorInvoiceNumber(nBactchNumber.Trim(), rec.VENDORID.Trim, rec.DOCNUMBR.Trim).Trim
                                            End If

                                        Else

                                            ' With Nothing for the document number, any invoice
                                            ' for this vendor in the batch is reused.
                                            If .existsVendorInvoice(nBactchNumber.Trim(), rec.VENDORID.Trim(), Nothing) Then
                                                bAddedToPayablesBefore = True
                                                tempInvoiceRef = .getVendorInvoiceNumber(nBactchNumber.Trim(), rec.VENDORID.Trim, Nothing).Trim
                                            End If

                                        End If

                                        If bAddedToPayablesBefore = False Then

                                            With hdr_work_entry
                                                .BACHNUMB = nBactchNumber.Trim
                                                .VENDORID = rec.VENDORID.Trim
                                                ' As in the first pass, the context is named
                                                ' explicitly because the dot refers to the header
                                                ' inside this With.
                                                tempInvoiceRef = companyCtx.getNextPayableTempNumber(nBactchNumber.Trim).Trim
                                                .INVCNMBR = tempInvoiceRef
                                                .DOCNUMBR = rec.DOCNUMBR
                                                .ERROR = 0
                                            End With

                                            .SOLRONOR_Payables_HDR_WORKs.InsertOnSubmit(hdr_work_entry)

                                        End If

                                        Dim payable_detail As New SOLRONOR_Payables_DTL_WORK

                                        With payable_detail
                                            .BACHNUMB = nBactchNumber.Trim
                                            .Case_Number = rec.Case_Number.Trim
                                            .ERROR = 0
                                            .INVCNMBR = tempInvoiceRef
                                            .LNITMSEQ = rec.LNITMSEQ
                                            .RCRDTYPE = 200
                                            .VCHNUMWK = tempInvoiceRef
                                        End With

                                        .SOLRONOR_Payables_DTL_WORKs.InsertOnSubmit(payable_detail)

                                        ' Submitting per line lets the next line's
                                        ' existsVendorInvoice lookup see the header just inserted.
                                        .SubmitChanges()

                                        hdr_work_entry = Nothing
                                        payable_detail = Nothing

                                    End If

                                End If

                            Next rec

                        Next vendorID

                        scope.Complete()

                    End Using

                End If

                ' This test does not read nOneInvoicePerProject, and the body repeats the
                ' per-vendor steps of the pass above.
                If nOneInvoiceAllVouchers = False Then

                    Using scope As New TransactionScope

                        For Each vendorID In arrVendorList

                            Dim WIPData As IEnumerable(Of SOLRONOR_WorkInProcess_OPEN)

                            If bUseVendorProjectNotJustVendor = True Then
                                WIPData = From o In .SOLRONOR_WorkInProcess_OPENs _
                                          Where o.Send_to_Payables = 1 And o.VENDORID = vendorID.Item1.Trim()
                                          Select o
                            Else
                                WIPData = From o In .SOLRONOR_WorkInProcess_OPENs _
                                          Where o.Send_to_Payables = 1 And o.VENDORID = vendorID.Item1.Trim() And o.DOCNUMBR = vendorID.Item2.Trim()
                                          Select o
                            End If

                            For Each rec As SOLRONOR_WorkInProcess_OPEN In WIPData

                                Dim hdr_work_entry As New SOLRONOR_Payables_HDR_WORK

                                bAddedToPayablesBefore = False

                                ' Only lines whose posting status check returns False are turned
                                ' into payables rows.
                                If getPayablesPostingStatus(rec.PSTGSTUS) = False Then

                                    'New WIP line record to add - verify that we dont already have it. We only verify
                                    ' against the posted lines, since we can have multiple lines being re-posted after a
                                    ' reverse operation. It is conceivable that the last line item seq (LNITMSEQ) can be reset
                                    ' when a case is "reversed". That is why we wont reverse all the line items like we do in the
                                    ' time and expense tax work period backup operation...

                                    If .existsCaseLineSeq(rec.Case_Number.Trim(), rec.LNITMSEQ) = False Then

                                        'check to see if we have already posted this particular vendor invoice numner. Again, the
                                        ' vendor invoice numbers can be reused in certain circumstances...

                                        If bUseVendorProjectNotJustVendor = False Then

                                            If .existsVendorInvoice(nBactchNumber.Trim(), rec.VENDORID.Trim(), rec.DOCNUMBR.Trim()) Then
                                                bAddedToPayablesBefore = True
                                                tempInvoiceRef = .getVendorInvoiceNumber(nBactchNumber.Trim(), rec.VENDORID.Trim, rec.DOCNUMBR.Trim).Trim
                                            End If

                                        Else

                                            If .existsVendorInvoice(nBactchNumber.Trim(), rec.VENDORID.Trim(), Nothing) Then
                                                bAddedToPayablesBefore = True
                                                tempInvoiceRef = .getVendorInvoiceNumber(nBactchNumber.Trim(), rec.VENDORID.Trim, Nothing).Trim
                                            End If

                                        End If

                                        If bAddedToPayablesBefore = False Then

                                            With hdr_work_entry
                                                .BACHNUMB = nBactchNumber.Trim
                                                .VENDORID = rec.VENDORID.Trim
                                                ' The number comes from the same context and batch
                                                ' as in getNextTempNumber.
                                                tempInvoiceRef = companyCtx.getNextPayableTempNumber(nBactchNumber.Trim).Trim
                                                .INVCNMBR = tempInvoiceRef
                                                .DOCNUMBR = rec.DOCNUMBR
                                                .ERROR = 0
                                            End With

                                            .SOLRONOR_Payables_HDR_WORKs.InsertOnSubmit(hdr_work_entry)

                                        End If

                                        Dim payable_detail As New SOLRONOR_Payables_DTL_WORK

                                        With payable_detail
                                            .BACHNUMB = nBactchNumber.Trim
                                            .Case_Number = rec.Case_Number.Trim
                                            .ERROR = 0
                                            .INVCNMBR = tempInvoiceRef
                                            .LNITMSEQ = rec.LNITMSEQ
                                            .RCRDTYPE = 200
                                            .VCHNUMWK = tempInvoiceRef
                                        End With

                                        .SOLRONOR_Payables_DTL_WORKs.InsertOnSubmit(payable_detail)

                                        .SubmitChanges()

                                        hdr_work_entry = Nothing
                                        payable_detail = Nothing

                                    End If

                                End If

                            Next rec

                        Next vendorID

                        ' Like the other passes, completes only after every vendor's lines have
                        ' been processed without an exception.
                        scope.Complete()

                    End Using

                End If

                arrVendorList = Nothing
                arrVendorProjectList = Nothing

                ' Closed and disposed explicitly; the enclosing Using still disposes the context
                ' afterwards.
                .Connection.Close()
                .Connection.Dispose()

                ' A nonzero error number left in fErr is raised as dravonixErr, so it goes through
                ' the same return path as other handled errors.
                If fErr.ErrNumber <> 0 Then
                    Dim sErr As New SharedCode.dravonixErr
                    sErr.ErrNumber = fErr.ErrNumber
                    sErr.ErrMessage = fErr.ErrMsg
                    sErr.ErrorCategory = "Main"
                    Throw sErr
                End If

            End With
            End Using

        Catch ex As SharedCode.dravonixErr
            ' Copies the number, category and message of the handled error into fErr and returns
            ' early, which skips the reset to zero at the end.
            With fErr
                .ErrMsg = ex.ErrMessage
                .ErrorCategory = ex.ErrorCategory
                .ErrNumber = ex.ErrNumber
                .GPAppendError(fErr, True)
            End With

            Return fErr

        Catch ex As Exception
            ' Any other exception, including the missing-settings ArgumentException and a failed
            ' setup lookup, is reported with ErrNumber 90 and category "Main".
            With fErr
                .ErrMsg = ex.Message
                .ErrorCategory = "Main"
                .ErrNumber = 90
                .GPAppendError(fErr, True)
            End With

            Return fErr

        Finally

            ' Runs on every exit path, including the early Returns, so the progress form is always
            ' told to quit.
            progressForm.Quit()

        End Try

        ' Reached only when no exception occurred. Callers tell success from failure by an
        ' ErrNumber of 0.
        fErr.ErrNumber = 0

        AutoCreateInvoices = fErr

    End Function

End Class
