' The alsaZo jobs: A1 the XML error log, A2 the error report in the CRViewer form,
' A3 opening the log file. The classes are created by ProgId and called late-bound, as the host does.
Imports System.IO
Imports System.Windows.Forms

Public Module AlsaZoJobs

    ''' <summary>A1: helpVersion, ErrLogLocation, createTempDir, GPInit, two errors of two record types appended, GPHandleError, DebugLogWrite; prints the log file.</summary>
    Public Sub A1(args As String())
        Dim log As Object = Create("alsaZo.ErrHandler")
        Console.WriteLine("helpVersion = " & log.helpVersion())
        Console.WriteLine("ErrLogLocation = " & log.GPErrLogLocation)
        Console.WriteLine("createTempDir = " & log.createTempDir())
        log.GPInit()

        Dim e1 As Object = Create("alsaZo.ErrHandler")
        e1.RecordType = 1 : e1.DataLocation = "Invoice 1001" : e1.ErrorCategory = "Import" : e1.ErrCode = " 13 " : e1.RecordNumber = 7
        log.SetErrStatus(e1, 13, "Type mismatch")
        Console.WriteLine("AppendError = """ & log.AppendError(e1) & """")

        Dim e2 As Object = Create("alsaZo.ErrHandler")
        e2.RecordType = 2 : e2.ErrorCategory = "Vendor" : e2.ErrCode = "V100"
        log.SetErrStatus(e2, 5, "Vendor not found")
        log.GPAppendError(e2)
        Dump("second error", e2)
        Console.WriteLine("== " & log.GPErrLogLocation)
        Console.WriteLine(File.ReadAllText(log.GPErrLogLocation))

        ' GPHandleError only adds to the in-memory document.
        e2.RecordType = 3
        log.GPHandleError(e2)
        Console.WriteLine("== in memory after GPHandleError")
        Console.WriteLine(e2.MyXml.ToString())

        Dim debugLog = Path.Combine(Path.GetTempPath(), "alsaZo-debug.xml")
        File.Delete(debugLog)
        Dim r1 As Exception = log.DebugLogWrite("first line", debugLog)
        Dim r2 As Exception = log.DebugLogWrite("second line", debugLog)
        Console.WriteLine("DebugLogWrite = " & If(r1 Is Nothing, "Nothing", r1.Message) & ", then " & If(r2 Is Nothing, "Nothing", r2.Message))
        Console.WriteLine(File.ReadAllText(debugLog))
    End Sub

    ''' <summary>A2 [XMLFILE] [SECONDS]: the error report of a log file (default: the error log) and the report without data; waits until the windows are closed, or SECONDS.</summary>
    Public Sub A2(args As String())
        Dim log As Object = Create("alsaZo.ErrHandler")
        Dim xml As String = If(args.Length > 0, args(0), log.GPErrLogLocation)
        log.GPShowErrorReport(xml)
        log.ShowErrorReport()
        Console.WriteLine("showing " & xml & "; close the windows to end")
        Dim until = If(args.Length > 1, Now.AddSeconds(CDbl(args(1))), Date.MaxValue)
        Do While Application.OpenForms.Count > 0 AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
        Next
    End Sub

    ''' <summary>A3: opens the error log with the program associated with it.</summary>
    Public Sub A3(args As String())
        Dim log As Object = Create("alsaZo.ErrHandler")
        Console.WriteLine("opening " & log.GPErrLogLocation)
        Try
            log.openErrorLog()
            Console.WriteLine("opened")
        Catch ex As System.ComponentModel.Win32Exception
            ' Mono 6.8 starts a non-executable file itself and never falls back to xdg-open.
            Console.WriteLine("openErrorLog: " & ex.Message & " (Mono can't open a document with its associated program)")
        End Try
    End Sub

End Module
