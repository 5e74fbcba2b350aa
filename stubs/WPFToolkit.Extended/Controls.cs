// Stand-in for the Extended WPF Toolkit (assembly WPFToolkit.Extended, namespace Xceed.Wpf.Toolkit),
// written for part 007's windows and built on WPF's own controls: BusyIndicator (a content control
// that lays BusyContent over its content while IsBusy), DateTimePicker (WPF's DatePicker with a
// Value and a Format) and TimePicker (a text box whose Value is the time typed in it).
using System;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Data;
using System.Windows.Markup;

[assembly: XmlnsDefinition("http://schemas.xceed.com/wpf/xaml/toolkit", "Xceed.Wpf.Toolkit")]

namespace Xceed.Wpf.Toolkit
{
    public class BusyIndicator : ContentControl
    {
        public static readonly DependencyProperty IsBusyProperty =
            DependencyProperty.Register("IsBusy", typeof(bool), typeof(BusyIndicator));
        public static readonly DependencyProperty BusyContentProperty =
            DependencyProperty.Register("BusyContent", typeof(object), typeof(BusyIndicator));

        static BusyIndicator()
        {
            var grid = new FrameworkElementFactory(typeof(Grid));
            var content = new FrameworkElementFactory(typeof(ContentPresenter));
            var busy = new FrameworkElementFactory(typeof(ContentPresenter));
            busy.SetValue(HorizontalAlignmentProperty, HorizontalAlignment.Center);
            busy.SetValue(VerticalAlignmentProperty, VerticalAlignment.Center);
            busy.SetBinding(ContentPresenter.ContentProperty,
                new Binding("BusyContent") { RelativeSource = RelativeSource.TemplatedParent });
            busy.SetBinding(VisibilityProperty, new Binding("IsBusy")
            {
                RelativeSource = RelativeSource.TemplatedParent,
                Converter = new BooleanToVisibilityConverter()
            });
            grid.AppendChild(content);
            grid.AppendChild(busy);
            TemplateProperty.OverrideMetadata(typeof(BusyIndicator),
                new FrameworkPropertyMetadata(new ControlTemplate(typeof(BusyIndicator)) { VisualTree = grid }));
        }

        public bool IsBusy
        {
            get { return (bool)GetValue(IsBusyProperty); }
            set { SetValue(IsBusyProperty, value); }
        }

        public object BusyContent
        {
            get { return GetValue(BusyContentProperty); }
            set { SetValue(BusyContentProperty, value); }
        }
    }

    public enum DateTimeFormat
    {
        ShortDate
    }

    public class DateTimePicker : DatePicker
    {
        public DateTime? Value
        {
            get { return SelectedDate; }
            set { SelectedDate = value; }
        }

        public DateTimeFormat Format
        {
            get { return DateTimeFormat.ShortDate; }
            set { SelectedDateFormat = DatePickerFormat.Short; }
        }
    }

    public class TimePicker : TextBox
    {
        public DateTime? Value
        {
            get { DateTime t; return DateTime.TryParse(Text, out t) ? t : (DateTime?)null; }
            // Value is kept only as hours and minutes of text and is parsed back from it, so
            // reading it gives today's date with the seconds dropped, while the toolkit's
            // TimePicker returns the DateTime it was given.
            set { Text = value.HasValue ? value.Value.ToString("HH:mm") : ""; }
        }
    }
}
