' Tests of PMLite jobs P6 to P10 (PMDeferralHelper): voucher and sales document job lines, deferrals, sales
' distributions and the queries, on rows of their own (documents P10T...). The progress window needs a display.
Imports System.Globalization
Imports PMLite
Imports PMLite.myTypes
Imports Xunit

''' <summary>
''' Every test deletes and rebuilds its own rows for documents named P10T... through the program's
''' Sql and PutRow. Because PutRow fills columns it is not given with blank, 0 or 1900-01-01, lines
''' without a deferral show 0 quantity or a 1900-01-01 date.
''' </summary>
Public Class DeferralJobsTests

    ''' <summary>The rows of a query, each as its columns joined by spaces (amounts without trailing zeros, dates as yyyy-MM-dd).</summary>
    Private Shared Function Rows(text As String, ParamArray values() As Object) As String()
        ' Each value is formatted so expected rows can be plain strings. A Decimal 100.00000
        ' becomes "100", a date becomes "2024-01-28", and padded char columns are trimmed.
        Dim result As New List(Of String)
        Using c = Db(), r = Command(c, text, values).ExecuteReader()
            While r.Read()
                result.Add(String.Join(" ", Enumerable.Range(0, r.FieldCount).Select(Function(i) If(TypeOf r(i) Is Decimal, CDec(r(i)).ToString("0.##", CultureInfo.InvariantCulture),
                    If(TypeOf r(i) Is Date, CDate(r(i)).ToString("yyyy-MM-dd"), r(i).ToString().Trim())))))
            End While
        End Using
        Return result.ToArray()
    End Function

    Private Shared Function Lines(doc As String) As String()
        ' The column order here fixes the order in every expected line. For example, "9005 16384
        ' 100 101 0 1900-01-01" is SEQNUMBR, DSTSQNUM, AMNTOPST, ACTINDX, QUANTITY, GLPOSTDT.
        Return Rows("SELECT SEQNUMBR, DSTSQNUM, AMNTOPST, ACTINDX, QUANTITY, GLPOSTDT FROM dbo.TALROTO20000 WHERE VCHRNMBR = @p0 ORDER BY LNITMSEQ", doc)
    End Function

    ''' <summary>Removes the document's rows and puts in the project P10TCASE and, when asked, the document's job header.</summary>
    Private Shared Sub Seed(doc As String, type As Short, Optional header As Boolean = True)
        ' Each entry is a table and its document column, so appending " = @p0" gives one DELETE
        ' per table. Reruns then start with no rows for the document.
        For Each t In {"TALROTO20000 WHERE VCHRNMBR", "TALROTO00401 WHERE VCHRNMBR", "PM10100 WHERE VCHRNMBR", "PP000100 WHERE PP_Document_Number",
                       "PP000101 WHERE PP_Document_Number", "SOP10200 WHERE SOPNUMBE", "SOP10102 WHERE SOPNUMBE"}
            Sql("DELETE FROM dbo." & t & " = @p0", doc)
        Next
        ' The project row is made only once and never deleted, so every test shares it. Sql
        ' returns ExecuteScalar's value here because the text starts with SELECT.
        If Sql("SELECT COUNT(*) FROM dbo.SOLRONOR00100 WHERE Case_Number = @p0", "P10TCASE") = 0 Then
            PutRow("SOLRONOR00100", "Case_Number", "P10TCASE", "Task_Code", "P10TTASK", "Project_Component", "P10TCOMP")
        End If
        If header Then PutRow("TALROTO00401", "VCHRNMBR", doc, "CNTRLTYP", type)
    End Sub

    ''' <summary>A two-month deferral schedule on one distribution sequence: header on account 900, two rows of half the amount.</summary>
    Private Shared Sub Deferral(doc As String, mdl As Short, recordType As Short, seq As Integer, amount As Decimal)
        ' PP_Sequencer ties the schedule to a distribution. In the tests it matches a payables
        ' DSTSQNUM (16384) or a sales SEQNUMBR (1, 4).
        PutRow("PP000100", "PP_Module", mdl, "PP_Record_Type", recordType, "PP_Document_Number", doc, "PP_Sequencer", seq, "ACTINDX", 900, "TRXAMNT", amount)
        For m = 1 To 2
            ' The amount is split over January 28 and February 28, 2024. For example, 100 gives 50
            ' and 50, and 6 gives 3 and 3.
            PutRow("PP000101", "PP_Module", mdl, "PP_Record_Type", recordType, "PP_Document_Number", doc, "PP_Sequencer", seq, "PPOFFSEQ", m,
                   "GLPOSTDT", New Date(2024, m, 28), "TRXAMNT", amount / 2)
        Next
    End Sub

    Private Shared Function Helper(doc As String, type As Integer, deferrals As Boolean) As PMDeferralHelper
        ' The project, task and component match the row Seed puts in. Type 1 is called as a
        ' payables inquiry and every other type as sales order processing.
        Return New PMDeferralHelper With {.ConnCls = HostConnection(), .VoucherNumber = doc, .ControlType = type, .ProjectNumber = "P10TCASE",
            .VendorDocNumber = "P10TINV", .TaskCode = "P10TTASK", .ComponenentCode = "P10TCOMP", .DeferralProductInstalled = deferrals,
            .BillingType = BillingTypes.Materials, .CalledBy = If(type = 1, CalledByTypes.PayablesInquiry, CalledByTypes.SalesOrderProcessing)}
    End Function

    <Fact>
    Public Sub P6_CreateFromPMDistributions_RefusesAgain_RecreateAndCreateWithDeferralSchedule()
        Seed("P10TPM6", 1)
        PutRow("PM10100", "VCHRNMBR", "P10TPM6", "DSTSQNUM", 16384, "DISTTYPE", 6, "DEBITAMT", 100D, "DSTINDX", 101)
        PutRow("PM10100", "VCHRNMBR", "P10TPM6", "DSTSQNUM", 32768, "DISTTYPE", 4, "DEBITAMT", 8D, "DSTINDX", 102)
        ' Of the three distributions, the expected lines show only types 6 and 4. Type 6 becomes
        ' SEQNUMBR 9005 and type 4 becomes 9002, each with its debit amount and DSTINDX account.
        PutRow("PM10100", "VCHRNMBR", "P10TPM6", "DSTSQNUM", 49152, "DISTTYPE", 2, "CRDTAMNT", 108D, "DSTINDX", 103)   ' payables: left out
        Dim h = Helper("P10TPM6", 1, False)
        h.ConnCls.Init()
        ' Both errors are reported together, and Lines stays empty.
        h.ProjectNumber = "P10TNONE"   ' no such project, and no billing type: refused, nothing written
        h.BillingType = 0
        Dim refused = h.createTalrotoDistributions().ErrMsg
        Assert.Contains("Billing_Type is zero", refused)
        Assert.Contains("The Case_Number does not exist in the data.", refused)
        Assert.Empty(Lines("P10TPM6"))
        h.ProjectNumber = "P10TCASE"
        h.BillingType = BillingTypes.Materials
        Assert.Equal("2 records created.", h.createTalrotoDistributions().ErrMsg)
        Assert.Equal({"9005 16384 100 101 0 1900-01-01", "9002 32768 8 102 0 1900-01-01"}, Lines("P10TPM6"))
        Dim again = h.createTalrotoDistributions()
        ' A second create while the lines exist returns ErrNumber 1.
        Assert.Equal(1, again.ErrNumber)

        ' Once a schedule exists for sequence 16384, recreate replaces the single 100 line with
        ' two 50 lines on account 900, each with a schedule date. The 8 line is kept, which makes
        ' 3 records.
        Deferral("P10TPM6", 1, 0, 16384, 100D)
        h.DeferralProductInstalled = True
        Dim deferred = {"9005 16384 50 900 0 2024-01-28", "9005 16384 50 900 0 2024-02-28", "9002 32768 8 102 0 1900-01-01"}
        Assert.Equal("3 records created.", h.recreateTalrotoDistributions().ErrMsg)
        Assert.Equal(deferred, Lines("P10TPM6"))
        Assert.NotNull(h.ConnCls.SecuredConnectionString)   ' the caller's connection is not disposed by recreate
        Sql("DELETE FROM dbo.TALROTO20000 WHERE VCHRNMBR = @p0", "P10TPM6")
        ' After the lines are deleted, create gives the same three lines as recreate.
        Assert.Equal("3 records created.", h.createTalrotoDistributions().ErrMsg)
        Assert.Equal(deferred, Lines("P10TPM6"))
    End Sub

    <Fact>
    Public Sub P7_CreatesSOPLinesFromSalesDistributions_WithAndWithoutDeferrals()
        Seed("P10TSO7", 3)
        PutRow("SOP10102", "SOPTYPE", 3, "SOPNUMBE", "P10TSO7", "SEQNUMBR", 2, "DISTTYPE", 9, "ACTINDX", 302, "CRDTAMNT", 8D)
        ' With no sales lines, only the tax distribution (type 9) yields a line.
        Assert.Equal("1 records created.", Helper("P10TSO7", 3, False).createSOPTalrotoDistributions().ErrMsg)   ' no lines: the tax alone
        Seed("P10TSO7", 3)
        PutRow("SOP10200", "SOPTYPE", 3, "SOPNUMBE", "P10TSO7", "LNITMSEQ", 16384, "SLSINDX", 301, "XTNDPRCE", 100D, "QUANTITY", 4D, "DECPLQTY", 3)
        PutRow("SOP10102", "SOPTYPE", 3, "SOPNUMBE", "P10TSO7", "SEQNUMBR", 1, "DISTTYPE", 1, "ACTINDX", 301, "CRDTAMNT", 100D)
        PutRow("SOP10102", "SOPTYPE", 3, "SOPNUMBE", "P10TSO7", "SEQNUMBR", 2, "DISTTYPE", 9, "ACTINDX", 302, "CRDTAMNT", 8D)
        ' The debit distribution (type 2, 108) yields no line.
        PutRow("SOP10102", "SOPTYPE", 3, "SOPNUMBE", "P10TSO7", "SEQNUMBR", 3, "DISTTYPE", 2, "ACTINDX", 303, "DEBITAMT", 108D)
        Dim h = Helper("P10TSO7", 3, False)
        Assert.Equal("2 records created.", h.createSOPTalrotoDistributions().ErrMsg)
        Assert.Equal({"0 1 100 301 0 1900-01-01", "9002 2 8 302 1 1900-01-01"}, Lines("P10TSO7"))

        Sql("DELETE FROM dbo.TALROTO20000 WHERE VCHRNMBR = @p0", "P10TSO7")
        ' Schedules are added for SEQNUMBR 1 (100) and for the new type-7 distribution 4 (6). The
        ' expected result is 5 lines: 50+50 on SEQNUMBR 16384, the tax line as before, and 3+3 on
        ' 9003.
        Deferral("P10TSO7", 2, 3, 1, 100D)
        PutRow("SOP10102", "SOPTYPE", 3, "SOPNUMBE", "P10TSO7", "SEQNUMBR", 4, "DISTTYPE", 7, "ACTINDX", 304, "CRDTAMNT", 6D)
        Deferral("P10TSO7", 2, 3, 4, 6D)
        h.DeferralProductInstalled = True
        Assert.Equal("5 records created.", h.createSOPTalrotoDistributions().ErrMsg)
        Assert.Equal({"16384 1 50 900 2 2024-01-28", "16384 1 50 900 2 2024-02-28", "9002 2 8 302 1 1900-01-01", "9003 4 3 900 1 2024-01-28", "9003 4 3 900 1 2024-02-28"}, Lines("P10TSO7"))
        ' OverRideGLPostDate is 1 only on the four scheduled lines.
        Assert.Equal({"1", "1", "0", "1", "1"}, Rows("SELECT OverRideGLPostDate FROM dbo.TALROTO20000 WHERE VCHRNMBR = @p0 ORDER BY LNITMSEQ", "P10TSO7"))   ' deferred: their own GL dates
    End Sub

    <Fact>
    Public Sub P8_AutoCreateAndRecreate_LinesAndTradeTaxFreightMisc()
        Seed("P10TSO8", 3, header:=False)
        ' LNITMSEQ 8192 has no quantity or price and gives no line. The items give 50 on account
        ' 401 and 100 on account 402.
        PutRow("SOP10200", "SOPTYPE", 3, "SOPNUMBE", "P10TSO8", "LNITMSEQ", 8192, "ITEMNMBR", "ITEM0", "SLSINDX", 400)   ' no quantity or price: passed over
        For l = 1 To 2
            PutRow("SOP10200", "SOPTYPE", 3, "SOPNUMBE", "P10TSO8", "LNITMSEQ", l * 16384, "ITEMNMBR", "ITEM" & l, "ITEMDESC", "Item " & l,
                   "SLSINDX", 400 + l, "XTNDPRCE", 50D * l, "QUANTITY", CDec(l))
        Next
        For Each t In {6, 7, 8, 9}
            PutRow("SOP10102", "SOPTYPE", 3, "SOPNUMBE", "P10TSO8", "SEQNUMBR", t, "DISTTYPE", t, "ACTINDX", 400 + t)
        Next
        Dim h = Helper("P10TSO8", 3, False)
        ' The extra amounts come from these properties, not from the distributions, which carry
        ' only accounts 406 to 409. In the expected lines, trade discount 5 becomes -5 on 406
        ' (9001), tax 8 goes on 409 (9002), freight 12 on 407 (9003) and misc 3 on 408 (9004).
        h.TradeDiscAmount = 5 : h.TaxAmount = 8 : h.FreightAmount = 12 : h.MiscAmount = 3
        Assert.Equal(0, h.AutoCreateTalrotoSOPDistributions().ErrNumber)
        Dim items = {"16384 0 50 401 1 1900-01-01", "32768 0 100 402 2 1900-01-01"}
        Assert.Equal(items.Concat({"9001 0 -5 406 1 1900-01-01", "9002 0 8 409 1 1900-01-01", "9003 0 12 407 1 1900-01-01", "9004 0 3 408 1 1900-01-01"}), Lines("P10TSO8"))

        Dim r = Helper("P10TSO8", 3, False)
        ' The new helper sets only TaxAmount. Afterwards only the item lines and a tax line of 9
        ' remain, although the message says 0 records.
        r.TaxAmount = 9
        Assert.Equal("0 records created.", r.recreateSOPTalrotoDistributions().ErrMsg)
        Assert.Equal(items.Concat({"9002 0 9 409 1 1900-01-01"}), Lines("P10TSO8"))
    End Sub

    <Fact>
    Public Sub P9_RebuildsSalesDistributionsFromLines_DebitForReturn()
        For Each type As Short In {3, 4}
            Seed("P10TSO9", type, header:=False)
            ' The helper is built with an empty document, because RecreateSOPLineDistributions
            ' takes the document and type as arguments.
            PutRow("SOP10200", "SOPTYPE", type, "SOPNUMBE", "P10TSO9", "LNITMSEQ", 16384, "SLSINDX", 501, "XTNDPRCE", 60D, "QUANTITY", 1D, "DECPLCUR", 3)
            PutRow("SOP10200", "SOPTYPE", type, "SOPNUMBE", "P10TSO9", "LNITMSEQ", 32768, "SLSINDX", 502, "XTNDPRCE", 40D, "MRKDNAMT", 1D, "QUANTITY", 2D, "DECPLCUR", 3)
            PutRow("SOP10102", "SOPTYPE", type, "SOPNUMBE", "P10TSO9", "SEQNUMBR", 16384, "DISTTYPE", 1, "ACTINDX", 500, "CRDTAMNT", 100D)
            PutRow("SOP10102", "SOPTYPE", type, "SOPNUMBE", "P10TSO9", "SEQNUMBR", 32768, "DISTTYPE", 9, "ACTINDX", 509, "CRDTAMNT", 8D)
            Assert.Equal("Success", Helper("", 0, False).RecreateSOPLineDistributions("P10TSO9", type).ErrMsg)
            ' The old type-1 distribution at 16384 is gone and the tax row at 32768 is kept. New
            ' sales rows follow at 49152 and 65536. The 42 equals 40 plus markdown 1 times
            ' quantity 2.
            Dim amounts = If(type = 4, {"60 0", "42 0"}, {"0 60", "0 42"})   ' debit, credit: a return is debited
            Assert.Equal({"32768 9 509 0 8", "49152 1 501 " & amounts(0), "65536 1 502 " & amounts(1)},
                         Rows("SELECT SEQNUMBR, DISTTYPE, ACTINDX, DEBITAMT, CRDTAMNT FROM dbo.SOP10102 WHERE SOPNUMBE = @p0 ORDER BY SEQNUMBR", "P10TSO9"))
        Next
    End Sub

    <Fact>
    Public Sub P10_DeferralQueries_NeedScheduleRowsOfTheModuleAndTheProduct()
        Seed("P10TQA", 0, header:=False)
        Seed("P10TQB", 3, header:=False)
        ' Sample A is a module-1 schedule and sample B a module-2, record-type-3 schedule. Each
        ' query finds only rows of its own module and type.
        Deferral("P10TQA", 1, 0, 16384, 10D)   ' payables voucher
        Deferral("P10TQB", 2, 3, 1, 10D)       ' sales invoice
        Dim h = Helper("", 0, True)
        Assert.True(h.existsVoucherDeferrals("P10TQA"))
        Assert.False(h.existsVoucherDeferrals("P10TQB"))
        Assert.True(h.existsSalesDocumentDeferrals("P10TQB", GPSOPTypes.Invoice))
        Assert.False(h.existsSalesDocumentDeferrals("P10TQB", GPSOPTypes.Order))
        Assert.True(h.existsDeferrals("P10TQB", DeferralRecordType.SalesInvoice))
        ' DeferralRecordType.None finds nothing, even though rows exist for P10TQA.
        Assert.False(h.existsDeferrals("P10TQA", DeferralRecordType.None))
        ' With the product flag off, every query answers False whatever rows exist.
        h.DeferralProductInstalled = False
        Assert.False(h.existsVoucherDeferrals("P10TQA"))
        Assert.False(h.existsSalesDocumentDeferrals("P10TQB", GPSOPTypes.Invoice))
    End Sub

    <Fact>
    Public Sub P10_LineQueries_CountProjectsNextSequenceAndDelete()
        Seed("P10TQC", 1, header:=False)
        Dim h = Helper("", 0, False)
        ' On an empty document the next line sequence starts at 16384. The array elements are
        ' evaluated left to right, so the delete comes after the three reads.
        Assert.Equal({0, 0, 16384, 0}, {h.countTALROTOLineItems("P10TQC", 1), h.getProjectCountFromTALROTODistributions("P10TQC", 1),
                                        h.getNextTALROTOLineSeqNumber("P10TQC", 1), h.deleteTalrotoDistributions("P10TQC", 1)})
        For Each l In {({1, 16384, "P10TJOB1"}), ({1, 32768, "P10TJOB2"}), ({1, 49152, "P10TJOB1"}), ({2, 81920, "P10TJOB3"})}
            PutRow("TALROTO20000", "VCHRNMBR", "P10TQC", "CNTRLTYP", l(0), "SEQNUMBR", l(1), "LNITMSEQ", l(1), "Case_Number", l(2))
        Next
        ' Three type-1 rows spread over two distinct jobs. The next sequence is the highest,
        ' 49152, plus 16384, which gives 65536. Deleting removes only the three type-1 rows, and
        ' the type-2 row is left.
        Assert.Equal({3, 2, 65536, 3}, {h.countTALROTOLineItems("P10TQC", 1), h.getProjectCountFromTALROTODistributions("P10TQC", 1),
                                        h.getNextTALROTOLineSeqNumber("P10TQC", 1), h.deleteTalrotoDistributions("P10TQC", 1)})
        Assert.Equal(1, h.countTALROTOLineItems("P10TQC", 2))
    End Sub

End Class
