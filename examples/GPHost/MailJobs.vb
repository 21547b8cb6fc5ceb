' The ECRViewer2010 job: M1 the mail options of a report export.

Public Module MailJobs

    ''' <summary>M1 [TO [CC [BCC [SUBJECT [BODY]]]]]: sets the ";" lists, subject and body, copies them to a second SendMailOptions, prints both.</summary>
    Public Sub M1(args As String())
        Dim a = args.Concat({"ap@example.com; controller@example.com ", "audit@example.com ; tax@example.com", " archive@example.com", "Payables error report", "The report of today's import is attached."}.Skip(args.Length)).ToArray()
        Dim opts As Object = Create("ECRViewer2010.SendMailOptions")
        opts.Recipients = a(0)
        opts.CarbonCopy = a(1)
        opts.BlindCarbonCopy = a(2)
        opts.Subject = a(3)
        opts.MailBodyMessage = a(4)
        opts.AutoSend = True
        opts.ExportFormat = 5
        opts.DocumentID = "INV1001"

        Dim target As Object = Create("ECRViewer2010.SendMailOptions")
        target.DocumentID = "INV2002"
        opts.Copy(target)
        Dump("SendMailOptions", opts)
        Dump("Copy", target)
    End Sub

End Module
