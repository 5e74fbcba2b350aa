/*
 * A list box of check boxes that keeps a list of the values of the checked items. Checking or
 * unchecking a box rebuilds that list and then raises SelectedItemChanged. The list is rebuilt
 * only when ItemsSource is an ObservableCollection<CheckedListBoxItem>.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Documents;

namespace WpfCheckListBox
{
    /// <summary>
    /// Interaction logic for CheckedListBox.xaml
    /// </summary>
    public partial class CheckedListBox : UserControl
    {
        public event EventHandler SelectedItemChanged;
        List<string> _selectedValues = new List<string>();
        public CheckedListBox()
        {
            InitializeComponent();
        }

        public ListBox ListBox
        {
            get { return this.listBox; }
        }

        void CheckBoxChecked(object sender, RoutedEventArgs e)
        {
            // The values are rebuilt before the event is raised, so handlers read the current
            // SelectedValues.
            UpdateSelectedValue();
            if (SelectedItemChanged != null)
            {
                // The sender passed on is the check box that raised the event, not this control.
                SelectedItemChanged(sender, e);
            }
        }

        private  void UpdateSelectedValue()
        {
            // For any other ItemsSource type the cast yields null, and SelectedValues keeps its
            // previous contents.
            var source = this.listBox.ItemsSource as ObservableCollection<CheckedListBoxItem>;
            if (source != null)
            {
                // A new list replaces the old one, so a list a caller got earlier still holds the
                // old values.
                SelectedValues = new List<string>();
                foreach (CheckedListBoxItem item in source)
                {
                    if (item.IsChecked)
                    {
                        SelectedValues.Add(item.ValueMember);
                    }
                }
            }
        }

        void CheckBoxUnchecked(object sender, RoutedEventArgs e)
        {
            UpdateSelectedValue();
            if (SelectedItemChanged != null)
            {
                SelectedItemChanged(sender, e);
            }
        }

        public List<string> SelectedValues
        {
            get { return _selectedValues; }
            private set { _selectedValues = value; }
        }
    }
}
