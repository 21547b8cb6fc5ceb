' Tests of PM Lite job P12: recurring sales documents (sopRecurringHelper, SopEconnect), on rows numbered P12T-.
Imports PMLite
Imports Xunit

''' <summary>
''' Each test deletes its own P12T- rows before inserting, so reruns start from the same state
''' without a Dispose.
''' </summary>
Public Class RecurringJobsTests

    <Fact>
    Public Sub P12_CopiesVoucherHeaderAndLinesToTheNewNumber()
        Sql("DELETE FROM TALROTO00401 WHERE VCHRNMBR IN ('P12T-OLD', 'P12T-NEW')")
        Sql("DELETE FROM TALROTO20000 WHERE VCHRNMBR IN ('P12T-OLD', 'P12T-NEW')")
        ' The positional VALUES list depends on the table's column order. The header carries
        ' department SALES, which the copy is checked against.
        Sql("INSERT INTO TALROTO00401 VALUES (@p0, 3, 2, '2024-01-31', 1, '1900-01-01', 0, '1900-01-01', 0, @p0, '', 'BILL', '', 'SALES')", "P12T-OLD")
        For seq = 1 To 2
            ' The two lines post 50 and 100 (seq * 50), so a full copy sums to 150.
            Sql("INSERT INTO TALROTO20000 VALUES (@p0, 3, 2, 1, @p1, 0, @p1, '2024-01-31', 0, '', 'CASE-1', 'TASK', '', '', 'SALES', 0, 'BILL', 'Monthly', @p2, 1, 2, 2, 100, @p1, 0, 0)", "P12T-OLD", seq, seq * 50D)
        Next

        Dim h As New sopRecurringHelper With {.ConnClass = HostConnection()}
        h.TALROTORecurringClassObj.OldSopNumber = "P12T-OLD"
        h.TALROTORecurringClassObj.NewSopNumber = "P12T-NEW"
        ' The old voucher is read first, then written under the new number. The assertions check
        ' the state after both calls in this order.
        h.copyDataToLists()
        h.copyDataFromLists()

        Assert.Equal("SALES", Sql("SELECT RTRIM(DEPRTMNT) FROM TALROTO00401 WHERE VCHRNMBR = 'P12T-NEW'"))
        Assert.Equal(150D, CDec(Sql("SELECT SUM(AMNTOPST) FROM TALROTO20000 WHERE VCHRNMBR = 'P12T-NEW'")))
        ' The old voucher still has its 2 lines and 1 header, so the job copies rather than moves.
        Assert.Equal(2, CInt(Sql("SELECT COUNT(*) FROM TALROTO20000 WHERE VCHRNMBR = 'P12T-OLD'")))
        Assert.Equal(1, CInt(Sql("SELECT COUNT(*) FROM TALROTO00401 WHERE VCHRNMBR = 'P12T-OLD'")))
    End Sub

    <Fact>
    Public Sub P12_EmptyOldOrNewNumberRaisesArgumentException()
        Dim h As New sopRecurringHelper With {.ConnClass = HostConnection()}
        h.TALROTORecurringClassObj.OldSopNumber = ""
        ' An empty old number is rejected before any reading.
        Assert.Throws(Of ArgumentException)(AddressOf h.copyDataToLists)
        h.TALROTORecurringClassObj.NewSopNumber = Nothing
        Assert.Throws(Of ArgumentException)(AddressOf h.copyDataFromLists)
    End Sub

    <Fact>
    Public Sub P12_BuildSOPRecurringTrxs_PostedBatchPasses_VoidedEntryPassedOver_EmptyBatchRaisesNoInvoicesFound()
        Sql("DELETE FROM TWO_Recurring_Batch_TEMP WHERE BACHNUMB = 'P12T-BATCH'")
        Sql("DELETE FROM SOP30200 WHERE SOPNUMBE IN ('P12T-INV', 'P12T-VOID')")
        Sql("INSERT INTO TWO_Recurring_Batch_TEMP VALUES ('P12T-BATCH', 'Sales Entry', 3, 'P12T-INV', 3, 30, 0, 'STDINV')")
        Sql("INSERT INTO SOP30200 VALUES (3, 'P12T-INV', 'P12T-BATCH', 'Sales Entry', 0, 'SLSTE0001', 'CUST001', '2024-01-31')")
        Sql("INSERT INTO TWO_Recurring_Batch_TEMP VALUES ('P12T-BATCH', 'Sales Entry', 3, 'P12T-VOID', 3, 30, 0, 'STDINV')")
        ' The fifth value marks P12T-VOID as voided, while P12T-INV carries 0. The batch passes
        ' with ErrNumber 0 even with the voided entry in it.
        Sql("INSERT INTO SOP30200 VALUES (3, 'P12T-VOID', 'P12T-BATCH', 'Sales Entry', 1, 'SLSTE0001', 'CUST001', '2024-01-31')")
        Dim sop As New SopEconnect With {.ConnClass = HostConnection()}
        Dim err As New TWO.ErrHandler.ErrHandler()

        sop.BuildSOPRecurringTrxs("P12T-BATCH", "Sales Entry", err)
        Assert.Equal(0, err.ErrNumber)

        ' The exception is held as Object, so ErrNumber and ErrMessage below are read late-bound
        ' from the thrown instance.
        Dim ex As Object = Assert.ThrowsAny(Of Exception)(Sub() sop.BuildSOPRecurringTrxs("P12T-NONE", "Sales Entry", err))
        Assert.Equal(1, ex.ErrNumber)
        ' The message ends with the batch name that was passed in.
        Assert.Equal("No Invoices found for the batch : P12T-NONE", ex.ErrMessage)
    End Sub

End Class
