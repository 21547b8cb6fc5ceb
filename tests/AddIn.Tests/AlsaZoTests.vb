' Tests of alsaZo: the XML error log (A1), DebugLogWrite, createTempDir and the report viewer (A2).
Imports System.IO
Imports System.Windows.Forms
Imports alsaZo
Imports CrystalDecisions.Windows.Forms
Imports Xunit

''' <summary>
''' Each test works through ErrHandler's shared members, and all but two of them use the shared
''' ErrLogLocation file. Those two write GUID-named files in the temp folder and delete them in
''' Finally, so they do not depend on what the shared log holds.
''' </summary>
Public Class AlsaZoTests

    ''' <summary>
    ''' The ErrCode is set with padding (" X1 "), and the test expects DataCode "X1" in the log, so
    ''' the padding must be trimmed on the way there.
    ''' </summary>
    Private Shared Function NewError(recordType As Integer, recordNumber As Integer, msg As String) As ErrHandler
        Dim e As New ErrHandler With {.RecordType = recordType, .RecordNumber = recordNumber, .ErrCode = " X1 "}
        Return ErrHandler.SetErrStatus(e, 13, msg)
    End Function

    <Fact>
    Public Sub A1_AppendError_GroupsErrorsByRecordTypeInTheLogFile()
        Dim host As New ErrHandler
        ' The test expects GPInit to leave no file at ErrLogLocation, so the first AppendError
        ' below is the one that creates it.
        host.GPInit()
        Assert.False(File.Exists(ErrHandler.ErrLogLocation))

        ' AppendError returns an empty string on success.
        Assert.Equal("", ErrHandler.AppendError(NewError(1, 7, "first")))
        Assert.True(File.Exists(host.GPErrLogLocation))
        ' Appends through the instance and through the shared member go into one document. Error
        ' "third" (type 1) joins the existing type-1 group instead of opening a new one.
        host.GPAppendError(NewError(2, 0, "second"))
        host.GPAppendError(NewError(1, 8, "third"))

        Dim root = XDocument.Load(ErrHandler.ErrLogLocation).Root
        Dim groups = root.Elements("RecordType").ToList()
        ' Groups appear in order of first use, one per record type, with no duplicates.
        Assert.Equal({"1", "2"}, groups.Select(Function(g) g.Attribute("ID").Value))
        Assert.Equal({"first", "third"}, groups(0).Elements("Error").Select(Function(x) x.Element("ErrMsg").Value))
        Assert.Equal("7", groups(0).Element("Error").Element("RecordNumber").Value)
        Assert.Equal("X1", groups(0).Element("Error").Element("DataCode").Value)
        ' A record number of 0 leaves out the RecordNumber element entirely.
        Assert.Null(groups(1).Element("Error").Element("RecordNumber"))
    End Sub

    <Fact>
    Public Sub A1_AMissingLogFolderIsMadeAgain()
        Dim folder = Path.GetDirectoryName(ErrHandler.ErrLogLocation)
        ' Deletes the whole folder recursively, so AppendError must rebuild both the folder and
        ' the file.
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Assert.Equal("", ErrHandler.AppendError(NewError(1, 7, "first")))
        Assert.Equal("first", XDocument.Load(ErrHandler.ErrLogLocation).Root.Element("RecordType").Element("Error").Element("ErrMsg").Value)
    End Sub

    <Fact>
    Public Sub DebugLogWrite_ReturnsSuccessWhenItCreatesTheFileAndNothingWhenItAppends()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".xml")
        Try
            Assert.Equal("Success", ErrHandler.DebugLogWrite("one", path).Message)
            ' The second call appends and returns Nothing. Its entries sit directly under the root
            ' as Error elements, not grouped by RecordType.
            Assert.Null(ErrHandler.DebugLogWrite("two", path))
            Assert.Equal({"one", "two"}, XDocument.Load(path).Root.Elements("Error").Select(Function(x) x.Element("ErrMsg").Value))
        Finally
            File.Delete(path)
        End Try
    End Sub

    <Fact>
    Public Sub CreateTempDir_CreatesTheFolderOfTheFileAndReturnsThePath()
        Assert.Equal(ErrHandler.ErrLogLocation, ErrHandler.createTempDir())
        Assert.True(Directory.Exists(Path.GetDirectoryName(ErrHandler.ErrLogLocation)))

        Dim dir = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Dim logFile = Path.Combine(dir, "log.xml")
        ' The path comes back unchanged. Directory.Delete without the recursive flag throws on a
        ' folder that is not empty, so the cleanup also shows that no file was made.
        Assert.Equal(logFile, ErrHandler.createTempDir(logFile))
        Assert.True(Directory.Exists(dir))
        Directory.Delete(dir)
    End Sub

    <Fact>
    Public Sub A2_ShowErrorReport_ShowsTheDataSetReadFromTheLogFile()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".xml")
        ' A log written by hand: one record type with errors "a" and "b".
        File.WriteAllText(path, "<root><RecordType ID=""1""><Error><ErrMsg>a</ErrMsg></Error><Error><ErrMsg>b</ErrMsg></Error></RecordType></root>")
        Try
            ErrHandler.ShowErrorReport(path)
            ' ShowErrorReport opens a CRViewer form, and the newest open one is taken.
            Dim form = Application.OpenForms.OfType(Of CRViewer)().Last()
            Dim viewer = form.Controls.OfType(Of CrystalReportViewer)().Single()
            Assert.IsType(Of XmlImportErrorLog)(viewer.ReportSource)
            ' Each tab page holds one DataGridView bound to a DataTable. The tables are expected
            ' as RecordType then Error, with rows in file order.
            Dim tables = viewer.Controls.OfType(Of TabControl)().Single().TabPages.Cast(Of TabPage)().
                Select(Function(p) DirectCast(p.Controls.OfType(Of DataGridView)().Single().DataSource, DataTable)).ToList()
            Assert.Equal({"RecordType", "Error"}, tables.Select(Function(t) t.TableName))
            Assert.Equal({"a", "b"}, tables(1).Rows.Cast(Of DataRow)().Select(Function(r) r("ErrMsg")))
            form.Close()
        Finally
            File.Delete(path)
        End Try
    End Sub

End Class
