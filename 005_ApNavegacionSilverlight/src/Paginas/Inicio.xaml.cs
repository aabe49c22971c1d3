using System.Windows;
using System.Windows.Controls;
using System.Windows.Ink;
using System.Windows.Media.Animation;
using System.Windows.Navigation;

namespace ApNavegacionSilverlight.Paginas
{
    /// <summary>
    /// Ventana de inicio de la aplicación
    /// </summary>
    public partial class Inicio : Page
    {
        /// <summary>
        /// Constructor de la clase
        /// </summary>
        public Inicio()
        {
            // Loads Inicio.xaml and assigns LayoutRoot; code that reads named elements in the
            // constructor must come after this call, since until then they are null.
            InitializeComponent();
        }

        /// <summary>
        /// Función ejecutada al navegar a esta ventana
        /// </summary>
        /// <param name="e">Información de la página</param>
        protected override void OnNavigatedTo(NavigationEventArgs e)
        {
        }
    }
}
