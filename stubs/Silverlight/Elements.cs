// Stand-in for the Silverlight run time: the element tree, routed events, names, data context and bindings.
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Windows.Controls;
using System.Windows.Input;
using System.Windows.Media;

namespace System.Windows
{
    public delegate void RoutedEventHandler(object sender, RoutedEventArgs e);
    public delegate void RoutedPropertyChangedEventHandler<T>(object sender, RoutedPropertyChangedEventArgs<T> e);

    public class RoutedEventArgs : EventArgs { }

    public class RoutedPropertyChangedEventArgs<T> : RoutedEventArgs
    {
        public RoutedPropertyChangedEventArgs(T oldValue, T newValue) { OldValue = oldValue; NewValue = newValue; }
        public T OldValue { get; }
        public T NewValue { get; }
    }

    public class ExceptionRoutedEventArgs : RoutedEventArgs
    {
        internal ExceptionRoutedEventArgs(Exception ex) { ErrorException = ex; }
        public Exception ErrorException { get; }
    }

    public sealed class RoutedEvent
    {
        internal RoutedEvent(string name) { Name = name; }
        internal string Name { get; }
    }

    public enum Visibility { Visible, Collapsed }

    public struct Point
    {
        public Point(double x, double y) { X = x; Y = y; }
        public double X { get; set; }
        public double Y { get; set; }
        public override string ToString() { return string.Format(CultureInfo.InvariantCulture, "{0},{1}", X, Y); }
    }

    public struct Duration
    {
        private readonly TimeSpan? span;
        private readonly bool forever;
        public Duration(TimeSpan timeSpan) { span = timeSpan; forever = false; }
        private Duration(bool forever) { span = null; this.forever = forever; }
        public static Duration Forever => new Duration(true);
        public static Duration Automatic => new Duration(false);
        public bool HasTimeSpan => span.HasValue;
        public TimeSpan TimeSpan => span ?? throw new InvalidOperationException("The duration has no TimeSpan");
        internal bool IsForever => forever;
    }

    public class DependencyObject
    {
        /// <summary>Takes a child element written inside this one in XAML.</summary>
        internal virtual void AddChild(object child) { }

        /// <summary>The elements shown inside this one.</summary>
        internal virtual IEnumerable<object> VisualChildren => Enumerable.Empty<object>();

        /// <summary>What this element shows, for the screen.</summary>
        internal virtual string Describe() { return ""; }

        internal static string Q(object value) { return "\"" + Convert.ToString(value, CultureInfo.InvariantCulture) + "\""; }
    }

    public class UIElement : DependencyObject
    {
        public static readonly RoutedEvent MouseLeftButtonDownEvent = new RoutedEvent("MouseLeftButtonDown");
        public static readonly RoutedEvent MouseLeftButtonUpEvent = new RoutedEvent("MouseLeftButtonUp");

        private readonly List<(RoutedEvent Event, Delegate Handler, bool HandledToo)> handlers = new List<(RoutedEvent, Delegate, bool)>();

        public Visibility Visibility { get; set; }
        public Transform RenderTransform { get; set; }

        public event MouseButtonEventHandler MouseLeftButtonDown
        {
            add { AddHandler(MouseLeftButtonDownEvent, value, false); }
            remove { handlers.RemoveAll(h => h.Event == MouseLeftButtonDownEvent && h.Handler == (Delegate)value); }
        }

        public event MouseButtonEventHandler MouseLeftButtonUp
        {
            add { AddHandler(MouseLeftButtonUpEvent, value, false); }
            remove { handlers.RemoveAll(h => h.Event == MouseLeftButtonUpEvent && h.Handler == (Delegate)value); }
        }

        public event RoutedEventHandler GotFocus;

        public void AddHandler(RoutedEvent routedEvent, Delegate handler, bool handledEventsToo)
        {
            handlers.Add((routedEvent, handler, handledEventsToo));
        }

        /// <summary>The left button pressed or released on this element; handlers of handled events run only when they asked to.</summary>
        internal void RaiseMouse(RoutedEvent routedEvent, MouseButtonEventArgs e)
        {
            // RaiseMouse runs the handlers of this element only. In Silverlight,
            // MouseLeftButtonDown and MouseLeftButtonUp bubble on up through the element's
            // ancestors.
            OnMouse(routedEvent, e);
            foreach (var h in handlers.Where(h => h.Event == routedEvent).ToList())
                if (!e.Handled || h.HandledToo) ((MouseButtonEventHandler)h.Handler)(this, e);
        }

        internal virtual void OnMouse(RoutedEvent routedEvent, MouseButtonEventArgs e) { }

        internal void Focus() { GotFocus?.Invoke(this, new RoutedEventArgs()); }

        internal virtual void Unfocus() { }
    }

    public class FrameworkElement : UIElement
    {
        private object dataContext;
        private bool hasDataContext;
        private readonly List<BindingInfo> bindings = new List<BindingInfo>();

        public string Name { get; set; }
        public ResourceDictionary Resources { get; set; } = new ResourceDictionary();
        internal DependencyObject Parent { get; set; }
        public event RoutedEventHandler Loaded;

        /// <summary>The names of the XAML loaded onto this element.</summary>
        internal Dictionary<string, object> NameScope { get; set; }

        public object DataContext
        {
            get { return hasDataContext ? dataContext : (Parent as FrameworkElement)?.DataContext; }
            set { dataContext = value; hasDataContext = true; RefreshBindings(this); }
        }

        public object FindName(string name)
        {
            for (DependencyObject e = this; e is FrameworkElement fe; e = fe.Parent)
                if (fe.NameScope != null && fe.NameScope.TryGetValue(name, out var found)) return found;
            return null;
        }

        internal void AddBinding(PropertyInfo target, string path, bool twoWay, bool validates)
        {
            bindings.Add(new BindingInfo { Target = target, Path = path, TwoWay = twoWay, ValidatesOnExceptions = validates });
        }

        /// <summary>The message of the exception the source threw when a value was pushed to it.</summary>
        internal string ValidationError { get; private set; }

        /// <summary>
        /// Bindings are read only when a DataContext is set, and again when an ancestor's is set.
        /// Unlike a Silverlight binding, nothing here listens for PropertyChanged on the source.
        /// The value is also written as a string in the current culture instead of being converted
        /// to the target's type.
        /// </summary>
        private static void RefreshBindings(object element)
        {
            if (element is FrameworkElement fe)
            {
                var source = fe.DataContext;
                foreach (var b in fe.bindings)
                {
                    var p = source?.GetType().GetProperty(b.Path);
                    if (p != null) b.Target.SetValue(fe, Convert.ToString(p.GetValue(source), CultureInfo.CurrentCulture));
                }
            }
            if (element is DependencyObject d) foreach (var child in d.VisualChildren) RefreshBindings(child);
        }

        /// <summary>A TwoWay binding gives the target's value back to its source; a validating one keeps the source's exception as the error.</summary>
        internal void PushBindings()
        {
            var source = DataContext;
            foreach (var b in bindings.Where(b => b.TwoWay && source != null))
            {
                // When ValidatesOnExceptions is off, a source setter's exception propagates out of
                // this method. Silverlight's binding engine would swallow it.
                try
                {
                    source.GetType().GetProperty(b.Path).SetValue(source, b.Target.GetValue(this));
                    ValidationError = null;
                }
                catch (TargetInvocationException ex) when (b.ValidatesOnExceptions)
                {
                    ValidationError = ex.InnerException.Message;
                }
            }
        }

        internal static void RaiseLoaded(object element)
        {
            if (element is FrameworkElement fe) fe.Loaded?.Invoke(fe, new RoutedEventArgs());
            if (element is DependencyObject d) foreach (var child in d.VisualChildren) RaiseLoaded(child);
        }

        internal void Adopt(object child)
        {
            if (child is FrameworkElement fe) fe.Parent = this;
        }

        internal override string Describe()
        {
            return ValidationError == null ? "" : " error=" + Q(ValidationError);
        }

        private class BindingInfo
        {
            public PropertyInfo Target;
            public string Path;
            public bool TwoWay;
            public bool ValidatesOnExceptions;
        }
    }

    public static class VisualStateManager
    {
        public static bool GoToState(Control control, string stateName, bool useTransitions)
        {
            // The state name is recorded as given, and the result is always true; useTransitions
            // is ignored. Silverlight's GoToState looks the state up in the control's template and
            // returns false when the template has no such state.
            control.VisualState = stateName;
            return true;
        }
    }
}
