// Stand-in for the Crystal Reports runtime (CrystalDecisions.CrystalReports.Engine,
// CrystalDecisions.Shared and CrystalDecisions.Windows.Forms), which can't be had here.
// Only the members the parts call. A report holds the DataSet given to SetDataSource; the
// viewer renders a report as one grid per data table, with no report layout.
using System.Data;
using System.Windows.Forms;

namespace CrystalDecisions.CrystalReports.Engine
{
    public class ReportDocument
    {
        internal DataSet DataSet;

        public void SetDataSource(DataSet dataSet)
        {
            DataSet = dataSet;
        }
    }

    /// <summary>Base class of the report classes generated next to a report file.</summary>
    public class ReportClass : ReportDocument
    {
    }
}

namespace CrystalDecisions.Shared
{
    /// <summary>Where an export goes on disk; the parts only hold it.</summary>
    public class DiskFileDestinationOptions
    {
    }
}

namespace CrystalDecisions.Windows.Forms
{
    using CrystalDecisions.CrystalReports.Engine;

    public class CrystalReportViewer : UserControl
    {
        private object reportSource;

        public int ActiveViewIndex { get; set; }
        public string SelectionFormula { get; set; }
        public string ViewTimeSelectionFormula { get; set; }

        /// <summary>The report to show; setting it shows one tab per table of the report's data.</summary>
        public object ReportSource
        {
            get { return reportSource; }
            set
            {
                reportSource = value;
                Controls.Clear();
                var data = (value as ReportDocument)?.DataSet;
                if (data == null) return;
                var tabs = new TabControl { Dock = DockStyle.Fill };
                foreach (DataTable table in data.Tables)
                {
                    var page = new TabPage(table.TableName);
                    page.Controls.Add(new DataGridView { Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false, DataSource = table });
                    tabs.TabPages.Add(page);
                }
                Controls.Add(tabs);
            }
        }
    }
}
