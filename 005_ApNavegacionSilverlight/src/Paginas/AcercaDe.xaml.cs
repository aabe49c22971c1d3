using System.Windows;
using System.Windows.Controls;
using System.Windows.Ink;
using System.Windows.Media.Animation;
using System.Windows.Navigation;

namespace ApNavegacionSilverlight.Paginas
{
    /// <summary>
    /// Ventana que brinda información acerca de la aplicación
    /// </summary>
    public partial class AcercaDe : Page
    {
        /// <summary>
        /// Constructor de la ventana
        /// </summary>
        public AcercaDe()
        {
            // InitializeComponent loads AcercaDe.xaml and wires LayoutRoot; it must run before any
            // named element is touched, or those fields stay null.
            InitializeComponent();
        }

        /// <summary>
        /// Función ejecutada cuando se muestra la página web
        /// </summary>
        /// <param name="e">Información de la página</param>
        protected override void OnNavigatedTo(NavigationEventArgs e)
        {
        }
    }
}
