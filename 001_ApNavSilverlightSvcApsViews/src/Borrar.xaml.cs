/*
 * A navigation page that only builds its XAML-defined controls and takes no action when navigated
 * to.
 */
using System.Windows;
using System.Windows.Controls;
using System.Windows.Navigation;

namespace ApNavSilverlightSvcAps.Views
{
    public partial class Borrar : Page
    {
        public Borrar()
        {
            InitializeComponent();
        }

        protected override void OnNavigatedTo(NavigationEventArgs e)
        {

        }
    }
}
