using System.Windows.Forms;

namespace TWO.ErrHandler.PAL
{
    /// <summary> The error report dialog: a report viewer filling the window. </summary>
    public partial class DravonixReportViewer : Form
    {
        public DravonixReportViewer()
        {
            InitializeComponent();
        }
    }
}
