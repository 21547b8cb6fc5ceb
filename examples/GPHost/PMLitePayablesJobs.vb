' PM Lite payables jobs: P1 draft payables invoices from open work-in-process lines,
' P2 the next temporary invoice number. "seed" puts in sample rows first.
Public Module PMLitePayablesJobs

    Private Function Payables() As Object
        Dim ph = Create("PMLite.PayablesHelper")
        ph.ConnCls = HostConnection()
        Return ph
    End Function

    ''' <summary>
    ''' Sample rows for BATCH: the setup row (ADUPINNM 1 when grouping by document) and open work lines of
    ''' vendors V1, V2 on projects BATCH-A, BATCH-B (status 1: sent to receivables; 2: sent to payables, skipped);
    ''' no invoices yet.
    ''' </summary>
    Private Sub Seed(batch As String, byDocument As Boolean)
        For Each stmt As String In {"DELETE FROM dbo.SOLRONOR50201 WHERE BACHNUMB = @p0", "DELETE FROM dbo.SOLRONOR50202 WHERE Case_Number LIKE @p0 + '-%'",
                         "DELETE FROM dbo.SOLRONOR10101 WHERE BACHNUMB = @p0", "DELETE FROM dbo.PM40100 WHERE UNIQKEY = '1'"}
            Sql(stmt, batch)
        Next
        PutRow("PM40100", "UNIQKEY", "1", "ADUPINNM", If(byDocument, 1, 0))
        For Each l In {({1, "V1", "A", "D1", 0}), ({2, "V1", "B", "D2", 1}), ({3, "V2", "A", "D3", 0}), ({4, "V2", "B", "D3", 0}), ({5, "V2", "B", "D3", 2})}
            PutRow("SOLRONOR10101", "BACHNUMB", batch, "LNITMSEQ", l(0), "VENDORID", batch & l(1), "Case_Number", batch & "-" & l(2),
                   "DOCNUMBR", batch & l(3), "Send_to_Payables", 1, "PSTGSTUS", l(4))
        Next
        Console.WriteLine("seeded batch " & batch)
    End Sub

    ''' <summary>P1 BATCH all|project|document [seed]: one invoice per vendor, per vendor and project, or per vendor and document.</summary>
    Public Sub P1(args As String())
        Dim batch = args(0), mode = args(1)
        If args.Contains("seed") Then Seed(batch, mode = "document")
        Dim err = Payables().AutoCreateInvoices(mode <> "document", mode = "project", batch)
        Dump("AutoCreateInvoices", err)
        Using c = Db(), r = Command(c, "SELECT h.INVCNMBR, h.VENDORID, h.DOCNUMBR, d.Case_Number, d.LNITMSEQ FROM dbo.SOLRONOR50201 h " &
                                       "JOIN dbo.SOLRONOR50202 d ON d.BACHNUMB = h.BACHNUMB AND d.INVCNMBR = h.INVCNMBR WHERE h.BACHNUMB = @p0 ORDER BY h.INVCNMBR, d.LNITMSEQ", {batch}).ExecuteReader()
            While r.Read()
                Console.WriteLine("invoice " & r(0).ToString().Trim() & "  vendor " & r(1).ToString().Trim() & "  document " & r(2).ToString().Trim() &
                                  "  line " & r(3).ToString().Trim() & " #" & r(4).ToString())
            End While
        End Using
    End Sub

    ''' <summary>P2 BATCH: the next temporary payables invoice number of the batch.</summary>
    Public Sub P2(args As String())
        Console.WriteLine("getNextTempNumber = " & Payables().getNextTempNumber(args(0)))
    End Sub

End Module
