' Tests of PMLite jobs P3 (keys records), P4 (voucher headers and lines), P5 (history attributes and
' inquiry lines) and P11 (one voucher line through TALROTOHelper), on rows of their own (documents P8T...).
Imports PMLite
Imports Xunit

''' <summary>
''' Every test cleans its P8T... documents with Clean before it starts and again at its end.
''' </summary>
Public Class KeysJobsTests

    Private Shared Sub History(seq As Integer, source As String)
        ' P5's expected amounts come from these values. Payables gives 2 × 10.125 = 20.25 on
        ' account 14. Sales gives 2 × 30 = 60 on account 11.
        PutRow("SOLRONOR30101", "BACHNUMB", "P8TEST", "BCHSOURC", source, "LNITMSEQ", seq, "Case_Number", "P8TJOB",
               "AUCTRLCD", "P8TAUDIT", "UNTSTOPY", 2, "UNITCOST", 10.125, "Actual_Billing_Rate", 30, "DECPLCUR", 2, "ORD", 16384,
               "Account_Index_Array_1", 11, "Account_Index_Array_4", 14)
    End Sub

    Private Shared Function Keys(control As String, type As Short) As KeysHelper
        Dim k As New KeysHelper With {.ConnCls = HostConnection(), .ControlNumber = control, .ControlType = type,
            .VendorID = "P8TVENDOR", .CustomerNumber = "P8TCUST", .VoucherNumber = control, .ProjectNumber = "P8TJOB"}
        ' createKeysRecord assigns LineItemSequence, which the tests then use as the keys record's
        ' identity.
        k.createKeysRecord()
        Return k
    End Function

    Private Shared Sub Clean(ParamArray docs() As String)
        For Each d In docs
            ' Billing history is removed first, because its subquery finds sequences through the
            ' keys rows that the next statement deletes.
            Sql("DELETE FROM dbo.SOLRONOR30101 WHERE LNITMSEQ IN (SELECT LNITMSEQ FROM dbo.SOLRONOR00500 WHERE CNTRLNUM = @p0)", d)
            Sql("DELETE FROM dbo.SOLRONOR00500 WHERE CNTRLNUM = @p0", d)
            Sql("DELETE FROM dbo.TALROTO20000 WHERE VCHRNMBR = @p0", d)
            Sql("DELETE FROM dbo.TALROTO00401 WHERE VCHRNMBR = @p0", d)
            Sql("DELETE FROM dbo.SOP10200 WHERE SOPNUMBE = @p0", d)
        Next
    End Sub

    <Fact>
    Public Sub P3_KeysRecord_CreateWithNextFreeSequence_GetUpdateAndOkToRemove()
        Clean("P8TPM03")
        Dim free = New KeysHelper With {.ConnCls = HostConnection()}.getNextLineSequenceNumber()
        ' The next free sequence is now taken in billing history, so the new keys record must get
        ' a higher one.
        History(free, "PM_Trxent")   ' the next free sequence is taken in billing history: it must be skipped
        Dim k = Keys("P8TPM03", 1)
        Assert.True(k.LineItemSequence > free)
        ' The test expects the batch helper's next number to follow the new key directly.
        Assert.Equal(k.LineItemSequence + 1, New batches.batchHelper With {.ConnCls = HostConnection()}.getNextSequenceNumber())

        Dim r As New KeysHelper With {.ConnCls = HostConnection()}
        r.getKeysRecordByVendorVoucher("P8TVENDOR", "P8TPM03")
        Assert.Equal(k.LineItemSequence, r.LineItemSequence)
        r.getKeysRecordByLineSeq(k.LineItemSequence)
        Assert.Equal({"P8TPM03", "P8TVENDOR", "P8TJOB"}, {r.ControlNumber, r.VendorID, r.ProjectNumber})
        Assert.Equal(0, r.KeysRecord.LastDBError)

        r.DocumentNumber = "P8TDOC"
        ' The update writes DOCNUMBR to the keys row.
        Assert.True(r.updateKeysRecord())
        Assert.Equal("P8TDOC", CStr(Sql("SELECT DOCNUMBR FROM dbo.SOLRONOR00500 WHERE LNITMSEQ = @p0", k.LineItemSequence)).Trim())
        Assert.True(r.isKeyRecordOkToRemove())
        History(k.LineItemSequence, "PM_Trxent")
        ' A history row on the key's sequence makes it no longer removable.
        Assert.False(r.isKeyRecordOkToRemove())

        Sql("DELETE FROM dbo.SOLRONOR30101 WHERE LNITMSEQ = @p0", free)
        Clean("P8TPM03")
        r.getKeysRecordByLineSeq(k.LineItemSequence)
        ' Once the row is gone, reading by sequence sets LastDBError to 18.
        Assert.Equal(18, r.KeysRecord.LastDBError)
    End Sub

    <Fact>
    Public Sub P4_VoucherLines_JobCountAndNumber_SopLineUpdate_DeleteSequenceAndVoucher()
        Clean("P8TSOP04")
        PutRow("TALROTO00401", "VCHRNMBR", "P8TSOP04", "CNTRLTYP", 3)
        For Each seq In {16384, 32768}
            PutRow("TALROTO20000", "VCHRNMBR", "P8TSOP04", "CNTRLTYP", 3, "SEQNUMBR", seq, "LNITMSEQ", seq, "Case_Number", "P8TJOB", "QUANTITY", 1)
        Next
        ' Only sequence 16384 has a SOP line.
        PutRow("SOP10200", "SOPNUMBE", "P8TSOP04", "SOPTYPE", 3, "LNITMSEQ", 16384)
        Dim h As New PmliteHelper With {.ConnCls = HostConnection()}

        Assert.True(h.existsTALROTOTransactions("P8TSOP04", 3))
        ' Two lines on the same job count as one job.
        Assert.Equal(1, h.getTALROTOTransactionJobCount("P8TSOP04", 3))
        Assert.Equal("P8TJOB", h.getTALROTOTransactionJobNumber("P8TSOP04", 3))
        Assert.True(h.updateRLJCSOPTransactionSequence("P8TSOP04", 3, 16384, 4D, 99.5D))
        Assert.Equal(99.5D, CDec(Sql("SELECT AMNTOPST FROM dbo.TALROTO20000 WHERE VCHRNMBR = 'P8TSOP04' AND SEQNUMBR = 16384")))
        ' Sequence 32768 has no SOP line, so its quantity stays 1.
        h.updateRLJCSOPTransactionSequence("P8TSOP04", 3, 32768, 4D, 99.5D)   ' no SOP line 32768: left as it was
        Assert.Equal(1D, CDec(Sql("SELECT QUANTITY FROM dbo.TALROTO20000 WHERE VCHRNMBR = 'P8TSOP04' AND SEQNUMBR = 32768")))

        Assert.True(h.deleteTALROTOTransactionSequence("P8TSOP04", 3, 32768))
        Assert.False(h.existsTALROTOTransactionsSequence("P8TSOP04", 3, 32768))
        Assert.True(h.existsTALROTOTransactionsSequence("P8TSOP04", 3, 16384))
        Assert.True(h.deleteTALROTOTransaction("P8TSOP04", 3))
        Assert.False(h.existsTALROTOTransactions("P8TSOP04", 3))
        Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM dbo.TALROTO20000 WHERE VCHRNMBR = 'P8TSOP04'")))
        Clean("P8TSOP04")
    End Sub

    <Fact>
    Public Sub P5_HistoryAttributes_AndInquiryLinesForPayablesAndSales()
        Clean("P8TPM05", "P8TSOP05")
        ' Each Keys call creates a keys record. The payables one is type 1 and the sales one type
        ' 3.
        Dim pm = Keys("P8TPM05", 1), sop = Keys("P8TSOP05", 3)
        History(pm.LineItemSequence, "PM_Trxent")
        History(sop.LineItemSequence, "Sales Entry")
        Dim h As New PmliteHelper With {.ConnCls = HostConnection()}

        Dim a = h.getHistoryAttributes(pm.LineItemSequence)
        Assert.Equal({"P8TJOB", "P8TAUDIT", "P8TPM05", "P8TVENDOR"}, {a.CaseNumber, a.AuditControlCode, a.DocumentNumber, a.ControlID})
        Assert.Equal("P8TCUST", h.getHistoryAttributes(sop.LineItemSequence).ControlID)

        ' getInquiryData writes one TALROTO20000 line per document. The payables line's SEQNUMBR
        ' is the PMPurchase value, while the sales line's is 16384.
        h.getInquiryData("P8TPM05", 1S, myTypes.CalledByTypes.PayablesInquiry)
        h.getInquiryData("P8TSOP05", 3S, myTypes.CalledByTypes.SopInquiry)
        Dim line = Function(doc As String, col As String) Sql("SELECT " & col & " FROM dbo.TALROTO20000 WHERE VCHRNMBR = @p0", doc)
        Assert.Equal({20.25D, 14D, CDec(myTypes.TalrotoSequenceTypes.PMPurchase)}, {CDec(line("P8TPM05", "AMNTOPST")), CDec(line("P8TPM05", "ACTINDX")), CDec(line("P8TPM05", "SEQNUMBR"))})
        Assert.Equal({60D, 11D, 16384D}, {CDec(line("P8TSOP05", "AMNTOPST")), CDec(line("P8TSOP05", "ACTINDX")), CDec(line("P8TSOP05", "SEQNUMBR"))})
        Clean("P8TPM05", "P8TSOP05")
    End Sub

    <Fact>
    Public Sub P11_TalrotoHelper_ReadChangeUpdateReadBack_MissingLineIs18()
        Clean("P8TV11")
        PutRow("TALROTO20000", "VCHRNMBR", "P8TV11", "CNTRLTYP", 1, "SEQNUMBR", 9005, "LNITMSEQ", 16384, "DSCRIPTN", "before", "AMNTOPST", 7.5)
        ' Each call builds a new helper for the same key, so reading back after the update uses
        ' fresh state.
        Dim line = Function(doc As String) New TALROTOHelper With {.ConnCls = HostConnection(), .VCHRNMBR = doc, .CNTRLTYP = 1, .SEQNUMBR = 9005, .LNITMSEQ = 16384}

        Dim t = line("P8TV11")
        t.getRecordByLineSeq()
        ' A found row gives LastDBError 0.
        Assert.Equal({0D, 7.5D}, {CDec(t.LastDBError), t.AMNTOPST})
        t.DSCRIPTN = "after"
        t.updateRecordByLineSeq()
        Dim b = line("P8TV11")
        b.getRecordByLineSeq()
        Assert.Equal("after", b.DSCRIPTN.Trim())
        ' Only DSCRIPTN changed, and the amount is read back as it was put in.
        Assert.Equal(7.5D, b.AMNTOPST)

        Dim m = line("P8TV11X")
        m.getRecordByLineSeq()
        ' A document with no row gives LastDBError 18.
        Assert.Equal(18, m.LastDBError)
        Clean("P8TV11")
    End Sub

End Class
