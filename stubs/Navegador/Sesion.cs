// Stand-in for the browser with the Silverlight plug-in: one app in the page, driven by typed commands.
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Text;
using System.Windows;
using System.Windows.Browser;
using System.Windows.Controls;
using System.Windows.Controls.Primitives;
using System.Windows.Input;
using System.Windows.Threading;
using SitioWeb;

namespace Navegador
{
    public sealed class Sesion : IDisposable
    {
        private readonly StringBuilder output = new StringBuilder();
        private readonly Listener listener;

        /// <summary>Starts the site (unless another site address is given), loads the app and runs its Startup, or shows the control.</summary>
        public Sesion(string assemblyName, string control = null, string siteAddress = null)
        {
            Dispatcher.Reset();
            ChildWindow.Open.Clear();
            Application.Reset();
            listener = new Listener(this);
            Trace.Listeners.Add(listener);
            HtmlWindow.Evaluated += Script;
            Uri site;
            if (siteAddress == null)
            {
                Site = new Sitio();
                site = Site.Address;
            }
            else site = new Uri(siteAddress);
            var assembly = Assembly.Load(assemblyName);
            Execute(() =>
            {
                // The plug-in takes the application class from the XAP manifest, but here it is
                // the one Application subclass in the assembly, and Single throws when there is
                // none or more than one.
                var app = (Application)Activator.CreateInstance(assembly.GetTypes().Single(t => t.IsSubclassOf(typeof(Application))));
                app.Host.Source = new Uri(site, "ClientBin/" + assemblyName + ".xap");
                if (control == null) app.Start();
                else app.RootVisual = (UIElement)Activator.CreateInstance(assembly.GetTypes().Single(t => t.Name == control || t.FullName == control));
            });
        }

        /// <summary>The site stand-in this session started, if it started one.</summary>
        public Sitio Site { get; }

        public void Dispose()
        {
            Trace.Listeners.Remove(listener);
            HtmlWindow.Evaluated -= Script;
            Site?.Dispose();
        }

        /// <summary>Runs one command and gives what it printed, then the screen.</summary>
        public string Run(string command)
        {
            var words = command.Trim().Split(' ', 3);
            string verb = words[0], name = words.Length > 1 ? words[1] : null, rest = words.Length > 2 ? words[2] : "";
            // Time passes only on a wait command, in steps of Dispatcher.Step, and not on a real
            // clock as in the plug-in, so timers and storyboards stand still between commands.
            if (verb == "wait") Dispatcher.Main.Wait(TimeSpan.FromSeconds(double.Parse(name, CultureInfo.InvariantCulture)));
            else if (verb == "go") Execute(() => Find<Frame>(Application.Current.RootVisual, _ => true).Navigate(XamlLoader.MakeUri(name)));
            else if (verb != "show")
            {
                var element = Find<UIElement>(name);
                if (element == null) output.AppendLine("no element " + name);
                else if (!new[] { "click", "type", "focus", "set" }.Contains(verb)) output.AppendLine("unknown command " + verb);
                else Execute(() => Input(verb, element, rest));
            }
            return TakeOutput() + Screen();
        }

        private static void Input(string verb, UIElement element, string value)
        {
            switch (verb)
            {
                case "click" when element is ButtonBase button:
                    button.OnClick();
                    break;
                case "click":
                    element.RaiseMouse(UIElement.MouseLeftButtonDownEvent, new MouseButtonEventArgs());
                    element.RaiseMouse(UIElement.MouseLeftButtonUpEvent, new MouseButtonEventArgs());
                    break;
                case "focus":
                    element.Focus();
                    break;
                case "type":
                    // In the plug-in each key raises its own key events, but here typing sets the
                    // whole text at once and then takes focus away; any other element only loses
                    // focus.
                    if (element is TextBox box) box.Text = value;
                    if (element is PasswordBox password) password.Password = value;
                    if (element is AutoCompleteBox auto) auto.Text = value;
                    element.Unfocus();
                    break;
                case "set" when element is RangeBase range:
                    range.RaiseMouse(UIElement.MouseLeftButtonDownEvent, new MouseButtonEventArgs());
                    range.Value = double.Parse(value, CultureInfo.InvariantCulture);
                    range.RaiseMouse(UIElement.MouseLeftButtonUpEvent, new MouseButtonEventArgs());
                    break;
                case "set" when element is System.Windows.Controls.Calendar calendar:
                    calendar.SelectedDate = DateTime.ParseExact(value, "yyyy-MM-dd", CultureInfo.InvariantCulture);
                    break;
                case "set" when element is DatePicker picker:
                    picker.SelectedDate = DateTime.ParseExact(value, "yyyy-MM-dd", CultureInfo.InvariantCulture);
                    break;
                case "set" when element is TabControl tabs:
                    tabs.SelectedIndex = int.Parse(value, CultureInfo.InvariantCulture);
                    break;
            }
        }

        /// <summary>Input runs on the dispatcher; then what it queued runs, service replies included.</summary>
        private static void Execute(Action action)
        {
            Dispatcher.Main.Run(action);
            Dispatcher.Main.DoEvents();
        }

        /// <summary>The named element, in the open child windows first (the last opened on top), then in the page.</summary>
        public T Find<T>(string name) where T : class
        {
            return ChildWindow.Open.AsEnumerable().Reverse().Cast<object>().Append(Application.Current?.RootVisual)
                .Select(root => Find<T>(root, e => e.Name == name)).FirstOrDefault(e => e != null);
        }

        private static T Find<T>(object root, Func<FrameworkElement, bool> match) where T : class
        {
            if (root is T found && root is FrameworkElement fe && match(fe)) return found;
            return root is DependencyObject d ? d.VisualChildren.Select(c => Find<T>(c, match)).FirstOrDefault(e => e != null) : null;
        }

        public string TakeOutput()
        {
            var text = output.ToString();
            output.Clear();
            return text;
        }

        /// <summary>One line an element: type, name and what it shows; then each open child window.</summary>
        public string Screen()
        {
            var screen = new StringBuilder();
            Draw(screen, Application.Current?.RootVisual, 0);
            foreach (var window in ChildWindow.Open) Draw(screen, window, 0);
            return screen.ToString();
        }

        private static void Draw(StringBuilder screen, object element, int depth)
        {
            if (element == null) return;
            var fe = element as FrameworkElement;
            screen.Append(' ', depth * 2).Append(element.GetType().Name);
            if (fe?.Name != null) screen.Append(' ').Append(fe.Name);
            if (element is DependencyObject d) screen.Append(d.Describe());
            if (element is UIElement u && u.Visibility == Visibility.Collapsed)
            {
                screen.AppendLine(" collapsed");
                return;
            }
            screen.AppendLine();
            if (fe != null)
                foreach (var resource in fe.Resources.Where(r => r.Value is DependencyObject))
                    screen.Append(' ', depth * 2 + 2).Append(resource.Value.GetType().Name).Append(' ').Append(resource.Key)
                        .AppendLine(((DependencyObject)resource.Value).Describe());
            if (element is DependencyObject parent) foreach (var child in parent.VisualChildren) Draw(screen, child, depth + 1);
        }

        /// <summary>
        /// Script given to HtmlWindow.Eval is only printed as a script: line, while a browser would
        /// run it as JavaScript.
        /// </summary>
        private void Script(string code) { output.AppendLine("script: " + code); }

        /// <summary>Debug output of the app, printed as debug: lines.</summary>
        private sealed class Listener : TraceListener
        {
            private readonly Sesion sesion;
            public Listener(Sesion sesion) { this.sesion = sesion; }
            public override void Write(string message) { sesion.output.Append(message); }
            public override void WriteLine(string message) { sesion.output.AppendLine("debug: " + message); }
        }
    }
}
