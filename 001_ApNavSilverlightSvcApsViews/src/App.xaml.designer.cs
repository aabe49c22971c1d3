namespace ApNavSilverlightSvcAps
{
    public partial class App
    {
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
            System.Windows.Application.LoadComponent(this, new System.Uri("/ApNavSilverlightSvcAps;component/App.xaml", System.UriKind.Relative));
        }
    }
}
