// Stand-in for Microsoft Report Viewer for Windows Forms (Microsoft.Reporting.WinForms, assembly
// Microsoft.ReportViewer.WinForms), which can't be had here. Only the members the parts call.
// A local report is an embedded RDL/RDLC definition; the viewer renders it as one grid per data
// set the definition names, filled from the data source of that name, with no report layout.
using System.Collections.ObjectModel;
using System.Linq;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using System.Xml.Linq;

namespace Microsoft.Reporting.WinForms
{
    public enum ProcessingMode
    {
        Local
    }

    public sealed class ReportDataSource
    {
        public ReportDataSource(string name, object dataSourceValue)
        {
            Name = name;
            Value = dataSourceValue;
        }

        public string Name { get; private set; }
        public object Value { get; private set; }
    }

    public sealed class ReportDataSourceCollection : Collection<ReportDataSource>
    {
    }

    public sealed class LocalReport
    {
        private string reportEmbeddedResource;
        private Assembly resourceAssembly;

        public LocalReport()
        {
            DataSources = new ReportDataSourceCollection();
        }

        /// <summary>Name of the report definition embedded in the assembly that sets it.</summary>
        public string ReportEmbeddedResource
        {
            get { return reportEmbeddedResource; }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set
            {
                reportEmbeddedResource = value;
                resourceAssembly = Assembly.GetCallingAssembly();
            }
        }

        public ReportDataSourceCollection DataSources { get; private set; }

        /// <summary>The names of the data sets in the report definition.</summary>
        internal string[] DataSetNames()
        {
            var stream = resourceAssembly == null ? null : resourceAssembly.GetManifestResourceStream(reportEmbeddedResource);
            if (stream == null)
                throw new System.InvalidOperationException("The report definition for report '" + reportEmbeddedResource + "' has not been specified.");
            using (stream)
                return XDocument.Load(stream).Descendants().Where(e => e.Name.LocalName == "DataSet")
                    .Select(e => (string)e.Attribute("Name")).ToArray();
        }
    }

    public class ReportViewer : UserControl
    {
        private readonly TabControl tabs = new TabControl { Dock = DockStyle.Fill };

        public ReportViewer()
        {
            LocalReport = new LocalReport();
            Controls.Add(tabs);
        }

        public ProcessingMode ProcessingMode { get; set; }

        public LocalReport LocalReport { get; private set; }

        /// <summary>Renders the report: a tab per data set, showing the data source of that name.</summary>
        public void RefreshReport()
        {
            tabs.TabPages.Clear();
            foreach (var name in LocalReport.DataSetNames())
            {
                var source = LocalReport.DataSources.FirstOrDefault(s => s.Name == name);
                var page = new TabPage(name);
                if (source == null)
                    page.Controls.Add(new Label { Dock = DockStyle.Fill, Text = "A data source instance has not been supplied for the data source '" + name + "'." });
                else
                    page.Controls.Add(new DataGridView { Dock = DockStyle.Fill, ReadOnly = true, DataSource = source.Value });
                tabs.TabPages.Add(page);
            }
        }
    }
}
