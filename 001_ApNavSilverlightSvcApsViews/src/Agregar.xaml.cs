using System.Windows;
using System.Windows.Controls;
using System.Windows.Navigation;

namespace ApNavSilverlightSvcAps.Views
{
    public partial class Agregar : Page
    {
        /// <summary>
        /// Page shown by the navigation frame; builds its header and content blocks from the page
        /// markup in the constructor.
        /// </summary>
        public Agregar()
        {
            InitializeComponent();
        }

        // Executes when the user navigates to this page.
        protected override void OnNavigatedTo(NavigationEventArgs e)
        {
        }
    }
}
