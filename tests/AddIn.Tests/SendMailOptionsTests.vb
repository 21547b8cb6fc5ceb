' Tests of ECRViewer2010: the mail options of a report export (M1).
Imports CrystalDecisions.Shared
Imports ECRViewer2010
Imports Xunit

Public Class SendMailOptionsTests

    <Fact>
    Public Sub M1_ListsAreSplitTrimmedAndJoined_CopyCarriesOnlyTheNamedFields()
        ' One instance is kept so the copy can be checked for the same reference.
        Dim disk As New DiskFileDestinationOptions
        Dim source As New SendMailOptions With {
            .Recipients = " a@x.com ;b@x.com ", .CarbonCopy = "c@x.com", .BlindCarbonCopy = "d@x.com; e@x.com",
            .Subject = "Report", .MailBodyMessage = "Body", .AutoSend = True, .EmailClient = 2, .ExportFormat = 5,
            .DiskOptions = disk, .DocumentID = "DOC1", .ControlID = "C1", .SaveToFile = True, .DebugFakeSend = True,
            .EmailSendLogLocation = "/tmp/send.log"}
        Assert.Equal("a@x.com;b@x.com", source.Recipients)
        Assert.Equal("d@x.com;e@x.com", source.BlindCarbonCopy)

        ' Presetting DocumentID and BlindCarbonCopy on the target shows which fields Copy leaves
        ' alone.
        Dim target As New SendMailOptions With {.DocumentID = "DOC2", .BlindCarbonCopy = "z@x.com"}
        source.Copy(target)

        Assert.Equal({"a@x.com;b@x.com", "c@x.com", "Report", "Body"}, {target.Recipients, target.CarbonCopy, target.Subject, target.MailBodyMessage})
        Assert.True(target.AutoSend)
        Assert.Equal(2, target.EmailClient)
        ' ExportFormat is compared as a Short.
        Assert.Equal(5S, target.ExportFormat)
        Assert.Same(disk, target.DiskOptions)
        ' The target keeps its own BCC and document ID. The fields below stay at their defaults
        ' rather than taking the source's values.
        Assert.Equal({"z@x.com", "DOC2"}, {target.BlindCarbonCopy, target.DocumentID})
        Assert.Null(target.ControlID)
        Assert.Null(target.EmailSendLogLocation)
        Assert.False(target.SaveToFile)
        Assert.False(target.DebugFakeSend)
    End Sub

    <Fact>
    Public Sub EmptyOrNothingListsAndNothingTextsReadBackAsEmpty()
        Dim opts As New SendMailOptions With {.Recipients = "a@x.com", .CarbonCopy = "b@x.com", .BlindCarbonCopy = "c@x.com"}
        opts.Recipients = Nothing
        opts.CarbonCopy = ""
        opts.BlindCarbonCopy = Nothing
        opts.Subject = Nothing
        opts.MailBodyMessage = Nothing
        ' Nothing or an empty string on a list, and Nothing on subject or body, all read back as
        ' "".
        Assert.Equal({"", "", "", "", ""}, {opts.Recipients, opts.CarbonCopy, opts.BlindCarbonCopy, opts.Subject, opts.MailBodyMessage})
    End Sub

End Class
