' PM Lite jobs of the host stand-in. P0 creates each class the host calls, by its ProgId.
Public Module PMLiteJobs

    ''' <summary>P0: creates each PM Lite class the host calls, by ProgId, and prints its type.</summary>
    Public Sub P0(args As String())
        For Each progId In {"PMLite.KeysHelper", "PMLite.PmliteHelper", "PMLite.Helper.KeysRecord", "PMLite.TALROTOHelper",
                            "PMLite.PMDeferralHelper", "PMLite.PayablesHelper", "PMLite.sopRecurringHelper", "PMLite.SopEconnect",
                            "PMLite.batches.batchHelper", "PMLite.SOP.SopRecord"}
            Console.WriteLine(progId & " -> " & Create(progId).GetType().FullName)
        Next
    End Sub

End Module
