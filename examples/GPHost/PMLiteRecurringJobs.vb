' PM Lite job P12: recurring sales documents (sopRecurringHelper, SopEconnect).

Public Module PMLiteRecurringJobs

    ''' <summary>
    ''' P12 [seed] OLD NEW BATCH [SOURCE]: copies OLD's voucher header and lines to NEW and prints what NEW now holds,
    ''' then builds the recurring transactions of BATCH from SOURCE ("Sales Entry" by default). "seed" first puts in a voucher
    ''' with two lines under OLD and a "Sales Entry" batch BATCH holding one posted document, and removes what NEW held.
    ''' </summary>
    Public Sub P12(args As String())
        Dim seed = args.Length > 0 AndAlso args(0) = "seed"
        If seed Then args = args.Skip(1).ToArray()
        Dim oldNum = args(0), newNum = args(1), batch = args(2), source = If(args.Length > 3, args(3), "Sales Entry")
        If seed Then
            Sql("DELETE FROM TALROTO00401 WHERE VCHRNMBR IN (@p0, @p1)", oldNum, newNum)
            Sql("DELETE FROM TALROTO20000 WHERE VCHRNMBR IN (@p0, @p1)", oldNum, newNum)
            Sql("INSERT INTO TALROTO00401 VALUES (@p0, 3, 2, '2024-01-31', 1, '1900-01-01', 0, '1900-01-01', 0, @p0, '', 'BILL', '', 'SALES')", oldNum)
            For seq = 1 To 2
                Sql("INSERT INTO TALROTO20000 VALUES (@p0, 3, 2, 1, @p1, 0, @p1, '2024-01-31', 0, '', 'CASE-1', 'TASK', '', '', 'SALES', 0, 'BILL', 'Monthly service', @p2, 1, 2, 2, 100, @p1, 0, 0)", oldNum, seq * 16384, seq * 50D)
            Next
            Sql("DELETE FROM TWO_Recurring_Batch_TEMP WHERE BACHNUMB = @p0", batch)
            Sql("DELETE FROM SOP30200 WHERE SOPNUMBE = @p0", oldNum)
            Sql("INSERT INTO TWO_Recurring_Batch_TEMP VALUES (@p0, 'Sales Entry', 3, @p1, 3, 30, 0, 'STDINV')", batch, oldNum)
            Sql("INSERT INTO SOP30200 VALUES (3, @p0, @p1, 'Sales Entry', 0, 'SLSTE00000001', 'CUST001', '2024-01-31')", oldNum, batch)
        End If

        Dim helper As Object = Create("PMLite.sopRecurringHelper")
        helper.ConnClass = HostConnection()
        helper.TALROTORecurringClassObj.OldSopNumber = oldNum
        helper.TALROTORecurringClassObj.NewSopNumber = newNum
        helper.copyDataToLists()
        helper.copyDataFromLists()
        Console.WriteLine("copied " & oldNum & " to " & newNum)
        Print("SELECT * FROM TALROTO00401 WHERE VCHRNMBR = @p0", newNum)
        Print("SELECT * FROM TALROTO20000 WHERE VCHRNMBR = @p0 ORDER BY SEQNUMBR", newNum)

        Dim sop As Object = Create("PMLite.SopEconnect")
        sop.ConnClass = HostConnection()
        Dim err As New TWO.ErrHandler.ErrHandler()
        Try
            sop.BuildSOPRecurringTrxs(batch, source, err)
            Console.WriteLine("BuildSOPRecurringTrxs " & batch & ": done")
        Catch ex As Exception
            Dim e As Object = ex
            Console.WriteLine("BuildSOPRecurringTrxs " & batch & ": error " & e.ErrNumber & " " & e.ErrorCategory & ": " & e.ErrMessage)
        End Try
        Console.WriteLine("ErrHandler: ErrNumber " & err.ErrNumber & ", ErrMsg """ & err.ErrMsg & """")
    End Sub

End Module
