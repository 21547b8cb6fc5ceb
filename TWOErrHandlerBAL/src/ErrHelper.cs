/*
 * Keeps an XML error log on disk and shows it as a report. Errors collect in the XDocument held in
 * the ErrHandler's MyXml. AppendError reloads the log file into it, HandleError files each error
 * under a RecordType element keyed by record type number, and WriteLog saves the document back to
 * ErrLogLocation. When the log file or its folder is missing, AppendError recreates the folder and
 * writes the in-memory document instead. DebugLogWrite keeps a separate flat debug log, and
 * ShowErrorReport reads a saved log into a DataSet and shows it in a modal report viewer.
 */
using System;
using System.Data;
using System.IO;
using System.Diagnostics;
using System.Linq;
using System.Windows.Forms;
using System.Xml.Linq;
using TWO.Shared;

namespace TWO.ErrHandler.BAL
{
    /// <summary>
    /// Every member is static and works on the ErrHandler or path passed in; the class holds no
    /// state of its own.
    /// </summary>
    internal static class ErrHelper
    {
        /// <summary> Initialize the drive for the error log files location </summary>
        /// <param name="logFile"></param>
        internal static void Init(string logFile) 
        {
            // Path.GetDirectoryName gives the folder part, e.g. Logs for Logs\err.xml, and
            // CreateDirectory also creates any missing parent folders.
            if (!Directory.Exists(Path.GetDirectoryName(logFile))) Directory.CreateDirectory(Path.GetDirectoryName(logFile));
            // Deleting an existing log means each call to Init starts that file from nothing, so
            // errors already in it are lost.
            if (File.Exists(logFile)) File.Delete(logFile);
        }

        /// <summary>
        /// MyXml is replaced by a fresh document with only a declaration and an empty root when it
        /// is null, has no root, or its root has no child elements; a document that already has
        /// children is left as it is.
        /// </summary>
        internal static void MyXmlCreateXmlIfXmlIsNull(ref ErrHandler myErr)
        {
            // Find the root node that is being written to....
            //     if none is found that node becomes the start of our xml log file....
            try
            {
                if (!myErr.MyXml.Root.HasElements)
                {
                    myErr.MyXml = new XDocument(new XDeclaration("1.0", "UTF-8", "yes"), new XElement("root"));

                }
            }
            catch (NullReferenceException)
            {
                // Reached when MyXml or its Root is null, because reading HasElements then throws.
                myErr.MyXml = new XDocument(new XDeclaration("1.0", "UTF-8", "yes"), new XElement("root"));
            }
        }

        /// <summary> Creates the directory that the error is to be saved at if it does not already exist. </summary>
        /// <param name="myErr"></param>
        /// <returns></returns>
        internal static string CreateTempDir(ref ErrHandler myErr)
        {
            // An existing log file implies its folder exists, so the path is returned without
            // touching the disk.
            if (!File.Exists(myErr.ErrLogLocation))
            {
                try
                {
                    // On success the log path is returned; if creating the folder throws, the
                    // exception message is returned in place of the path.
                    Directory.CreateDirectory(Path.GetDirectoryName(myErr.ErrLogLocation));
                    return myErr.ErrLogLocation;
                }
                catch(System.Exception ex)
                {
                    return ex.Message;
                }
            }
            else return myErr.ErrLogLocation;
        }

        /// <summary> This is where the child nodes are added to the parent RecordType note. </summary>
        /// <param name="myErr"></param>
        internal static void HandleError(ref ErrHandler myErr)
        {
            
            try
            {
                try
                {
                    // The root must exist before the lookups below, which call Descendants and
                    // Root.Add on MyXml.
                    if (!myErr.MyXml.Root.HasElements) MyXmlCreateXmlIfXmlIsNull(ref myErr);
                }
                catch(System.NullReferenceException)
                {
                    MyXmlCreateXmlIfXmlIsNull(ref myErr);
                }
                

                //Determine if there is an existing error group for a record type....
                int recordType = myErr.RecordType;
                // A RecordType group is added only when none has a matching ID attribute, so
                // errors of one type share a group. For example, two errors with RecordType 3 give
                // one RecordType ID="3" element holding two Error children. The Data attribute
                // comes from the error that creates the group and later errors do not change it. A
                // RecordType element without an ID attribute makes this lookup throw
                // NullReferenceException.
                if (myErr.MyXml.Descendants("RecordType").Where(r => r.Attribute("ID").Value == recordType.ToString()).Count() == 0)
                    myErr.MyXml.Root.Add(new XElement("RecordType", new XAttribute("ID", recordType.ToString()), new XAttribute("Data", myErr.DataLocation.IsNull(String.Empty))));

                // Each error becomes one Error element with ErrorCategory, ErrorNumber, ErrMsg,
                // DataCode and RecordNumber children; ShowErrorReport reads these names back as
                // columns.
                var errXml = new XElement("Error", new XElement("ErrorCategory", myErr.ErrorCategory.IsNull(String.Empty)), 
                                                   new XElement("ErrorNumber", myErr.ErrNumber.ToString()), 
                                                   new XElement("ErrMsg", myErr.ErrMsg.IsNull(String.Empty).Trim()),
                                                   new XElement("DataCode", myErr.ErrCode.IsNull(String.Empty).Trim())
                                                   );
                errXml.Add(new XElement("RecordNumber", myErr.RecordNumber));

                // The step above creates a group only when none exists, so this loop normally
                // finds exactly one RecordType element to add to.
                foreach (var item in myErr.MyXml.Descendants("RecordType").Where(r => r.Attribute("ID").Value == recordType.ToString()))
                {
                    item.Add(errXml);
                }
            }
            catch (System.Exception)
            {
                throw;
            }
        }

        /// <summary> Appends the error to the log. </summary>
        /// <param name="myErr"></param>
        /// <returns></returns>
        internal static string AppendError(ref ErrHandler myErr)
        {
            try
            {
                // This matters for the fallback below: if loading the file fails, MyXml keeps this
                // in-memory document, and that is what gets written.
                if (!myErr.MyXml.Root.HasElements) MyXmlCreateXmlIfXmlIsNull(ref myErr);
            }
            catch (NullReferenceException)
            {
                MyXmlCreateXmlIfXmlIsNull(ref myErr);
            }

            try
            {
                // Loading replaces MyXml with the file's contents, so the new error is appended
                // after every error already on disk.
                myErr.MyXml = XDocument.Load(myErr.ErrLogLocation);
                HandleError(ref myErr);
                WriteLog(myErr);
                // An empty string signals success; failures reach the caller as exceptions, not as
                // return values.
                return string.Empty;
            }
            catch (Exception e) when (e is FileNotFoundException || e is DirectoryNotFoundException)
            {//Try to recreate file.... are we getting paranoid?
                try
                {
                    // Init creates the missing folder. No file exists to delete here, since
                    // loading just failed. The error is then added to the in-memory document and
                    // saved as a new log.
                    ErrHelper.Init(myErr.ErrLogLocation);
                    HandleError(ref myErr);
                    WriteLog(myErr);
                    return string.Empty;
                }
                catch(System.Exception)
                {
                    throw;
                }
            }
            catch(System.Exception)
            {
                throw;
            }
        }

        /// <summary> Appends the error to the log. </summary>
        /// <param name="myErr"></param>
        /// <returns></returns>
        internal static string AppendError(ref ErrHandler myErr, bool handleError = false)
        {
            // A call that passes only myErr binds to the one-parameter overload above, because C#
            // prefers the candidate that needs no default argument. This overload runs only when
            // handleError is passed explicitly; with false, it just saves the loaded log again
            // unchanged.
            try
            {
                if (!myErr.MyXml.Root.HasElements) MyXmlCreateXmlIfXmlIsNull(ref myErr);
            }
            catch (NullReferenceException)
            {
                MyXmlCreateXmlIfXmlIsNull(ref myErr);
            }

            try
            {
                myErr.MyXml = XDocument.Load(myErr.ErrLogLocation);
                if (handleError)
                    HandleError(ref myErr);
                WriteLog(myErr);
                return string.Empty;
            }
            catch (Exception e) when (e is FileNotFoundException || e is DirectoryNotFoundException)
            {
                try
                {
                    ErrHelper.Init(myErr.ErrLogLocation);
                    // Unlike the one-parameter overload, this path checks MyXml again after Init,
                    // so an in-memory document without errors is reset to an empty root before
                    // saving.
                    MyXmlCreateXmlIfXmlIsNull(ref myErr);
                    if (handleError)
                        HandleError(ref myErr);                                        
                    WriteLog(myErr);
                    return string.Empty;
                }
                catch (System.Exception)
                {
                    throw;
                }
            }
            catch (System.Exception)
            {
                throw;
            }
        }

        /// <summary> Writes a status to a debugging xml log file. </summary>
        /// <param name="myErr">ErrHandler</param>
        /// <param name="msg">Message to write.</param>
        /// <param name="logFile">Debugging log location.</param>
        internal static System.Exception DebugLogWrite(ref ErrHandler myErr, string msg, string logFile)
        {
            try
            {
                // Unlike the error log, this log is flat: each message is a direct child of root,
                // with no RecordType grouping.
                myErr.MyXml = XDocument.Load(logFile);
                // Time is the TimeSpan since midnight, e.g. 14:05:09.1234567, while Date is the
                // full local timestamp in the current culture's format.
                var newMsg = new XElement("Error", new XElement("ErrMsg", msg.Trim()), new XElement("Time", DateTime.Now.TimeOfDay.ToString()), new XElement("Date", DateTime.Now.ToString()));
                myErr.MyXml.Root.Add(newMsg);
                myErr.MyXml.Save(logFile);
                // Null means success; failures are rethrown rather than returned.
                return null;
            }
            catch (FileNotFoundException)
            {//Try to recreate file.... are we getting paranoid?
                try
                {
                    // Only a missing file is handled: a new document is started and saved to
                    // logFile, so logFile's folder must already exist.
                    myErr.MyXml = new XDocument(new XDeclaration("1.0", "UTF-8", "yes"), new XElement("root"));

                    var newMsg = new XElement("Error", new XElement("ErrMsg", msg.Trim()), new XElement("Time", DateTime.Now.TimeOfDay.ToString()), new XElement("Date", DateTime.Now.ToString()));
                    myErr.MyXml.Root.Add(newMsg);
                    myErr.MyXml.Save(logFile);
                    return null;
                }
                catch (System.Exception)
                {
                    throw;
                }
            }
            catch (System.Exception)
            {
                throw;
            }
        }

        /// <summary> Sets the error variables to the current error status.  </summary>
        /// <param name="myErr"></param>
        /// <param name="errNumber"></param>
        /// <param name="errMsg"></param>
        /// <returns></returns>
        internal static ErrHandler SetErrStatus(ref ErrHandler myErr, int errNumber, string errMsg)
        {
            // The new number and message are set on the object returned by Clone, and that object
            // is returned; myErr is not reassigned even though it is passed by ref.
            var myErrClone = myErr.Clone();
            myErrClone.ErrNumber = errNumber;
            myErrClone.ErrMsg = errMsg;
            return myErrClone;
        }

        /// <summary> Writes the xml object log to the designated spot. </summary>
        /// <param name="myErr"></param>
        /// <returns></returns>
        internal static void WriteLog(ErrHandler myErr)
        {
            try
            {
                // CreateTempDir makes sure the log's folder exists before Save, which would
                // otherwise throw DirectoryNotFoundException.
                if (!string.IsNullOrEmpty(ErrHelper.CreateTempDir(ref myErr)))
                {
                    myErr.MyXml.Save(myErr.ErrLogLocation);
                }
            }
            catch (System.Exception)
            {
                throw;
            }
        }

        /// <summary> Opens the error log if we want to see the errors. </summary>
        /// <param name="myErr"></param>
        internal static void OpenErrorLog(ErrHandler myErr)
        {
            // A null or empty location is skipped; otherwise the log path is handed to
            // Process.Start to open it.
            if (!string.IsNullOrEmpty(myErr.ErrLogLocation)) Process.Start(myErr.ErrLogLocation);
        }


        /// <summary> Shows a report of the error data in the xml log. </summary>
        /// <param name="xmlDataLocation">Xml error log location.</param>
        internal static void ShowErrorReport( string xmlDataLocation)
        {
            DataSet ds;
            try
            {
                ds = new DataSet();
                // ReadXml infers the tables from the nesting HandleError writes: a RecordType
                // table from the RecordType elements and their attributes, and an Error table tied
                // to it by the relation RecordType_Error.
                ds.ReadXml(xmlDataLocation);


                // The report is shown only when at least one RecordType row exists; otherwise an
                // exception is thrown.
                if (ds.Tables.Contains("RecordType") && (from row in ds.Tables["RecordType"].AsEnumerable() select row).Count() != 0)
                {

                    // The BindingSource wraps the whole DataSet and is given to the report as
                    // XmlErrorDataSet.
                    BindingSource bindingSrcRecordType = new BindingSource();
                    bindingSrcRecordType.DataSource = ds;
                    // RecordView flattens parent and child into one row per error. For example, a
                    // record type with two errors gives two rows sharing the same ID and Data, and
                    // a record type with no errors gives none.
                    ds.Tables.Add(new DataTable("RecordView"));
                    ds.Tables["RecordView"].Columns.Add(new DataColumn("RecordType_ID", typeof(int)));
                    ds.Tables["RecordView"].Columns.Add(new DataColumn("ID", typeof(string)));
                    ds.Tables["RecordView"].Columns.Add(new DataColumn("Data", typeof(string)));
                    ds.Tables["RecordView"].Columns.Add(new DataColumn("RecordNumber", typeof(string)));
                    ds.Tables["RecordView"].Columns.Add(new DataColumn("ErrorCategory", typeof(string)));
                    ds.Tables["RecordView"].Columns.Add(new DataColumn("ErrMsg", typeof(string)));
                    ds.Tables["RecordView"].Columns.Add(new DataColumn("DataCode", typeof(string)));
                    ds.Tables["RecordView"].Columns.Add(new DataColumn("ErrorNumber", typeof(string)));

                    foreach (DataRow dr in ds.Tables["RecordType"].Rows)
                    {

                        foreach (DataRow row in dr.GetChildRows("RecordType_Error"))
                        {
                            // Values are placed by position, so their order must match the column
                            // order added above.
                            ds.Tables["RecordView"].Rows.Add(new object[] { dr["RecordType_ID"], dr["ID"], dr["Data"], row["RecordNumber"], row["ErrorCategory"], row["ErrMsg"], row["DataCode"], row["ErrorNumber"] });
                        }
                    }

                    PAL.DravonixReportViewer errRep = new PAL.DravonixReportViewer();
                    errRep.reportViewer1.ProcessingMode = Microsoft.Reporting.WinForms.ProcessingMode.Local;
                    // The report definition is read from an embedded resource, so this string must
                    // match the resource's full name in the assembly.
                    errRep.reportViewer1.LocalReport.ReportEmbeddedResource = "TWO.ErrHandler.RAL.XmlErrorLog.rdlc";


                    Microsoft.Reporting.WinForms.ReportDataSource datasource = new Microsoft.Reporting.WinForms.ReportDataSource("XmlErrorDataSet", bindingSrcRecordType);
                    // Clearing first leaves only the sources added here, and each source name must
                    // match a dataset name the report definition uses.
                    errRep.reportViewer1.LocalReport.DataSources.Clear();
                    errRep.reportViewer1.LocalReport.DataSources.Add(datasource);
                    errRep.reportViewer1.LocalReport.DataSources.Add(new Microsoft.Reporting.WinForms.ReportDataSource("Error", ds.Tables["Error"]));                    
                    errRep.reportViewer1.LocalReport.DataSources.Add(new Microsoft.Reporting.WinForms.ReportDataSource("RecordType", ds.Tables["RecordType"]));
                    errRep.reportViewer1.LocalReport.DataSources.Add(new Microsoft.Reporting.WinForms.ReportDataSource("RecordView", ds.Tables["RecordView"]));
                    errRep.reportViewer1.RefreshReport();
                    // ShowDialog blocks until the viewer window is closed.
                    errRep.ShowDialog();

                }
                else throw new Exception("No data found in error file.  Yet error report was invoked.");
            }
            catch (System.Exception)
            {
                throw;
            }
        }
    }

    /// <summary>
    /// Holds a report title; ReportTitle reads and writes the private title field with no checks.
    /// </summary>
    public class ReportInfo
    {
        private string title;

        public string ReportTitle { get { return title; } set { this.title = value; } }
    }
}
