' Tests of PMLite jobs P1 (PayablesHelper.AutoCreateInvoices) and P2 (getNextTempNumber), on rows of their own
' (batches and projects I9...). The progress window needs a display.
Imports PMLite
Imports Xunit

''' <summary>
''' Each test builds its own work lines in batches whose names start with I9. xUnit makes a new
''' instance for each test and disposes it afterwards, so Dispose runs once per test.
''' </summary>
Public Class PayablesJobsTests
    Implements IDisposable

    ' Open work lines: sequence, vendor, project, document, posting status (1 sent to receivables, 2 to payables).
    Private Shared ReadOnly WorkLines As Object()() = {({1, "V1", "A", "D1", 0}), ({2, "V1", "B", "D2", 1}), ({3, "V2", "A", "D3", 0}),
                                                      ({4, "V2", "B", "D3", 0}), ({5, "V2", "B", "D3", 2})}

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Only the work lines are removed here. Invoice headers, invoice lines and the setup row
        ' are cleared at the start of Run instead, so they stay readable after a failed test.
        Sql("DELETE FROM dbo.SOLRONOR10101 WHERE BACHNUMB LIKE 'I9%'")
    End Sub

    ''' <summary>The setup row (ADUPINNM 1: one invoice per vendor document), the work lines, no invoices; runs the job.</summary>
    Private Shared Function Run(batch As String, allVouchers As Boolean, perProject As Boolean, byDocument As Boolean) As TWO.ErrHandler.ErrHandler
        ' Clearing the batch's invoices and the setup row first means a run sees no earlier
        ' invoices and exactly one setup row, keyed '1'.
        Sql("DELETE FROM dbo.SOLRONOR50201 WHERE BACHNUMB = @p0", batch)
        Sql("DELETE FROM dbo.SOLRONOR50202 WHERE Case_Number LIKE 'I9%'")
        Sql("DELETE FROM dbo.PM40100 WHERE UNIQKEY = '1'")
        PutRow("PM40100", "UNIQKEY", "1", "ADUPINNM", If(byDocument, 1, 0))
        For Each l In WorkLines
            ' Vendors get the I9 prefix so the count query in Invoices matches them. The case
            ' number is batch plus project, e.g. I9ALL with A gives I9ALLA.
            PutRow("SOLRONOR10101", "BACHNUMB", batch, "LNITMSEQ", l(0), "VENDORID", "I9" & l(1), "Case_Number", batch & l(2), "DOCNUMBR", l(3),
                   "Send_to_Payables", 1, "PSTGSTUS", l(4))
        Next
        Return New PayablesHelper With {.ConnCls = HostConnection()}.AutoCreateInvoices(allVouchers, perProject, batch)
    End Function

    ''' <summary>Each work line's invoice, numbered by first appearance ("-": on none), and the batch's invoice count.</summary>
    Private Shared Function Invoices(batch As String) As String
        ' Invoice numbers become ordinals in order of first appearance, so the expected strings do
        ' not depend on the numbers the job hands out. For example, X, X, Y, Y and none give "1 1
        ' 2 2 -".
        Dim seen As New List(Of String)
        Return String.Join(" ", WorkLines.Select(Function(l)
                                                      ' The invoice is found by batch, case number and
                                                      ' line sequence. When no row matches, ExecuteScalar
                                                      ' returns Nothing and the line shows as "-".
                                                      Dim inv = CStr(Sql("SELECT INVCNMBR FROM dbo.SOLRONOR50202 WHERE BACHNUMB = @p0 AND Case_Number = @p1 AND LNITMSEQ = @p2", batch, batch & l(2), l(0)))
                                                      If inv Is Nothing Then Return "-"
                                                      If Not seen.Contains(inv) Then seen.Add(inv)
                                                      Return CStr(seen.IndexOf(inv) + 1)
                                                  End Function)) &
               " / " & CStr(Sql("SELECT COUNT(*) FROM dbo.SOLRONOR50201 WHERE BACHNUMB = @p0 AND VENDORID LIKE 'I9%'", batch))
    End Function

    <Fact>
    Public Sub P1_OneInvoiceAllVouchers_OnePerVendor_AndARerunAddsNothing()
        Assert.Equal(0, Run("I9ALL", True, False, False).ErrNumber)
        Assert.Equal("1 1 2 2 - / 2", Invoices("I9ALL"))
        ' The second run uses the same batch without clearing it. The unchanged result shows that
        ' lines already invoiced get no new invoice and no new header.
        Assert.Equal(0, New PayablesHelper With {.ConnCls = HostConnection()}.AutoCreateInvoices(True, False, "I9ALL").ErrNumber)
        Assert.Equal("1 1 2 2 - / 2", Invoices("I9ALL"))
    End Sub

    <Fact>
    Public Sub P1_OneInvoicePerProject_OnePerVendorAndProject()
        Assert.Equal(0, Run("I9PRJ", True, True, False).ErrNumber)
        ' Per project, the pairs V1/A, V1/B, V2/A and V2/B each get their own invoice, giving 4.
        Assert.Equal("1 2 3 4 - / 4", Invoices("I9PRJ"))
    End Sub

    <Fact>
    Public Sub P1_InvoicePerVendorDocument_OnePerVendorAndDocument()
        Assert.Equal(0, Run("I9DOC", False, False, True).ErrNumber)
        Assert.Equal("1 2 3 3 - / 3", Invoices("I9DOC"))
    End Sub

    <Fact>
    Public Sub P2_EmptyBatchGivesOne_ThenTheNumberAfterTheHighest()
        Dim ph As New PayablesHelper With {.ConnCls = HostConnection()}
        Sql("DELETE FROM dbo.SOLRONOR50201 WHERE BACHNUMB = 'I9NUM'")
        ' With no headers in the batch, the number is 1, zero-padded to ten digits.
        Assert.Equal("0000000001", ph.getNextTempNumber("I9NUM"))
        For Each n In {"0000000002", "0000000009"}
            Sql("INSERT INTO dbo.SOLRONOR50201 (BACHNUMB, INVCNMBR, VENDORID, DOCNUMBR, ERROR) VALUES ('I9NUM', @p0, 'I9V1', '', 0)", n)
        Next
        ' The result follows the highest number, 9, not the count of 2. The padded batch argument
        ' still finds the I9NUM rows.
        Assert.Equal("0000000010", ph.getNextTempNumber(" I9NUM "))
    End Sub

End Class
