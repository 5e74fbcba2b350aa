// Stand-in for the WPF Toolkit (2008) DataGrid (assembly WPFToolkit, namespace
// Microsoft.Windows.Controls), written for part 007's windows: WPF's own DataGrid does the work;
// this class adds the toolkit's RowEditEnding and CellEditEnding events with the toolkit's own
// event-argument types, which 007's handlers are declared with.
using System;
using System.Windows.Markup;

[assembly: XmlnsDefinition("http://schemas.microsoft.com/wpf/2008/toolkit", "Microsoft.Windows.Controls")]

namespace Microsoft.Windows.Controls
{
    public class DataGridRowEditEndingEventArgs : EventArgs
    {
    }

    public class DataGridCellEditEndingEventArgs : EventArgs
    {
    }

    public class DataGrid : System.Windows.Controls.DataGrid
    {
        public new event EventHandler<DataGridRowEditEndingEventArgs> RowEditEnding;
        public new event EventHandler<DataGridCellEditEndingEventArgs> CellEditEnding;

        protected override void OnRowEditEnding(System.Windows.Controls.DataGridRowEditEndingEventArgs e)
        {
            base.OnRowEditEnding(e);
            RowEditEnding?.Invoke(this, new DataGridRowEditEndingEventArgs());
        }

        protected override void OnCellEditEnding(System.Windows.Controls.DataGridCellEditEndingEventArgs e)
        {
            base.OnCellEditEnding(e);
            CellEditEnding?.Invoke(this, new DataGridCellEditEndingEventArgs());
        }
    }
}
