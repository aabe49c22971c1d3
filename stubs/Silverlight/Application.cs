// Stand-in for the Silverlight run time: the application object, its host and its deployment.
using System.Collections.Generic;
using System.Runtime.ExceptionServices;
using System.Windows.Threading;

namespace System.Windows
{
    public delegate void StartupEventHandler(object sender, StartupEventArgs e);

    public class StartupEventArgs : EventArgs { }

    public class ApplicationUnhandledExceptionEventArgs : EventArgs
    {
        public ApplicationUnhandledExceptionEventArgs(Exception ex, bool handled) { ExceptionObject = ex; Handled = handled; }
        public Exception ExceptionObject { get; set; }
        public bool Handled { get; set; }
    }

    public class SilverlightHost
    {
        public Uri Source { get; internal set; }
    }

    public class ResourceDictionary : Dictionary<object, object> { }

    public class Application
    {
        public Application()
        {
            Current = this;
        }

        public static Application Current { get; private set; }
        public SilverlightHost Host { get; } = new SilverlightHost();
        public ResourceDictionary Resources { get; set; } = new ResourceDictionary();

        private UIElement rootVisual;
        public UIElement RootVisual
        {
            get { return rootVisual; }
            // This stub keeps every value set and calls RaiseLoaded on each new root, while
            // Silverlight keeps only the first root visual an application sets.
            set { rootVisual = value; FrameworkElement.RaiseLoaded(value); }
        }

        public event StartupEventHandler Startup;
        public event EventHandler Exit;
        public event EventHandler<ApplicationUnhandledExceptionEventArgs> UnhandledException;

        /// <summary>Builds the XAML embedded at /Assembly;component/path onto the component.</summary>
        public static void LoadComponent(object component, Uri resourceLocator)
        {
            XamlLoader.Load(component, resourceLocator);
        }

        internal void Start() { Startup?.Invoke(this, new StartupEventArgs()); }

        /// <summary>An exception that escaped a handler: the app's handler may take it, else the app stops with it.</summary>
        internal static void Report(Exception ex)
        {
            var args = new ApplicationUnhandledExceptionEventArgs(ex, false);
            Current?.UnhandledException?.Invoke(Current, args);
            if (!args.Handled) ExceptionDispatchInfo.Capture(ex).Throw();
        }

        internal static void Reset() { Current = null; }
    }

    public class Deployment
    {
        public static Deployment Current { get; } = new Deployment();
        public Dispatcher Dispatcher => Dispatcher.Main;
    }
}
