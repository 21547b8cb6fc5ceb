' Checks a recurring sales batch by reading its rows from the temporary recurring-batch table,
' matching each to a SOP30200 header with VOIDSTTS 0, and reading the billing history linked to
' that header through the key master, all inside a TransactionScope. ConnClass must be set, and a
' shared data context may be handed in through CompanyDataContext, before BuildSOPRecurringTrxs
' runs, since the connection routine is called with that context before any query. Failures reach
' the caller as a dravonixErr, and the passed error handler's ErrNumber decides whether the scope
' commits. Dispose releases the lists and any data context the instance created itself.
Imports Microsoft.Dynamics.GP.eConnect.Serialization


Imports Microsoft.Dynamics.GP.eConnect
Imports System.Transactions


Partial Public Class SopEconnect
    Implements IDisposable

    Private Const SEQUENCE_NUMBER As Integer = 16384
    ''' <summary>
    ''' Each instance creates its own data context, and _ownsDb stays True until CompanyDataContext
    ''' is assigned, which lets Dispose tell the two cases apart.
    ''' </summary>
    Private _db As New CompanyDataDataContext
    Private _ownsDb As Boolean = True
    Private _connectionclass As TWO.Connection.Connection
    Private _listofrljcdetail As New List(Of TALROTO_Voucher_DTL)
    Private _listofrljcheaders As New List(Of TALROTO_Voucher_HDR)
    Private disposedValue As Boolean


    Friend Property ListOfRjlcHeaders() As List(Of TALROTO_Voucher_HDR)
        Get
            Return _listofrljcheaders
        End Get
        Set(ByVal value As List(Of TALROTO_Voucher_HDR))
            _listofrljcheaders = value
        End Set
    End Property


    Friend Property ListofTalrotoDtl() As List(Of TALROTO_Voucher_DTL)
        Get
            Return _listofrljcdetail
        End Get
        Set(ByVal value As List(Of TALROTO_Voucher_DTL))
            _listofrljcdetail = value
        End Set
    End Property

    ''' <summary>
    ''' There is no default connection, and BuildSOPRecurringTrxs uses this without a check, so
    ''' leaving it Nothing ends in a wrapped dravonixErr.
    ''' </summary>
    Public Property ConnClass() As TWO.Connection.Connection
        Get
            Return _connectionclass
        End Get
        Set(ByVal value As TWO.Connection.Connection)
            _connectionclass = value
        End Set
    End Property

    Friend Property CompanyDataContext() As CompanyDataDataContext
        Get
            Return _db
        End Get
        Set(ByVal value As CompanyDataDataContext)
            ' A context supplied from outside belongs to the caller, so Dispose will leave it
            ' open.
            _ownsDb = False
            _db = value
        End Set
    End Property

    ''' <summary>
    ''' Checks one recurring sales batch inside a transaction and reports any failure as a dravonixErr.
    ''' </summary>
    Public Sub BuildSOPRecurringTrxs(
        ByVal nBatchNumber As String,
        ByVal nBatchSource As String,
        ByRef nMyErrCls As TWO.ErrHandler.ErrHandler
    )
        Dim myxdoc As XDocument
        Dim batches As IQueryable(Of TWO_Recurring_Batch_TEMP)
        Dim SOP10102_qry As IQueryable(Of SOP10102)

        Dim SOP30200_qry As IQueryable(Of SOP30200)
        Dim SOP30300_qry As IQueryable(Of SOP30300)


        Dim HistKeys_qry As IQueryable(Of SOLRONOR_BillingHist)


        ' This runs before the Try, so an exception raised here reaches the caller unwrapped.
        nMyErrCls.GPInit()
        Dim nspc = XNamespace.Get("")

        myxdoc = New XDocument(
            New XDeclaration("1.0", Nothing, Nothing),
            New XElement(nspc + "root", "")
         )


        Try


            ' An empty or Nothing batch number stops here before any database work.
            If String.IsNullOrEmpty(nBatchNumber) Then
                Throw New ArgumentException("Batch number for Payables was missing.")
            End If
            ConnClass.dbConnect(CompanyDataContext)
            'build query for invoices under the batch


            batches = (From b In CompanyDataContext.TWO_Recurring_Batch_TEMPs
                       Where b.BACHNUMB = nBatchNumber.Trim() _
                       And b.BCHSOURC = nBatchSource.Trim()
                      Select b)

            ' The queries are deferred, so this Count is the first of them to run; an unmatched
            ' batch number or source, both compared after trimming, ends the call here.
            If batches.Count = 0 Then
                Throw New Exception("No Invoices found for the batch : " + nBatchNumber.Trim())
            End If

            ' Later lookups are composed on top of this query, so they inherit its batch, source
            ' and VOIDSTTS filters.
            SOP30200_qry = (From h In CompanyDataContext.SOP30200s
                      Where _
                      h.BACHNUMB = nBatchNumber.Trim() _
                      And h.BCHSOURC = nBatchSource.Trim() _
                      And h.VOIDSTTS = 0
                      Select h)

            SOP30300_qry = (From h In SOP30200_qry
                            Select h.SOPNUMBE, h.SOPTYPE
                            Join l In CompanyDataContext.SOP30300s _
                           On SOPNUMBE Equals l.SOPNUMBE _
                           And SOPTYPE Equals l.SOPTYPE
                            Select l)

            SOP10102_qry = (From h In SOP30200_qry
                                Select h.SOPNUMBE, h.SOPTYPE
                                Join d In CompanyDataContext.SOP10102s _
                               On SOPNUMBE Equals d.SOPNUMBE _
                               And SOPTYPE Equals d.SOPTYPE
                                Select d)

            Dim counter As Integer = SEQUENCE_NUMBER

            ' Queries run inside this block enlist in the ambient transaction, and leaving the
            ' block without Complete rolls it back.
            Using transScope As New TransactionScope
                Dim docNumbers As New GetNextDocNumbers
                Dim counta As Integer = 0

                If batches.Count <> 0 Then
                    For Each batch As TWO_Recurring_Batch_TEMP In batches
                        Dim sopTrxType As New SOPTransactionType
                        Dim sopInvoiceTrx As New SOPTransactionType
                        sopInvoiceTrx.taSopHdrIvcInsert = New taSopHdrIvcInsert

                        ' The temp row's SOPNUMBE is trimmed before comparing; SingleOrDefault
                        ' gives Nothing when no header matches and throws when more than one does,
                        ' which the outer Catch turns into a dravonixErr.
                        Dim sopHdr As SOP30200 = (From h In SOP30200_qry
                                                  Where h.SOPNUMBE = batch.SOPNUMBE.Trim() _
                                                  And h.SOPTYPE = batch.SOPTYPE
                                                  Select h).SingleOrDefault()

                        ' A temp row with no matching header, such as one whose invoice is voided,
                        ' is skipped rather than treated as an error.
                        If sopHdr Is Nothing Then
                            Continue For
                        End If

                        ' History is reached through the key master: keys whose trimmed DOCNUMBR
                        ' equals the header's number and whose source is Sales Entry, with or
                        ' without a leading asterisk, are joined to billing history on LNITMSEQ
                        ' and the trimmed Case_Number.
                        HistKeys_qry = (From k In CompanyDataContext.SOLRONOR_KeysMstrs
                              Where k.DOCNUMBR.Trim() = sopHdr.SOPNUMBE.Trim() _
                              And (k.BCHSOURC.Trim() = "Sales Entry" Or k.BCHSOURC.Trim() = "*Sales Entry")
                              Join l In CompanyDataContext.SOLRONOR_BillingHists _
                              On k.LNITMSEQ Equals l.LNITMSEQ _
                              And k.Case_Number.Trim() Equals l.Case_Number.Trim()
                               Select l)

                        For Each hist As SOLRONOR_BillingHist In HistKeys_qry
                        Next
                    Next
                End If

                'error raised build unsuccessful
                If nMyErrCls.ErrNumber <> 0 Then
                    ' ErrNumber is only read in this method, never set; a nonzero value disposes
                    ' the scope before Complete so the transaction rolls back before the error is
                    ' thrown.
                    transScope.Dispose()

                    Dim thisError As New SharedCode.dravonixErr
                    thisError.ErrMessage = nMyErrCls.ErrMsg
                    thisError.ErrorCategory = "Exit From Econnect"
                    thisError.ErrNumber = 1
                    Throw thisError
                End If

                ' This is reached only when ErrNumber is 0, and the commit takes effect when End
                ' Using disposes the scope.
                transScope.Complete()
            End Using

        Catch Except As Exception
            ' Every failure, including the dravonixErr thrown above, is rethrown as a new dravonixErr with
            ' ErrNumber 1, so only the message carries over.
            Dim thisError As New SharedCode.dravonixErr
            thisError.ErrMessage = Except.Message
            thisError.ErrorCategory = "processPayableTMTransactions"
            thisError.ErrNumber = 1
            Throw thisError

        Finally

        End Try

    End Sub

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)


        ' The lists, and the data context this instance created, are released only on the first
        ' call; disposedValue is set on every call.
        If Not Me.disposedValue Then
            ' The context is closed only on an explicit Dispose, where disposing is True, and only
            ' when this instance created it.
            If disposing AndAlso _ownsDb AndAlso _db IsNot Nothing Then
                _db.Dispose()
            End If
            Me.ListOfRjlcHeaders = Nothing
            Me.ListofTalrotoDtl = Nothing

        End If
        Me.disposedValue = True


    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean) above.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Dispose(True) releases the managed resources, and SuppressFinalize then tells the
        ' runtime that this object needs no finalization.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class
