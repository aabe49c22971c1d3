namespace ApNavSilverlightSvcAps.Views
{
    public partial class Mostrar
    {
        internal System.Windows.Controls.Grid LayoutRoot;

        internal System.Windows.Controls.ScrollViewer PageScrollViewer;

        internal System.Windows.Controls.StackPanel ContentStackPanel;

        internal System.Windows.Controls.TextBlock HeaderText;

        internal System.Windows.Controls.TextBlock ContentText;

        private bool _contentLoaded;

        /// <summary>
        /// InitializeComponent
        /// </summary>
        [System.Diagnostics.DebuggerNonUserCodeAttribute()]
        public void InitializeComponent()
        {
            if (_contentLoaded)
            {
                return;
            }
            _contentLoaded = true;
            System.Windows.Application.LoadComponent(this, new System.Uri("/ApNavSilverlightSvcAps;component/Mostrar.xaml", System.UriKind.Relative));
            this.LayoutRoot = ((System.Windows.Controls.Grid)(this.FindName("LayoutRoot")));
            this.PageScrollViewer = ((System.Windows.Controls.ScrollViewer)(this.FindName("PageScrollViewer")));
            this.ContentStackPanel = ((System.Windows.Controls.StackPanel)(this.FindName("ContentStackPanel")));
            this.HeaderText = ((System.Windows.Controls.TextBlock)(this.FindName("HeaderText")));
            this.ContentText = ((System.Windows.Controls.TextBlock)(this.FindName("ContentText")));
        }
    }
}
