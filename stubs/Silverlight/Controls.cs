// Stand-in for the Silverlight run time: the controls the parts and their XAML use. No layout, no drawing.
using System.Collections;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Globalization;
using System.Linq;
using System.Windows.Controls.Primitives;
using System.Windows.Input;
using System.Windows.Media;

namespace System.Windows.Controls
{
    public delegate void SelectionChangedEventHandler(object sender, SelectionChangedEventArgs e);

    public class SelectionChangedEventArgs : RoutedEventArgs
    {
        public SelectionChangedEventArgs(IList removedItems, IList addedItems) { RemovedItems = removedItems; AddedItems = addedItems; }
        public IList AddedItems { get; }
        public IList RemovedItems { get; }

        internal static SelectionChangedEventArgs Between(object removed, object added)
        {
            return new SelectionChangedEventArgs(removed == null ? new object[0] : new[] { removed }, added == null ? new object[0] : new[] { added });
        }
    }

    public class UIElementCollection : Collection<UIElement>
    {
        private readonly FrameworkElement owner;
        internal UIElementCollection(FrameworkElement owner) { this.owner = owner; }
        protected override void InsertItem(int index, UIElement item) { owner.Adopt(item); base.InsertItem(index, item); }
    }

    public class Control : FrameworkElement
    {
        internal string VisualState { get; set; }
        internal override string Describe() { return base.Describe() + (VisualState == null ? "" : " state=" + VisualState); }
    }

    public class ContentControl : Control
    {
        private object content;
        public object Content { get { return content; } set { content = value; Adopt(value); } }
        internal override void AddChild(object child) { Content = child; }
        internal override IEnumerable<object> VisualChildren => content is UIElement ? new[] { content } : Enumerable.Empty<object>();
        internal override string Describe() { return (content == null || content is UIElement ? "" : " content=" + Q(content)) + base.Describe(); }
    }

    public class UserControl : Control
    {
        private UIElement content;
        public UIElement Content { get { return content; } set { content = value; Adopt(value); } }
        internal override void AddChild(object child) { Content = (UIElement)child; }
        internal override IEnumerable<object> VisualChildren => content == null ? Enumerable.Empty<object>() : new object[] { content };
    }

    public class Panel : FrameworkElement
    {
        public Panel() { Children = new UIElementCollection(this); }
        public UIElementCollection Children { get; }
        public Brush Background { get; set; }
        internal override void AddChild(object child) { Children.Add((UIElement)child); }
        internal override IEnumerable<object> VisualChildren => Children;
    }

    public class Grid : Panel { }

    public class StackPanel : Panel { }

    public class Border : FrameworkElement
    {
        private UIElement child;
        public UIElement Child { get { return child; } set { child = value; Adopt(value); } }
        public Brush Background { get; set; }
        internal override void AddChild(object c) { Child = (UIElement)c; }
        internal override IEnumerable<object> VisualChildren => child == null ? Enumerable.Empty<object>() : new object[] { child };
    }

    public class ScrollViewer : ContentControl { }

    public class TextBlock : FrameworkElement
    {
        public string Text { get; set; } = "";
        internal override void AddChild(object child) { Text += child; }
        internal override string Describe() { return " text=" + Q(Text) + base.Describe(); }
    }

    public class TextBox : Control
    {
        public string Text { get; set; } = "";
        public bool IsReadOnly { get; set; }
        internal override void Unfocus() { PushBindings(); }
        internal override string Describe() { return " text=" + Q(Text) + base.Describe(); }
    }

    public class PasswordBox : Control
    {
        public string Password { get; set; } = "";
        internal override string Describe() { return " password=" + Q(new string('●', Password.Length)); }
    }

    public class Button : ButtonBase { }

    public class HyperlinkButton : ButtonBase
    {
        public Uri NavigateUri { get; set; }
        public string TargetName { get; set; }

        /// <summary>After Click, a link with an address navigates the frame its TargetName names.</summary>
        internal override void OnClick()
        {
            base.OnClick();
            if (NavigateUri != null && FindName(TargetName ?? "") is Frame frame) frame.Navigate(NavigateUri);
        }

        internal override string Describe() { return base.Describe() + (NavigateUri == null ? "" : " uri=" + NavigateUri.OriginalString); }
    }

    public class CheckBox : ToggleButton { }

    public class ItemsControl : Control
    {
        public ItemsControl() { Items = new ItemCollection(this); }
        public ItemCollection Items { get; }
        /// <summary>
        /// This stub never fills Items from ItemsSource, so both can hold items at once and
        /// Describe shows ItemsSource when it is set; in Silverlight, Items reflects ItemsSource
        /// once it is set.
        /// </summary>
        public IEnumerable ItemsSource { get; set; }
        internal override void AddChild(object child) { Items.Add(child); }
        internal virtual void OnItemAdded(object item) { Adopt(item); }
        internal override string Describe()
        {
            return " items=[" + string.Join(", ", (ItemsSource ?? Items).Cast<object>()) + "]" + base.Describe();
        }
    }

    public sealed class ItemCollection : Collection<object>
    {
        private readonly ItemsControl owner;
        internal ItemCollection(ItemsControl owner) { this.owner = owner; }
        protected override void InsertItem(int index, object item) { base.InsertItem(index, item); owner.OnItemAdded(item); }
    }

    public class ListBox : ItemsControl { }

    public class TabItem : ContentControl
    {
        public object Header { get; set; }
        internal override string Describe() { return " header=" + Q(Header) + base.Describe(); }
    }

    public class TabControl : ItemsControl
    {
        private int selectedIndex = -1;
        public event SelectionChangedEventHandler SelectionChanged;

        public object SelectedItem => selectedIndex >= 0 ? Items[selectedIndex] : null;

        public int SelectedIndex
        {
            get { return selectedIndex; }
            set
            {
                if (value == selectedIndex) return;
                var old = SelectedItem;
                selectedIndex = value;
                SelectionChanged?.Invoke(this, SelectionChangedEventArgs.Between(old, SelectedItem));
            }
        }

        internal override void OnItemAdded(object item)
        {
            base.OnItemAdded(item);
            if (selectedIndex < 0) SelectedIndex = 0;
        }

        internal override IEnumerable<object> VisualChildren => SelectedItem is UIElement ? new[] { SelectedItem } : Enumerable.Empty<object>();

        internal override string Describe()
        {
            return " tabs=[" + string.Join(", ", Items.OfType<TabItem>().Select(t => t.Header)) + "] selected=" + selectedIndex;
        }
    }

    public class Slider : RangeBase
    {
        /// <summary>The thumb takes the mouse, so the element's own handlers see the events as handled.</summary>
        internal override void OnMouse(RoutedEvent routedEvent, MouseButtonEventArgs e) { e.Handled = true; }
    }

    public class Calendar : Control
    {
        private DateTime? selectedDate;
        public event EventHandler<SelectionChangedEventArgs> SelectedDatesChanged;

        public DateTime? SelectedDate
        {
            get { return selectedDate; }
            set
            {
                var old = selectedDate;
                selectedDate = value;
                SelectedDatesChanged?.Invoke(this, SelectionChangedEventArgs.Between(old, value));
            }
        }

        internal override string Describe() { return " date=" + selectedDate?.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture); }
    }

    public class DatePicker : Control
    {
        private DateTime? selectedDate;
        public event EventHandler<SelectionChangedEventArgs> SelectedDateChanged;

        public DateTime? SelectedDate
        {
            get { return selectedDate; }
            set
            {
                var old = selectedDate;
                selectedDate = value;
                SelectedDateChanged?.Invoke(this, SelectionChangedEventArgs.Between(old, value));
            }
        }

        internal override string Describe() { return " date=" + selectedDate?.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture); }
    }

    public class AutoCompleteBox : Control
    {
        public IEnumerable ItemsSource { get; set; }
        public string Text { get; set; } = "";

        /// <summary>The items that start with the text typed, as the drop-down offers them.</summary>
        internal IEnumerable<object> Suggestions =>
            Text.Length == 0 || ItemsSource == null ? Enumerable.Empty<object>()
            : ItemsSource.Cast<object>().Where(i => Convert.ToString(i).StartsWith(Text, StringComparison.CurrentCultureIgnoreCase));

        internal override string Describe() { return " text=" + Q(Text) + " suggestions=[" + string.Join(", ", Suggestions) + "]"; }
    }

    public class ChildWindow : ContentControl
    {
        internal static readonly List<ChildWindow> Open = new List<ChildWindow>();
        private bool? dialogResult;

        public object Title { get; set; }
        public event EventHandler Closed;

        /// <summary>Setting it closes the window.</summary>
        public bool? DialogResult
        {
            get { return dialogResult; }
            set { dialogResult = value; Close(); }
        }

        public void Show()
        {
            dialogResult = null;
            if (!Open.Contains(this)) Open.Add(this);
            RaiseLoaded(this);
        }

        public void Close()
        {
            Open.Remove(this);
            Closed?.Invoke(this, EventArgs.Empty);
        }

        internal override string Describe() { return " title=" + Q(Title) + base.Describe(); }
    }

    public class Image : FrameworkElement
    {
        public ImageSource Source { get; set; }
        internal override string Describe() { return " source=" + Source; }
    }
}

namespace System.Windows.Controls.Primitives
{
    public class ButtonBase : ContentControl
    {
        public event RoutedEventHandler Click;
        internal virtual void OnClick() { Click?.Invoke(this, new RoutedEventArgs()); }
    }

    public class ToggleButton : ButtonBase
    {
        public bool? IsChecked { get; set; } = false;

        internal override void OnClick()
        {
            // This stub has no IsThreeState: a click sets IsChecked to true unless it was true, so
            // a null value also becomes true. The toggle never cycles through null as a
            // three-state Silverlight toggle button can.
            IsChecked = IsChecked != true;
            base.OnClick();
        }

        internal override string Describe() { return base.Describe() + " checked=" + IsChecked; }
    }

    public class RangeBase : Control
    {
        private double value;
        public double Minimum { get; set; }
        public double Maximum { get; set; } = 10;
        public event RoutedPropertyChangedEventHandler<double> ValueChanged;

        public double Value
        {
            get { return value; }
            set
            {
                var old = this.value;
                // Value is clamped only when it is set. Changing Minimum or Maximum later does not
                // pull Value back into range here, while Silverlight coerces Value into the new
                // range.
                this.value = Math.Max(Minimum, Math.Min(Maximum, value));
                if (old != this.value) ValueChanged?.Invoke(this, new RoutedPropertyChangedEventArgs<double>(old, this.value));
            }
        }

        internal override string Describe()
        {
            return string.Format(CultureInfo.InvariantCulture, " value={0} ({1}..{2})", Value, Minimum, Maximum);
        }
    }

    public class Popup : FrameworkElement
    {
        private UIElement child;
        public bool IsOpen { get; set; }
        public UIElement Child { get { return child; } set { child = value; Adopt(value); } }
        internal override void AddChild(object c) { Child = (UIElement)c; }
        internal override IEnumerable<object> VisualChildren => IsOpen && child != null ? new object[] { child } : Enumerable.Empty<object>();
        internal override string Describe() { return IsOpen ? " open" : " closed"; }
    }
}
