// Stand-in for Crystal Reports' WinForms viewer (CrystalDecisions.Windows.Forms), which can't be had here.
// It renders no report: it shows, as text, the name of the report it is given and the values the report
// was given (connection, parameters, selection formula, formulas). Only the members parts 004 and 007 use.
using System.Windows.Forms;
using CrystalDecisions.CrystalReports.Engine;

namespace CrystalDecisions.Windows.Forms
{
    public enum ToolPanelViewType { None, GroupTree, ParameterPanel }

    public class CrystalReportViewer : UserControl
    {
        readonly TextBox shown = new TextBox { Multiline = true, ReadOnly = true, Dock = DockStyle.Fill, ScrollBars = ScrollBars.Both, Name = "ReportText" };
        object reportSource;

        public CrystalReportViewer() { Controls.Add(shown); }

        public int ActiveViewIndex { get; set; }
        public bool EnableDrillDown { get; set; } = true;
        public bool ReuseParameterValuesOnRefresh { get; set; }
        public bool ShowGroupTreeButton { get; set; } = true;
        public ToolPanelViewType ToolPanelView { get; set; } = ToolPanelViewType.GroupTree;

        public object ReportSource
        {
            get { return reportSource; }
            set { reportSource = value; ShowReport(); }
        }

        // The text the viewer shows for its report.
        public string ReportText { get { return shown.Text; } }

        public override void Refresh()
        {
            ShowReport();
            base.Refresh();
        }

        void ShowReport()
        {
            var doc = reportSource as ReportDocument;
            shown.Text = doc != null ? doc.Describe().Replace("\n", "\r\n").Replace("\r\r\n", "\r\n") : (reportSource == null ? "" : reportSource.ToString());
        }
    }
}
