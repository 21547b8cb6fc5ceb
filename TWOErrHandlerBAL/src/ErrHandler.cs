using System;
using System.IO;
using System.Reflection;
using System.Resources;
using System.Runtime.InteropServices;
using System.Xml.Linq;
using TWO.ErrHandler.BAL;

namespace TWO.ErrHandler
{
    /// <summary> One error's details and the xml log they are written to, grouped by RecordType.
    /// The host creates it by ProgId; the methods below hand it to ErrHelper. </summary>
    [ComVisible(true)]
    [Guid("67A8BEBF-E449-41D0-961A-66EFEB016079")]
    [ProgId("TWO.ErrHandler.ErrHandler")]
    [ClassInterface(ClassInterfaceType.AutoDual)]
    public class ErrHandler
    {
        public XDocument MyXml { get; set; }
        public int RecordType { get; set; }
        public string DataLocation { get; set; }
        public string ErrCode { get; set; }
        public int RecordNumber { get; set; }
        public string ErrorCategory { get; set; }
        public int ErrNumber { get; set; }
        public string ErrMsg { get; set; }

        /// <summary> The log file: the component's folder, a subfolder named after its product name, then the file name resource. </summary>
        public string ErrLogLocation
        {
            get
            {
                Assembly asm = Assembly.GetExecutingAssembly();
                string product = ((AssemblyProductAttribute)Attribute.GetCustomAttribute(asm, typeof(AssemblyProductAttribute))).Product;
                string fileName = new ResourceManager("TWO.ErrHandler.Properties.Resources", asm).GetString("xmlErrorLog");
                return Path.Combine(Path.GetDirectoryName(asm.Location), product, fileName);
            }
        }

        public ErrHandler Clone()
        {
            return (ErrHandler)MemberwiseClone();
        }

        /// <summary> Starts a fresh log. </summary>
        public void GPInit()
        {
            ErrHelper.Init(ErrLogLocation);
        }

        /// <summary> Adds the error to nErrCls.MyXml, under its RecordType. </summary>
        public void GPHandleError(ErrHandler nErrCls)
        {
            ErrHelper.HandleError(ref nErrCls);
        }

        /// <summary> Loads the log file, adds the error when nHandleErr is set, and writes it back. </summary>
        public void GPAppendError(ErrHandler nErrCls, bool nHandleErr)
        {
            ErrHelper.AppendError(ref nErrCls, nHandleErr);
        }

        public void ShowErrorReport(string xmlDataLocation)
        {
            ErrHelper.ShowErrorReport(xmlDataLocation);
        }

        public void OpenErrorLog()
        {
            ErrHelper.OpenErrorLog(this);
        }

        public Exception DebugLogWrite(string msg, string logFile)
        {
            ErrHandler myErr = this;
            return ErrHelper.DebugLogWrite(ref myErr, msg, logFile);
        }

        /// <summary> Returns a copy carrying the given number and message. </summary>
        public ErrHandler SetErrStatus(int errNumber, string errMsg)
        {
            ErrHandler myErr = this;
            return ErrHelper.SetErrStatus(ref myErr, errNumber, errMsg);
        }
    }
}
