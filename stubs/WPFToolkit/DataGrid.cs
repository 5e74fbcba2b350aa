// Stand-in for the WPF Toolkit (2008) DataGrid (assembly WPFToolkit, namespace
// Microsoft.Windows.Controls), written for part 007's windows: WPF's own DataGrid does the work;
// this class adds the toolkit's RowEditEnding and CellEditEnding events with the toolkit's own
// event-argument types, which 007's handlers are declared with; a row edit's arguments carry the
// edited row and whether the edit is committed or cancelled, a cell edit's also the column and the
// editing element, handed on from WPF's own.
using System;
using System.Windows.Markup;

[assembly: XmlnsDefinition("http://schemas.microsoft.com/wpf/2008/toolkit", "Microsoft.Windows.Controls")]

namespace Microsoft.Windows.Controls
{
    public enum DataGridEditAction
    {
        Cancel,
        Commit
    }

    public class DataGridRowEditEndingEventArgs : EventArgs
    {
        public DataGridRowEditEndingEventArgs(System.Windows.Controls.DataGridRow row, DataGridEditAction editAction)
        {
            Row = row;
            EditAction = editAction;
        }

        public System.Windows.Controls.DataGridRow Row { get; }
        public DataGridEditAction EditAction { get; }
    }

    public class DataGridCellEditEndingEventArgs : EventArgs
    {
        public DataGridCellEditEndingEventArgs(System.Windows.Controls.DataGridCellEditEndingEventArgs e)
        {
            Row = e.Row;
            Column = e.Column;
            EditingElement = e.EditingElement;
            EditAction = (DataGridEditAction)e.EditAction;
        }

        public System.Windows.Controls.DataGridRow Row { get; }
        public System.Windows.Controls.DataGridColumn Column { get; }
        public System.Windows.FrameworkElement EditingElement { get; }
        public DataGridEditAction EditAction { get; }
    }

    public class DataGrid : System.Windows.Controls.DataGrid
    {
        public new event EventHandler<DataGridRowEditEndingEventArgs> RowEditEnding;
        public new event EventHandler<DataGridCellEditEndingEventArgs> CellEditEnding;

        protected override void OnRowEditEnding(System.Windows.Controls.DataGridRowEditEndingEventArgs e)
        {
            base.OnRowEditEnding(e);
            RowEditEnding?.Invoke(this, new DataGridRowEditEndingEventArgs(e.Row, (DataGridEditAction)e.EditAction));
        }

        protected override void OnCellEditEnding(System.Windows.Controls.DataGridCellEditEndingEventArgs e)
        {
            base.OnCellEditEnding(e);
            CellEditEnding?.Invoke(this, new DataGridCellEditEndingEventArgs(e));
        }
    }
}
