namespace WpfCheckListBox
{
    /// <summary>
    /// One entry of the CheckedListBox: the check box binds IsChecked (two-way) and shows
    /// ValueMember, which is what SelectedValues collects for the ticked entries.
    /// </summary>
    public class CheckedListBoxItem
    {
        public bool IsChecked { get; set; }
        public string ValueMember { get; set; }
    }
}
