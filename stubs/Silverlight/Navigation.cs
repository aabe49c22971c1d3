// Stand-in for the Silverlight run time: the navigation frame and its pages.
using System.Collections.Generic;
using System.Linq;
using System.Runtime.ExceptionServices;
using System.Windows.Navigation;
using System.Windows.Threading;

namespace System.Windows.Navigation
{
    public delegate void NavigatingCancelEventHandler(object sender, NavigatingCancelEventArgs e);
    public delegate void NavigatedEventHandler(object sender, NavigationEventArgs e);
    public delegate void NavigationFailedEventHandler(object sender, NavigationFailedEventArgs e);

    public class NavigationEventArgs : EventArgs
    {
        internal NavigationEventArgs(Uri uri) { Uri = uri; }
        public Uri Uri { get; }
    }

    public class NavigatingCancelEventArgs : EventArgs
    {
        internal NavigatingCancelEventArgs(Uri uri) { Uri = uri; }
        public Uri Uri { get; }
        public bool Cancel { get; set; }
    }

    public class NavigationFailedEventArgs : EventArgs
    {
        internal NavigationFailedEventArgs(Uri uri, Exception ex) { Uri = uri; Exception = ex; }
        public Uri Uri { get; }
        public Exception Exception { get; }
        public bool Handled { get; set; }
    }
}

namespace System.Windows.Controls
{
    public class Page : UserControl
    {
        public string Title { get; set; }
        protected virtual void OnNavigatedTo(NavigationEventArgs e) { }
        internal void NavigatedTo(NavigationEventArgs e) { OnNavigatedTo(e); }
        /// <summary>
        /// Describe is not a Silverlight member: it gives the text that Sesion.Screen prints after
        /// an element's type and name, which for a page is its title when one is set.
        /// </summary>
        internal override string Describe() { return Title == null ? "" : " title=" + Q(Title); }
    }

    public class Frame : ContentControl
    {
        private Uri source;

        public event NavigatingCancelEventHandler Navigating;
        public event NavigatedEventHandler Navigated;
        public event NavigationFailedEventHandler NavigationFailed;

        public Uri Source { get { return source; } set { Navigate(value); } }

        /// <summary>Navigation runs on the dispatcher after the current input, as in the plug-in.</summary>
        public bool Navigate(Uri uri)
        {
            Dispatcher.Main.BeginInvoke(() => Go(uri));
            return true;
        }

        private void Go(Uri uri)
        {
            var navigating = new NavigatingCancelEventArgs(uri);
            Navigating?.Invoke(this, navigating);
            if (navigating.Cancel) return;
            Page page;
            try
            {
                page = (Page)XamlLoader.CreateFromXaml(uri);
            }
            catch (Exception ex)
            {
                var failed = new NavigationFailedEventArgs(uri, ex);
                NavigationFailed?.Invoke(this, failed);
                if (!failed.Handled) ExceptionDispatchInfo.Capture(ex).Throw();
                return;
            }
            source = uri;
            Content = page;
            var args = new NavigationEventArgs(uri);
            page.NavigatedTo(args);
            Navigated?.Invoke(this, args);
            RaiseLoaded(page);
        }

        internal override string Describe() { return " source=" + source?.OriginalString; }
    }
}
