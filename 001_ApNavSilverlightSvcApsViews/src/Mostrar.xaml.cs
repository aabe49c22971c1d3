using System.Windows;
using System.Windows.Controls;
using System.Windows.Navigation;

namespace ApNavSilverlightSvcAps.Views
{
    public partial class Mostrar : Page
    {
        /// <summary>
        /// Page shown by the navigation frame; its header and content are plain text blocks
        /// declared in the page markup.
        /// </summary>
        public Mostrar()
        {
            InitializeComponent();
        }

        // Executes when the user navigates to this page.
        protected override void OnNavigatedTo(NavigationEventArgs e)
        {
        }
    }
}
