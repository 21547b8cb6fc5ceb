' PM Lite jobs P6-P10 (PMDeferralHelper): voucher and sales document job lines, deferrals, sales
' distributions. NAME=VALUE arguments set the helper's properties; "seed" first puts in sample rows for the document
' named by VoucherNumber (SOP number for P7-P9) and ProjectNumber, replacing what it held.
Imports System.Globalization

Public Module PMLiteDeferralJobs

    ''' <summary>The helper with the host's connection and the properties given as NAME=VALUE.</summary>
    Private Function Helper(args As String()) As Object
        Dim h = Create("PMLite.PMDeferralHelper")
        h.ConnCls = HostConnection()
        For Each a In args.Where(Function(x) x.Contains("="))
            Dim p = h.GetType().GetProperty(a.Split("="c)(0)), v = a.Substring(a.IndexOf("="c) + 1)
            p.SetValue(h, If(p.PropertyType.IsEnum, [Enum].Parse(p.PropertyType, v), Convert.ChangeType(v, p.PropertyType, CultureInfo.InvariantCulture)))
        Next
        Return h
    End Function

    Private Sub PrintErr(err As Object)
        Console.WriteLine("ErrNumber = " & err.ErrNumber & ", ErrMsg = " & err.ErrMsg)
    End Sub

    Private Sub PrintLines(doc As String)
        Console.WriteLine("TALROTO20000 lines of " & doc & ":")
        Print("SELECT CNTRLTYP, SEQNUMBR, DSTSQNUM, LNITMSEQ, DSCRIPTN, AMNTOPST, QUANTITY, ACTINDX, GLPOSTDT FROM dbo.TALROTO20000 WHERE VCHRNMBR = @p0 ORDER BY LNITMSEQ", doc)
    End Sub

    ''' <summary>The project, and the document's job header and lines removed (and the header put back when asked).</summary>
    Private Sub SeedDocument(h As Object, withHeader As Boolean)
        Sql("DELETE FROM dbo.SOLRONOR00100 WHERE Case_Number = @p0", h.ProjectNumber)
        PutRow("SOLRONOR00100", "Case_Number", h.ProjectNumber, "Task_Code", "TASK1", "Project_Component", "COMP1")
        Sql("DELETE FROM dbo.TALROTO20000 WHERE VCHRNMBR = @p0", h.VoucherNumber)
        Sql("DELETE FROM dbo.TALROTO00401 WHERE VCHRNMBR = @p0", h.VoucherNumber)
        If withHeader Then PutRow("TALROTO00401", "VCHRNMBR", h.VoucherNumber, "CNTRLTYP", h.ControlType, "DOCNUMBR", h.VendorDocNumber)
        For Each t In {"PM10100 WHERE VCHRNMBR", "PP000100 WHERE PP_Document_Number", "PP000101 WHERE PP_Document_Number", "SOP10200 WHERE SOPNUMBE", "SOP10102 WHERE SOPNUMBE"}
            Sql("DELETE FROM dbo." & t & " = @p0", h.VoucherNumber)
        Next
    End Sub

    ''' <summary>A deferral schedule of two months on one distribution sequence: header (account 900) and two rows of half the amount.</summary>
    Private Sub SeedDeferral(doc As String, mdl As Integer, recordType As Integer, seq As Integer, amount As Decimal)
        PutRow("PP000100", "PP_Module", mdl, "PP_Record_Type", recordType, "PP_Document_Number", doc, "PP_Sequencer", seq, "ACTINDX", 900, "TRXAMNT", amount)
        For m = 1 To 2
            PutRow("PP000101", "PP_Module", mdl, "PP_Record_Type", recordType, "PP_Document_Number", doc, "PP_Sequencer", seq, "PPOFFSEQ", m, "GLPOSTDT", New Date(2024, m, 28), "TRXAMNT", amount / 2)
        Next
    End Sub

    ''' <summary>
    ''' P6 create|recreate [seed] [defer] NAME=VALUE...: payables voucher job lines from the PM distributions. "seed" puts in
    ''' the project, the job header and three PM distributions (purchase 100 on account 101, tax 8 on 102, payables 108 which
    ''' is left out); "defer" adds a deferral schedule to the purchase distribution.
    ''' </summary>
    Public Sub P6(args As String())
        Dim h = Helper(args)
        If args.Contains("seed") Then
            SeedDocument(h, True)
            PutRow("PM10100", "VCHRNMBR", h.VoucherNumber, "DSTSQNUM", 16384, "DISTTYPE", 6, "DEBITAMT", 100D, "DSTINDX", 101)
            PutRow("PM10100", "VCHRNMBR", h.VoucherNumber, "DSTSQNUM", 32768, "DISTTYPE", 4, "DEBITAMT", 8D, "DSTINDX", 102)
            PutRow("PM10100", "VCHRNMBR", h.VoucherNumber, "DSTSQNUM", 49152, "DISTTYPE", 2, "CRDTAMNT", 108D, "DSTINDX", 103)
            If args.Contains("defer") Then SeedDeferral(h.VoucherNumber, 1, 0, 16384, 100D)
        End If
        PrintErr(If(args(0) = "recreate", h.recreateTalrotoDistributions(), h.createTalrotoDistributions()))
        PrintLines(h.VoucherNumber)
    End Sub

    ''' <summary>
    ''' P7 [seed] [defer] NAME=VALUE...: sales document job lines from the sales distributions. "seed" puts in the project,
    ''' the job header, one line (100 for quantity 4 on account 301) and its sales (credit 100) and tax (credit 8)
    ''' distributions; "defer" adds a deferral schedule to the sales distribution.
    ''' </summary>
    Public Sub P7(args As String())
        Dim h = Helper(args)
        If args.Contains("seed") Then
            SeedDocument(h, True)
            PutRow("SOP10200", "SOPTYPE", h.ControlType, "SOPNUMBE", h.VoucherNumber, "LNITMSEQ", 16384, "SLSINDX", 301, "XTNDPRCE", 100D, "QUANTITY", 4D, "DECPLQTY", 3)
            PutRow("SOP10102", "SOPTYPE", h.ControlType, "SOPNUMBE", h.VoucherNumber, "SEQNUMBR", 1, "DISTTYPE", 1, "ACTINDX", 301, "CRDTAMNT", 100D)
            PutRow("SOP10102", "SOPTYPE", h.ControlType, "SOPNUMBE", h.VoucherNumber, "SEQNUMBR", 2, "DISTTYPE", 9, "ACTINDX", 302, "CRDTAMNT", 8D)
            PutRow("SOP10102", "SOPTYPE", h.ControlType, "SOPNUMBE", h.VoucherNumber, "SEQNUMBR", 3, "DISTTYPE", 2, "ACTINDX", 303, "DEBITAMT", 108D)
            If args.Contains("defer") Then SeedDeferral(h.VoucherNumber, 2, h.ControlType, 1, 100D)
        End If
        PrintErr(h.createSOPTalrotoDistributions())
        PrintLines(h.VoucherNumber)
    End Sub

    ''' <summary>
    ''' P8 auto|recreate [seed] NAME=VALUE...: sales document job lines from the document's lines and the amounts given
    ''' (TradeDiscAmount, TaxAmount, FreightAmount, MiscAmount). "seed" puts in the project, two lines and a trade, tax,
    ''' freight and misc distribution (accounts 406 to 409), and no job header.
    ''' </summary>
    Public Sub P8(args As String())
        Dim h = Helper(args)
        If args.Contains("seed") Then
            SeedDocument(h, False)
            For l = 1 To 2
                PutRow("SOP10200", "SOPTYPE", h.ControlType, "SOPNUMBE", h.VoucherNumber, "LNITMSEQ", l * 16384, "ITEMNMBR", "ITEM" & l, "ITEMDESC", "Item number " & l,
                       "SLSINDX", 400 + l, "XTNDPRCE", 50D * l, "QUANTITY", CDec(l))
            Next
            For Each t In {6, 7, 8, 9}
                PutRow("SOP10102", "SOPTYPE", h.ControlType, "SOPNUMBE", h.VoucherNumber, "SEQNUMBR", t, "DISTTYPE", t, "ACTINDX", 400 + t)
            Next
        End If
        PrintErr(If(args(0) = "recreate", h.recreateSOPTalrotoDistributions(), h.AutoCreateTalrotoSOPDistributions()))
        PrintLines(h.VoucherNumber)
    End Sub

    ''' <summary>
    ''' P9 SOPNUMBER SOPTYPE [seed]: rebuilds the sales distributions of a sales document from its lines. "seed" puts in two
    ''' lines (60 and 40 with a markdown of 1 on quantity 2) and an old sales distribution of 100 and a tax one of 8.
    ''' </summary>
    Public Sub P9(args As String())
        Dim h = Helper(args), doc = args(0), type = CShort(args(1))
        If args.Contains("seed") Then
            Sql("DELETE FROM dbo.SOP10200 WHERE SOPNUMBE = @p0", doc)
            Sql("DELETE FROM dbo.SOP10102 WHERE SOPNUMBE = @p0", doc)
            PutRow("SOP10200", "SOPTYPE", type, "SOPNUMBE", doc, "LNITMSEQ", 16384, "SLSINDX", 501, "XTNDPRCE", 60D, "QUANTITY", 1D, "DECPLCUR", 3)
            PutRow("SOP10200", "SOPTYPE", type, "SOPNUMBE", doc, "LNITMSEQ", 32768, "SLSINDX", 502, "XTNDPRCE", 40D, "MRKDNAMT", 1D, "QUANTITY", 2D, "DECPLCUR", 3)
            PutRow("SOP10102", "SOPTYPE", type, "SOPNUMBE", doc, "SEQNUMBR", 16384, "DISTTYPE", 1, "ACTINDX", 500, "CRDTAMNT", 100D)
            PutRow("SOP10102", "SOPTYPE", type, "SOPNUMBE", doc, "SEQNUMBR", 32768, "DISTTYPE", 9, "ACTINDX", 509, "CRDTAMNT", 8D)
        End If
        PrintErr(h.RecreateSOPLineDistributions(doc, type))
        Console.WriteLine("SOP10102 distributions of " & doc & ":")
        Print("SELECT SEQNUMBR, DISTTYPE, ACTINDX, DEBITAMT, CRDTAMNT, DistRef FROM dbo.SOP10102 WHERE SOPNUMBE = @p0 AND SOPTYPE = @p1 ORDER BY SEQNUMBR", doc, type)
    End Sub

    ''' <summary>
    ''' P10 DOCUMENT CONTROLTYPE [delete] NAME=VALUE...: the deferral and job line queries on one document; "delete" then
    ''' deletes its job lines.
    ''' </summary>
    Public Sub P10(args As String())
        Dim h = Helper(args), doc = args(0), type = CInt(args(1))
        Console.WriteLine("existsVoucherDeferrals = " & h.existsVoucherDeferrals(doc))
        Console.WriteLine("existsSalesDocumentDeferrals = " & h.existsSalesDocumentDeferrals(doc, type))
        Console.WriteLine("existsDeferrals = " & h.existsDeferrals(doc, type))
        Console.WriteLine("getProjectCountFromTALROTODistributions = " & h.getProjectCountFromTALROTODistributions(doc, type))
        Console.WriteLine("getNextTALROTOLineSeqNumber = " & h.getNextTALROTOLineSeqNumber(doc, type))
        Console.WriteLine("countTALROTOLineItems = " & h.countTALROTOLineItems(doc, type))
        If args.Contains("delete") Then Console.WriteLine("deleteTalrotoDistributions = " & h.deleteTalrotoDistributions(doc, type))
    End Sub

End Module
