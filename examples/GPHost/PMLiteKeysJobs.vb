' PM Lite jobs P3, P4, P5 and P11 of the host stand-in: keys records, voucher headers and lines,
' history attributes and inquiry lines, one voucher line through the COM properties. "seed" first puts in
' the sample rows a job reads (documents starting with P8), so that the job shows on rows of its own.

Public Module PMLiteKeysJobs

    Private Function NewHelper(progId As String) As Object
        Dim o = Create(progId)
        o.ConnCls = HostConnection()
        Return o
    End Function

    ''' <summary>P3 [seed | VENDOR VOUCHER]: creates a keys record for the voucher (line sequence 0: the next free one),
    ''' reads it back by line sequence and by vendor and voucher, updates it, asks whether it may be removed,
    ''' and gets the next free line sequence (KeysHelper and batchHelper). seed first removes the keys records
    ''' of earlier runs for P8VENDOR/P8PM0003, the default voucher.</summary>
    Public Sub P3(args As String())
        Dim vendor = If(args.Length > 1, args(0), "P8VENDOR"), voucher = If(args.Length > 1, args(1), "P8PM0003")
        If args.Length > 0 AndAlso args(0) = "seed" Then Sql("DELETE FROM dbo.SOLRONOR00500 WHERE VENDORID = @p0 AND VCHRNMBR = @p1", vendor, voucher)
        Dim k = NewHelper("PMLite.KeysHelper")
        k.ControlNumber = voucher : k.ControlType = 1 : k.VendorID = vendor : k.VoucherNumber = voucher
        k.ProjectNumber = "P8JOB" : k.BatchNumber = "P8BATCH" : k.BatchSource = "PM_Trxent" : k.DocumentNumber = voucher
        Dim seq = k.createKeysRecord()
        Console.WriteLine("createKeysRecord = " & seq)
        Console.WriteLine("getNextLineSequenceNumber = " & k.getNextLineSequenceNumber())
        Console.WriteLine("batchHelper.getNextSequenceNumber = " & NewHelper("PMLite.batches.batchHelper").getNextSequenceNumber())
        Dim r = NewHelper("PMLite.KeysHelper")
        r.getKeysRecordByLineSeq(seq)
        Dump("getKeysRecordByLineSeq(" & seq & "): KeysRecord.LastDBError = " & r.KeysRecord.LastDBError, r)
        r.getKeysRecordByVendorVoucher(vendor, voucher)
        Dump("getKeysRecordByVendorVoucher(" & vendor & ", " & voucher & "): KeysRecord.LastDBError = " & r.KeysRecord.LastDBError, r)
        r.DocumentNumber = "P8DOC-UPDATED"
        Console.WriteLine("updateKeysRecord = " & r.updateKeysRecord())
        r.getKeysRecordByLineSeq(r.LineItemSequence)
        Console.WriteLine("DocumentNumber read back = " & r.DocumentNumber)
        Console.WriteLine("isKeyRecordOkToRemove = " & r.isKeyRecordOkToRemove())
    End Sub

    ''' <summary>P4 [seed | DOCUMENT TYPE]: a voucher's header and lines: exists, job count and number, sequence
    ''' exists, a SOP line's quantity and amount, delete a sequence, delete the voucher with its lines.
    ''' seed first puts in P8SOP0004 (type 3): a header, lines 16384 and 32768 on job P8JOB, SOP line 16384.</summary>
    Public Sub P4(args As String())
        If args.Length > 0 AndAlso args(0) = "seed" Then
            args = {"P8SOP0004", "3"}
            Sql("DELETE FROM dbo.TALROTO20000 WHERE VCHRNMBR = @p0", args(0))
            Sql("DELETE FROM dbo.SOP10200 WHERE SOPNUMBE = @p0", args(0))
            Sql("DELETE FROM dbo.TALROTO00401 WHERE VCHRNMBR = @p0", args(0))
            PutRow("TALROTO00401", "VCHRNMBR", args(0), "CNTRLTYP", 3)
            For Each seq In {16384, 32768}
                PutRow("TALROTO20000", "VCHRNMBR", args(0), "CNTRLTYP", 3, "SEQNUMBR", seq, "LNITMSEQ", seq, "Case_Number", "P8JOB", "QUANTITY", 1, "AMNTOPST", 10)
            Next
            PutRow("SOP10200", "SOPNUMBE", args(0), "SOPTYPE", 3, "LNITMSEQ", 16384)
        End If
        Dim doc = args(0), type = CInt(args(1))
        Dim h = NewHelper("PMLite.PmliteHelper")
        Console.WriteLine("existsTALROTOTransactions = " & h.existsTALROTOTransactions(doc, type))
        Console.WriteLine("existsTALROTOTrxLink(series 3) = " & h.existsTALROTOTrxLink(doc, type, 3))
        Console.WriteLine("getTALROTOTransactionJobCount = " & h.getTALROTOTransactionJobCount(doc, type))
        Console.WriteLine("getTALROTOTransactionJobNumber = " & h.getTALROTOTransactionJobNumber(doc, type))
        Console.WriteLine("existsTALROTOTransactionsSequence(16384) = " & h.existsTALROTOTransactionsSequence(doc, type, 16384))
        Console.WriteLine("updateRLJCSOPTransactionSequence(16384, 2, 25.5) = " & h.updateRLJCSOPTransactionSequence(doc, type, 16384, 2D, 25.5D))
        Console.WriteLine("  line 16384: QUANTITY = " & Sql("SELECT QUANTITY FROM dbo.TALROTO20000 WHERE VCHRNMBR = @p0 AND SEQNUMBR = 16384", doc) &
                          ", AMNTOPST = " & Sql("SELECT AMNTOPST FROM dbo.TALROTO20000 WHERE VCHRNMBR = @p0 AND SEQNUMBR = 16384", doc))
        Console.WriteLine("deleteTALROTOTransactionSequence(32768) = " & h.deleteTALROTOTransactionSequence(doc, type, 32768))
        Console.WriteLine("existsTALROTOTransactionsSequence(32768) = " & h.existsTALROTOTransactionsSequence(doc, type, 32768))
        Console.WriteLine("deleteTALROTOTransaction = " & h.deleteTALROTOTransaction(doc, type))
        Console.WriteLine("existsTALROTOTransactions = " & h.existsTALROTOTransactions(doc, type) &
                          ", lines left = " & Sql("SELECT COUNT(*) FROM dbo.TALROTO20000 WHERE VCHRNMBR = @p0", doc))
    End Sub

    ''' <summary>P5 [seed | SEQ]: history attributes of line SEQ; inquiry lines for payables voucher P8PM0005 (type 1)
    ''' and sales document P8SOP0005 (type 3), written to the voucher line table and read back. seed first puts in
    ''' a keys record and a billing history line for each (SEQ is then the payables one's).</summary>
    Public Sub P5(args As String())
        Dim seq As Integer
        If args.Length > 0 AndAlso args(0) = "seed" Then
            For Each doc In {"P8PM0005", "P8SOP0005"}
                Sql("DELETE FROM dbo.TALROTO20000 WHERE VCHRNMBR = @p0", doc)
                Sql("DELETE FROM dbo.SOLRONOR30101 WHERE LNITMSEQ IN (SELECT LNITMSEQ FROM dbo.SOLRONOR00500 WHERE CNTRLNUM = @p0)", doc)
                Sql("DELETE FROM dbo.SOLRONOR00500 WHERE CNTRLNUM = @p0", doc)
                Dim pm = doc.StartsWith("P8PM"), k = NewHelper("PMLite.KeysHelper")
                k.ControlNumber = doc : k.ControlType = If(pm, 1, 3) : k.VoucherNumber = doc : k.ProjectNumber = "P8JOB"
                k.VendorID = "P8VENDOR" : k.CustomerNumber = "P8CUST"
                Dim s = k.createKeysRecord()
                If pm Then seq = s
                PutRow("SOLRONOR30101", "BACHNUMB", "P8BATCH", "BCHSOURC", If(pm, "PM_Trxent", "Sales Entry"), "LNITMSEQ", s,
                       "Case_Number", "P8JOB", "AUCTRLCD", "P8AUDIT", "TRXSORCE", "P8TRX", "Transaction_Date", #5/1/2024#,
                       "DSCRIPTN", "P8 history line", "UNTSTOPY", 3, "UNITCOST", 12.5, "Actual_Billing_Rate", 40, "DECPLCUR", 2,
                       "ORD", 16384, "Account_Index_Array_1", 101, "Account_Index_Array_4", 104)
            Next
        Else
            seq = CInt(args(0))
        End If
        Dim h = NewHelper("PMLite.PmliteHelper")
        Dump("getHistoryAttributes(" & seq & ")", h.getHistoryAttributes(seq))
        h.getInquiryData("P8PM0005", 1S, PMLite.myTypes.CalledByTypes.PayablesInquiry)
        h.getInquiryData("P8SOP0005", 3S, PMLite.myTypes.CalledByTypes.SopInquiry)
        For Each doc In {"P8PM0005", "P8SOP0005"}
            Dim t = NewHelper("PMLite.TALROTOHelper")
            t.VCHRNMBR = doc : t.CNTRLTYP = If(doc.StartsWith("P8PM"), 1, 3)
            t.SEQNUMBR = Sql("SELECT SEQNUMBR FROM dbo.TALROTO20000 WHERE VCHRNMBR = @p0", doc)
            t.LNITMSEQ = Sql("SELECT LNITMSEQ FROM dbo.TALROTO20000 WHERE VCHRNMBR = @p0", doc)
            t.getRecordByLineSeq()
            Dump("getInquiryData line of " & doc, t)
        Next
    End Sub

    ''' <summary>P11 [seed | DOCUMENT TYPE SEQNUMBR LNITMSEQ]: reads one voucher line into the properties, changes
    ''' its description, updates it and reads it back; then a line that doesn't exist (LastDBError 18).
    ''' seed first puts in line 16384/16384 of P8V0011 (type 1).</summary>
    Public Sub P11(args As String())
        If args.Length > 0 AndAlso args(0) = "seed" Then
            args = {"P8V0011", "1", "16384", "16384"}
            Sql("DELETE FROM dbo.TALROTO20000 WHERE VCHRNMBR = @p0", args(0))
            PutRow("TALROTO20000", "VCHRNMBR", args(0), "CNTRLTYP", 1, "SEQNUMBR", 16384, "LNITMSEQ", 16384, "Case_Number", "P8JOB",
                   "DSCRIPTN", "P8 line", "QUANTITY", 2, "AMNTOPST", 50, "ACTINDX", 7)
        End If
        Dim t = NewHelper("PMLite.TALROTOHelper")
        t.VCHRNMBR = args(0) : t.CNTRLTYP = CShort(args(1)) : t.SEQNUMBR = CInt(args(2)) : t.LNITMSEQ = CInt(args(3))
        t.getRecordByLineSeq()
        Dump("getRecordByLineSeq", t)
        t.DSCRIPTN = "P8 line changed"
        t.updateRecordByLineSeq()
        Console.WriteLine("updateRecordByLineSeq: LastDBError = " & t.LastDBError)
        Dim b = NewHelper("PMLite.TALROTOHelper")
        b.VCHRNMBR = args(0) : b.CNTRLTYP = CShort(args(1)) : b.SEQNUMBR = CInt(args(2)) : b.LNITMSEQ = CInt(args(3))
        b.getRecordByLineSeq()
        Console.WriteLine("read back: DSCRIPTN = " & b.DSCRIPTN & ", QUANTITY = " & b.QUANTITY & ", LastDBError = " & b.LastDBError)
        Dim m = NewHelper("PMLite.TALROTOHelper")
        m.VCHRNMBR = args(0) & "X" : m.CNTRLTYP = CShort(args(1)) : m.SEQNUMBR = CInt(args(2)) : m.LNITMSEQ = CInt(args(3))
        m.getRecordByLineSeq()
        Console.WriteLine("missing line " & m.VCHRNMBR & ": LastDBError = " & m.LastDBError)
    End Sub

End Module
