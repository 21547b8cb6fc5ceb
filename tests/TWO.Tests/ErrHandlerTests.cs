/*
 * Tests ErrHandler's error log, an XML file at ErrLogLocation that groups errors under RecordType
 * elements, along with the report viewer and the call that opens the log. LogThreeErrors builds
 * the common scenario: GPInit clears any earlier log, then three handlers append in turn, so the
 * order of calls matters. The logging and opening tests work on the same ErrLogLocation, which is
 * one reason tests run one at a time. The viewer test closes the dialog from a timer, because
 * ShowErrorReport is treated as not returning while the form is open.
 */
using System;
using System.Data;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml.Linq;
using TWO.ErrHandler;
using TWO.ErrHandler.PAL;
using Xunit;

// The dialog tests open Windows Forms, which Mono does not run safely beside other test threads: one test at a time.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

public class ErrHandlerTests
{
    static ErrHandler NewError(int recordType, int number, string msg)
    {
        // ErrCode is padded with spaces. The log check in E1 expects it stored trimmed, as VCH-1.
        return new ErrHandler { RecordType = recordType, DataLocation = "PM10000", ErrorCategory = "Payables", ErrCode = " VCH-1 ", RecordNumber = 3, ErrNumber = number, ErrMsg = msg };
    }

    /// <summary> A fresh error log holding errors of record types 1, 2 and 1 again, each appended by its own handler. </summary>
    static ErrHandler LogThreeErrors()
    {
        var first = NewError(1, 90, "Vendor not found");
        // Only the first handler calls GPInit, so the later handlers must add to the file the
        // first append created rather than replace it.
        first.GPInit();
        first.GPAppendError(first, true);
        var second = NewError(2, 4, "No job lines");
        second.GPAppendError(second, true);
        var third = NewError(1, 5, "Duplicate voucher");
        third.GPAppendError(third, true);
        // The last handler is returned so callers can reach ErrLogLocation and show the log.
        return third;
    }

    [Fact]
    public void E1_LogsErrorsGroupedUnderTheirRecordType()
    {
        var e = new ErrHandler();
        Directory.CreateDirectory(Path.GetDirectoryName(e.ErrLogLocation));
        // A stale log holding record type 9, which must not survive the GPInit inside
        // LogThreeErrors.
        File.WriteAllText(e.ErrLogLocation, "<root><RecordType ID='9' Data='old' /></root>");

        LogThreeErrors();

        // GPInit dropped the old file; the first append made a fresh one and the others kept its entries.
        var groups = XDocument.Load(e.ErrLogLocation).Root.Elements("RecordType").ToList();
        // Record type 1 appears only once although two errors carry it, because the third append
        // joins the existing group in log order.
        Assert.Equal(new[] { "1", "2" }, groups.Select(g => (string)g.Attribute("ID")));
        Assert.Equal(new[] { "Vendor not found", "Duplicate voucher" }, groups[0].Elements("Error").Select(x => (string)x.Element("ErrMsg")));
        var error = groups[1].Element("Error");
        // DataLocation is stored once, as the group's Data attribute. The number, the trimmed code
        // and the record number sit in each Error element.
        Assert.Equal("4|VCH-1|3|PM10000", string.Join("|", (string)error.Element("ErrorNumber"), (string)error.Element("DataCode"), (string)error.Element("RecordNumber"), (string)groups[1].Attribute("Data")));
        // DebugLogWrite is expected to return null when it writes to a new path.
        Assert.Null(e.DebugLogWrite("done", Path.GetTempFileName() + ".xml"));
    }

    [Fact]
    public void E1_AMissingLogFolderIsMadeAgain()
    {
        var e = NewError(1, 90, "Vendor not found");
        var folder = Path.GetDirectoryName(e.ErrLogLocation);
        // Removing the whole folder checks that GPAppendError recreates the directory before it
        // writes.
        if (Directory.Exists(folder)) Directory.Delete(folder, true);
        e.GPAppendError(e, true);
        Assert.Equal("Vendor not found", (string)XDocument.Load(e.ErrLogLocation).Root.Element("RecordType").Element("Error").Element("ErrMsg"));
    }

    [Fact]
    public void SetErrStatus_ReturnsAChangedCloneAndLeavesTheOriginal()
    {
        var e = NewError(1, 90, "Vendor not found");
        var status = e.SetErrStatus(0, "2 records created.");
        Assert.NotSame(e, status);
        // The clone has the new number and message but keeps RecordType 1 from the original.
        Assert.Equal(new object[] { 0, "2 records created.", 1 }, new object[] { status.ErrNumber, status.ErrMsg, status.RecordType });
        Assert.Equal(new object[] { 90, "Vendor not found" }, new object[] { e.ErrNumber, e.ErrMsg });
    }

    [Fact]
    public void E2_TheLogsRecordViewRowsReachTheViewer()
    {
        var e = LogThreeErrors();
        DataTable recordView = null;
        // A Windows Forms timer fires on the message loop the viewer runs. It polls every 100 ms
        // until the form appears, then takes the RecordView table and closes the form so
        // ShowErrorReport can return.
        var closer = new Timer { Interval = 100 };
        closer.Tick += (s, a) =>
        {
            var form = Application.OpenForms.OfType<DravonixReportViewer>().FirstOrDefault();
            if (form == null) return;
            closer.Stop();
            // The finally block closes the form even if the lookup or cast fails, so a failure
            // cannot leave the test waiting on an open dialog.
            try { recordView = (DataTable)form.reportViewer1.LocalReport.DataSources.Single(d => d.Name == "RecordView").Value; }
            finally { form.Close(); }
        };
        closer.Start();
        e.ShowErrorReport(e.ErrLogLocation);
        closer.Dispose();

        // Rows follow the log's grouping, so both type 1 errors come before the type 2 error even
        // though it was logged second.
        Assert.Equal(new[] { "1|Vendor not found|90", "1|Duplicate voucher|5", "2|No job lines|4" },
            recordView.Rows.Cast<DataRow>().Select(r => r["ID"] + "|" + r["ErrMsg"] + "|" + r["ErrorNumber"]));
    }

    [Fact]
    public void E2_ALogWithNoRecordTypesIsRefused()
    {
        var log = Path.GetTempFileName();
        // Error elements sit directly under root with no RecordType wrapper, which is the shape
        // the report must refuse.
        File.WriteAllText(log, "<root><Error><ErrMsg>debug line</ErrMsg></Error><Error><ErrMsg>another</ErrMsg></Error></root>");
        var ex = Assert.ThrowsAny<Exception>(() => new ErrHandler().ShowErrorReport(log));
        Assert.StartsWith("No data found in error file", ex.Message);
    }

    [Fact]
    public void E3_OpenErrorLogStartsTheLogFile()
    {
        var e = new ErrHandler();
        e.GPInit();
        // Mono 6.8 starts a document only when the file is executable itself (its xdg-open fallback is
        // never reached), so the log here is a script that notes that it was started.
        var started = Path.GetTempFileName();
        File.WriteAllText(e.ErrLogLocation, "#!/bin/sh\necho started > '" + started + "'\n");
        Process.Start("chmod", "+x '" + e.ErrLogLocation + "'").WaitForExit();

        e.OpenErrorLog();

        // Waits up to about five seconds, 50 tries of 100 ms, for the script to write its marker,
        // since the script runs in a separate process.
        for (var i = 0; i < 50 && new FileInfo(started).Length == 0; i++) System.Threading.Thread.Sleep(100);
        Assert.Equal("started", File.ReadAllText(started).Trim());
    }
}
