''' <summary>
''' Records errors as XML and keeps them in a log file beside the running assembly. A caller fills
''' an instance's error properties, then AppendError loads the log file into MyXml. HandleError
''' files the entry under a RecordType element keyed by the RecordType number, and writeErrLog makes
''' sure the folder exists before saving the document back. When the file or its folder is missing,
''' init and myXmlCreateIfXmlIsNull start a fresh document instead. DebugLogWrite keeps a separate
''' flat log at a given path, ShowErrorReport passes a log's XML to a report viewer, and the
''' GP-prefixed instance members forward to the shared ones for COM callers.
''' </summary>
<ComClass()> _
Public Class ErrHandler

    ' A creatable COM class must have a Public Sub New() 
    ' with no parameters, otherwise, the class will not be 
    ' registered in the COM registry and cannot be created 
    ' via CreateObject.
    Public Sub New()
        MyBase.New()
    End Sub


    ''' <summary>
    ''' Builds the path from three parts: the executing assembly's folder, a subfolder named after
    ''' the product, and the file name held in the xmlErrorLog resource. For example, an assembly in
    ''' bin with product P gives bin\P\ followed by that file name. Every load and save of the error
    ''' log uses this path.
    ''' </summary>
    Public Shared ReadOnly Property ErrLogLocation() As String
        Get
            Dim asm As System.Reflection.Assembly
            asm = System.Reflection.Assembly.GetExecutingAssembly
            Dim logDir As String = System.IO.Path.GetDirectoryName(asm.Location)
            logDir = logDir & "\" & My.Application.Info.ProductName
            Return System.IO.Path.Combine(logDir, My.Resources.xmlErrorLog)
        End Get
    End Property

    ''' <summary>
    ''' Backing fields for the error details that HandleError copies into one Error element;
    ''' _dataCode is exposed as ErrCode.
    ''' </summary>
    Private _errorNumber As Int32
    Private _errorMsg As String
    Private _myxml As XDocument
    Private _recordType As Int32
    Private _errorCategory As String
    Private _dataCode As String
    Private _recordNumber As Int32

#Region "properties"
    ''' <summary>
    ''' HandleError writes this as the Data attribute of a newly created RecordType element and
    ''' leaves the attribute out when the value is Nothing.
    ''' </summary>
    Private _datalocation As String
    Public Property ImportID() As String
        Get
            Return _importid
        End Get
        Set(ByVal Value As String)
            _importid = Value
        End Set
    End Property
#Region "private"
    Private _importid As String
#End Region
    Public Property DataLocation() As String
        Get
            Return _datalocation
        End Get
        Set(ByVal Value As String)
            _datalocation = Value
        End Set
    End Property
#End Region

    Public Property ErrNumber() As Int32
        Get
            Return _errorNumber
        End Get
        Set(ByVal Value As Int32)
            _errorNumber = Value
        End Set
    End Property

    Public Property ErrMsg() As String
        Get
            Return _errorMsg
        End Get
        Set(ByVal Value As String)
            _errorMsg = Value
        End Set
    End Property

    ''' <summary>
    ''' The in-memory log document; AppendError replaces it with the file's contents before each
    ''' entry is added.
    ''' </summary>
    Public Property MyXml() As XDocument
        Get
            Return _myxml
        End Get
        Set(ByVal Value As XDocument)
            _myxml = Value
        End Set
    End Property

    Public Property RecordType() As Int32
        Get
            Return _recordType
        End Get
        Set(ByVal Value As Int32)
            _recordType = Value
        End Set
    End Property

    Public Property ErrorCategory() As String
        Get
            Return _errorCategory
        End Get
        Set(ByVal Value As String)
            _errorCategory = Value
        End Set
    End Property

    Public Property ErrCode() As String
        Get
            Return _dataCode
        End Get
        Set(ByVal Value As String)
            _dataCode = Value
        End Set
    End Property

    ''' <summary>
    ''' Zero means no record number, and HandleError then omits the RecordNumber element.
    ''' </summary>
    Public Property RecordNumber() As Int32
        Get
            Return _recordNumber
        End Get
        Set(ByVal Value As Int32)
            _recordNumber = Value
        End Set
    End Property

    ''' <summary>
    ''' Shared members are not exposed on the COM class interface, so this instance property gives
    ''' COM clients the path.
    ''' </summary>
    Public ReadOnly Property GPErrLogLocation() As String
        Get
            Return ErrLogLocation
        End Get
    End Property

    Public Function helpVersion() As String
        Dim asm As System.Reflection.Assembly = _
          System.Reflection.Assembly.GetExecutingAssembly()
        Dim asmName As System.Reflection.AssemblyName = asm.GetName()
        Dim ver As Version = asmName.Version
        Return String.Format("Dll Version {0}.{1:00}.{2}.{3}", _
             ver.Major, ver.Minor, ver.Build, ver.Revision)
    End Function
    ''' <summary>
    ''' Deletes the log file if it is present, so the next save starts a new log.
    ''' </summary>
    Public Shared Sub init()
        Dim logFile As String

        logFile = ErrLogLocation
        Dim fs As Microsoft.VisualBasic.MyServices.FileSystemProxy
        fs = My.Computer.FileSystem
        If (fs.FileExists(logFile)) Then
            fs.DeleteFile(logFile)
        End If

    End Sub
    ''' <summary>
    ''' Replaces MyXml with a new document holding an empty root element in three cases: MyXml is
    ''' Nothing, it has no root, or its root has no child elements. A document that already has
    ''' entries is left untouched. The first two cases raise a NullReferenceException on the Root
    ''' access and get a declaration with utf-16 and standalone yes; the last gets only version 1.0.
    ''' </summary>
    Public Shared Sub myXmlCreateIfXmlIsNull(ByRef myErr As ErrHandler)
        'this should be the only place that the MyXml is created.

        '10/29/13
        Dim ns As XNamespace

        Dim MyNewXml As XDocument = Nothing

        Dim xRoot As XElement
        'google for System.Xml.Linq[XDocument].Root Property
        ns = ""
        Dim xRootName As XName
        xRootName = ns.GetName("root")
        Try
            ' HasElements is Boolean, so comparing it with 0 is true when it is False.
            If myErr.MyXml.Root.HasElements = 0 Then
                MyNewXml = New XDocument(New XDeclaration("1.0", Nothing, Nothing))
                xRoot = New XElement(xRootName)
                ' Adding an empty string gives the root empty content, so it is saved as a start
                ' and end tag pair rather than a self-closing element.
                xRoot.Add("")
                MyNewXml.Add(xRoot)
                myErr.MyXml = MyNewXml
            End If
        Catch ex As System.NullReferenceException
            MyNewXml = New XDocument(New XDeclaration("1.0", "utf-16", "yes"))
            xRoot = New XElement(xRootName)
            xRoot.Add("")
            MyNewXml.Add(xRoot)
            myErr.MyXml = MyNewXml
        End Try

    End Sub

    ''' <summary>
    ''' Returns the log path once its folder exists. If creating the folder throws, it returns the
    ''' VB error number converted to a string.
    ''' </summary>
    Public Shared Function createTempDir() As String
        'returns the path upon success, ErrCode upon failure

        Dim logFile As String

        Dim fs As Microsoft.VisualBasic.MyServices.FileSystemProxy

        fs = My.Computer.FileSystem

        logFile = ErrLogLocation

        If (fs.DirectoryExists(IO.Path.GetDirectoryName(logFile))) <> True Then

            Try
                fs.CreateDirectory(IO.Path.GetDirectoryName(logFile))
                Return logFile
            Catch ex As Exception
                Return Err.Number
            End Try
        Else
            Return logFile
        End If


    End Function
    ''' <summary>
    ''' nDirectory is treated as a file path, and only its parent folder is created, so a\b\log.xml
    ''' makes sure a\b exists.
    ''' </summary>
    Public Shared Function createTempDir(ByVal nDirectory) As String
        'returns the path upon success, ErrCode upon failure
        If (My.Computer.FileSystem.DirectoryExists(IO.Path.GetDirectoryName(nDirectory))) <> True Then

            Try
                My.Computer.FileSystem.CreateDirectory(IO.Path.GetDirectoryName(nDirectory))
                Return nDirectory
            Catch ex As Exception
                Return Err.Number
            End Try
        Else
            Return nDirectory
        End If


    End Function

    ''' <summary>
    ''' Works on MyXml only and saves nothing itself.
    ''' </summary>
    Public Shared Sub HandleError(ByRef myErr As ErrHandler)
        ' myErr.ErrCode 13  let us name it the UserError Code.
        ' myErr.ErrMsg "Type mismatch" let us name it the UserError Message

        Dim ns As XNamespace

        Dim RecordType As XName
        ns = ""
        RecordType = ns.GetName("RecordType")

        Dim ID As XName
        ID = ns.GetName("ID")
        Dim Data As XName
        Data = ns.GetName("Data")

        Dim EName As XName
        EName = ns.GetName("Error")
        Dim ErrorCategory As XName
        ErrorCategory = ns.GetName("ErrorCategory")
        Dim ErrorNumber As XName
        ErrorNumber = ns.GetName("ErrorNumber")

        Dim ErrMsg As XName
        ErrMsg = ns.GetName("ErrMsg")
        Dim DataCode As XName
        DataCode = ns.GetName("DataCode")
        Dim RecordNumber As XName
        RecordNumber = ns.GetName("RecordNumber")


        With myErr
            Try
                If .MyXml.Root.HasElements = 0 Then
                    myXmlCreateIfXmlIsNull(myErr)
                End If
            Catch ex As System.NullReferenceException
                myXmlCreateIfXmlIsNull(myErr)
            End Try

            ' Create an IEnumerable(Of XElement) to hold the query.
            Dim q1 = From recordTypeElement In .MyXml.Descendants(RecordType)
                 Where recordTypeElement.Attribute(ID) = .RecordType.ToString

            ' If the record type is not found, enter it.
            If q1.Count() = 0 Then

                ' Add ignores a Nothing argument, so without DataLocation the element carries only
                ' ID; for RecordType 3 this adds <RecordType ID="3"> under root.
                .MyXml.Root.Add( _
            New XElement(RecordType, _
                New XAttribute(ID, .RecordType), _
                If(.DataLocation IsNot Nothing, New XAttribute(Data, .DataLocation), Nothing), _
                ""))

            End If

            'now create the Error Msg and enter it into the xml.
            Dim ErrElement As New XElement(EName)
            ' Trim turns a Nothing message or code into an empty string, so both child elements
            ' are always written.
            ErrElement.Add( _
                New XElement(ErrorCategory, .ErrorCategory), _
            New XElement(ErrorNumber, .ErrNumber.ToString), _
            New XElement(ErrMsg, Trim(.ErrMsg)), _
            New XElement(DataCode, Trim(.ErrCode)))

            With ErrElement
                If Not myErr.RecordNumber = 0 Then
                    .Add(New XElement(RecordNumber, (myErr.RecordNumber)))
                End If
            End With

            ' This query runs again after the possible insert, so it also finds a RecordType
            ' element created just above. If several elements share the ID, each one receives the
            ' Error element, because LINQ to XML adds a copy when an element already has a parent.
            Dim q2 = From recordTypeElement In .MyXml.Descendants(RecordType)
                 Where recordTypeElement.Attribute(ID) = .RecordType.ToString
            For Each x In q2
                x.Add(ErrElement)

            Next


        End With


    End Sub
    ''' <summary>
    ''' Returns an empty string on success, or the message of the exception that stopped the write.
    ''' The stored file is reloaded first, so entries from earlier calls are kept.
    ''' </summary>
    Public Shared Function AppendError(ByRef myErr As ErrHandler) As String
        With myErr
            ' Makes sure MyXml is usable for the fallback below, where the load fails and the
            ' caller's document stays in place.
            Try
                If .MyXml.Root.HasElements = 0 Then
                    myXmlCreateIfXmlIsNull(myErr)
                End If
            Catch ex As System.NullReferenceException
                myXmlCreateIfXmlIsNull(myErr)
            End Try

            Try
                Dim MyNewXml As XDocument
                MyNewXml = XDocument.Load(ErrLogLocation)
                .MyXml = MyNewXml
                HandleError(myErr)
                writeErrLog(.MyXml)
            Catch ex2 As Exception When TypeOf ex2 Is System.IO.FileNotFoundException OrElse TypeOf ex2 Is System.IO.DirectoryNotFoundException
                Try
                    init()
                    myXmlCreateIfXmlIsNull(myErr)
                    HandleError(myErr)
                    writeErrLog(.MyXml)
                Catch ex3 As Exception
                    Return ex3.Message
                End Try
            Catch ex4 As Exception

                Return ex4.Message
            End Try

        End With
        Return ""
    End Function


    ''' <summary>
    ''' With nHandleErr False no entry is added: the loaded log is saved back as it is, or an empty
    ''' log is written when the file is missing.
    ''' </summary>
    Public Shared Function AppendError(ByRef myErr As ErrHandler, ByVal nHandleErr As Boolean) As String
        With myErr
            Try
                If .MyXml.Root.HasElements = 0 Then
                    myXmlCreateIfXmlIsNull(myErr)
                End If
            Catch ex As System.NullReferenceException
                myXmlCreateIfXmlIsNull(myErr)
            End Try

            Try
                Dim MyNewXml As XDocument
                MyNewXml = XDocument.Load(ErrLogLocation)
                .MyXml = MyNewXml
                If nHandleErr Then
                    HandleError(myErr)
                End If

                writeErrLog(.MyXml)

            Catch ex2 As Exception When TypeOf ex2 Is System.IO.FileNotFoundException OrElse TypeOf ex2 Is System.IO.DirectoryNotFoundException
                Try
                    init()
                    myXmlCreateIfXmlIsNull(myErr)
                    If nHandleErr Then
                        HandleError(myErr)
                    End If
                    writeErrLog(.MyXml)
                Catch ex3 As Exception
                    Return ex3.Message
                End Try
            Catch ex4 As Exception

                Return ex4.Message
            End Try

        End With
        Return ""
    End Function

    ''' <summary>
    ''' Appends an Error element holding the message, the time of day and the full current date and
    ''' time to the XML file at nDirectory, which is used as a file path. It returns Nothing when an
    ''' existing file was updated and an exception otherwise.
    ''' </summary>
    Public Shared Function DebugLogWrite(ByVal nMsg As String, ByVal nDirectory As String) As Exception
        Dim ns As XNamespace

        Dim EName As XName
        ns = ""
        EName = ns.GetName("Error")
        Dim ErrMsg As XName
        ErrMsg = ns.GetName("ErrMsg")

        Dim ErrTime As XName
        ErrTime = ns.GetName("Time")
        Dim ErrDate As XName
        ErrDate = ns.GetName("Date")
        Dim RootEName As XName
        RootEName = ns.GetName("root")

        Try
            Dim Doc As XDocument
            Doc = XDocument.Load(nDirectory)

            Dim ErrElement As New XElement(EName)
            ErrElement.Add( _
                New XElement(ErrMsg, nMsg), _
                New XElement(ErrTime, (Now.TimeOfDay).ToString), _
                New XElement(ErrDate, (Now).ToString))

            Doc.Root.Add(ErrElement)
            Doc.Save(nDirectory)

            Return Nothing
        Catch ex1 As System.IO.FileNotFoundException
            'If the file is not found, a new log file is created here.
            Try
                Dim MyNewXml As XDocument

                MyNewXml = New XDocument(New XDeclaration("1.0", Nothing, Nothing))


                Dim rootElement As New XElement(RootEName)
                rootElement.Add("")
                MyNewXml.Add(rootElement)

                Dim ErrElement As New XElement(EName)
                ErrElement.Add( _
                    New XElement(ErrMsg, nMsg), _
                    New XElement(ErrTime, (Now.TimeOfDay).ToString), _
                    New XElement(ErrDate, (Now).ToString))

                MyNewXml.Root.Add(ErrElement)
                MyNewXml.Save(nDirectory)

                ' After a new file is saved, this exception is caught just below and returned with
                ' the Message "Success", which tells a created log apart from an appended one.
                Throw New Exception("Success")

            Catch ex2 As Exception
                Return ex2
            End Try

        Catch ex3 As Exception
            ' Any other failure is returned without creating a file. This includes a missing
            ' folder, because DirectoryNotFoundException is not a FileNotFoundException.
            Return ex3
        End Try


    End Function
    ''' <summary>
    ''' Sets the number and message on the given instance and returns that same instance, so the
    ''' call can be used inline.
    ''' </summary>
    Public Shared Function SetErrStatus(ByRef retErrCls As ErrHandler, ByVal nErrNumber As Int32, ByVal nErrMsg As String) As ErrHandler
        retErrCls.ErrNumber = nErrNumber
        retErrCls.ErrMsg = nErrMsg
        Return retErrCls
    End Function


    ''' <summary>
    ''' Returns 0 when the save completes, since no value is assigned, and the VB error number if
    ''' anything throws.
    ''' </summary>
    Public Shared Function writeErrLog(ByRef myXml As XDocument) As Integer
        Dim errlog As String
        Try
            Dim tempDir = createTempDir()
            If Not String.IsNullOrEmpty(tempDir) Then
                errlog = ErrLogLocation
                myXml.Save(errlog)
            End If
        Catch ex As Exception
            Return Err.Number
        End Try

    End Function


    Public Shared Sub ShowErrorReport()
        Dim CRv As New CRViewer
        CRv.Reportsource = New XmlImportErrorLog
        CRv.rptShow()


    End Sub
    ''' <summary>
    ''' Reads the XML log into a DataSet, whose tables are inferred from the element structure, and
    ''' sets it as the report's data source before showing the viewer.
    ''' </summary>
    Public Shared Sub ShowErrorReport(ByVal XmlDataLocation As String)

        Dim CRv As New CRViewer
        Dim CrXmlImportErrorLog As New XmlImportErrorLog



        'read the xml file into a dataset
        Dim ds As New System.Data.DataSet
        ds.ReadXml(XmlDataLocation)


        'load the viewer
        CrXmlImportErrorLog.SetDataSource(ds)
        CRv.CrystalReportViewer1.ReportSource = CrXmlImportErrorLog
        CRv.Show()
        CRv.Refresh()

    End Sub
    Public Sub openErrorLog()
        If ErrLogLocation <> Nothing Then
            ' For a file path, Process.Start opens the file in the program that the shell
            ' associates with its extension.
            Process.Start(ErrLogLocation)
        End If
    End Sub


    ''' <summary>
    ''' Instance wrappers that let COM clients reach the shared methods; the message returned by
    ''' AppendError is discarded here.
    ''' </summary>
    Public Sub GPShowErrorReport(ByVal XmlDataLocation As String)
        ShowErrorReport(XmlDataLocation)

    End Sub
    Public Sub GPHandleError(ByVal nErrCls As ErrHandler)
        HandleError(nErrCls)

    End Sub
    Public Sub GPAppendError(ByVal nErrCls As ErrHandler)
        AppendError(nErrCls)

    End Sub
    Public Sub GPInit()
        init()
    End Sub
End Class
