' The TWO.ErrHandler jobs: E1 the XML error log, E2 the error report dialog,
' E3 opening the log file. The class is created by ProgId and called late-bound, as the host does.
Imports System.IO
Imports System.Windows.Forms

Public Module ErrHandlerJobs

    ''' <summary>E1: GPInit, two errors of two record types (GPAppendError, GPHandleError), SetErrStatus, DebugLogWrite; prints the log file.</summary>
    Public Sub E1(args As String())
        Dim e As Object = Create("TWO.ErrHandler.ErrHandler")
        e.GPInit()

        e.RecordType = 1 : e.DataLocation = "PM10000" : e.ErrorCategory = "Payables" : e.ErrCode = "VCH-1001" : e.RecordNumber = 1
        e.ErrNumber = 90 : e.ErrMsg = "Vendor not found"
        e.GPAppendError(e, True)

        e.RecordType = 2 : e.DataLocation = "SOP10200" : e.ErrorCategory = "createSOPTalrotoDistributions" : e.ErrCode = "ORD-2002" : e.RecordNumber = 2
        e.ErrNumber = 4 : e.ErrMsg = "Error processing job lines."
        ' GPHandleError adds to the in-memory document only; GPAppendError(e, True) adds to the file.
        e.GPHandleError(e)
        Console.WriteLine("== in memory after GPHandleError")
        Console.WriteLine(e.MyXml.ToString())
        e.GPAppendError(e, True)

        Dim s As Object = e.SetErrStatus(0, "2 records created.")
        Console.WriteLine("SetErrStatus: clone " & s.ErrNumber & " """ & s.ErrMsg & """, original " & e.ErrNumber & " """ & e.ErrMsg & """")

        Dim debugLog = Path.Combine(Path.GetDirectoryName(e.ErrLogLocation), "Debug.xml")
        Dim r As Exception = e.DebugLogWrite("E1 done", debugLog)
        Console.WriteLine("DebugLogWrite = " & If(r Is Nothing, "Nothing", r.Message))
        Console.WriteLine("== " & debugLog)
        Console.WriteLine(File.ReadAllText(debugLog))
        Console.WriteLine("== " & e.ErrLogLocation)
        Console.WriteLine(File.ReadAllText(e.ErrLogLocation))
    End Sub

    ''' <summary>E2 [LOGFILE] [SECONDS]: the error report dialog of a log file (default: the error log); returns when the window is closed, or after SECONDS.</summary>
    Public Sub E2(args As String())
        Dim e As Object = Create("TWO.ErrHandler.ErrHandler")
        Dim xml As String = If(args.Length > 0 AndAlso args(0) <> "", args(0), e.ErrLogLocation)
        Dim closer As New Timer With {.Interval = If(args.Length > 1, CInt(CDbl(args(1)) * 1000), Integer.MaxValue)}
        AddHandler closer.Tick, Sub() Application.OpenForms.Cast(Of Form)().ToList().ForEach(Sub(f) f.Close())
        closer.Start()
        Console.WriteLine("showing " & xml & "; close the window to end")
        e.ShowErrorReport(xml)
        closer.Dispose()
    End Sub

    ''' <summary>E3: opens the error log with the program associated with it.</summary>
    Public Sub E3(args As String())
        Dim e As Object = Create("TWO.ErrHandler.ErrHandler")
        Console.WriteLine("opening " & e.ErrLogLocation)
        e.OpenErrorLog()
    End Sub

End Module
