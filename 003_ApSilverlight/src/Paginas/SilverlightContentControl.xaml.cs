/*
 * Sets a sample CPersona as DataContext for XAML bindings; the constructor stores these strings
 * without validation.
 */
using System.Windows;
using System.Windows.Controls;
using System.Windows.Ink;
using System.Windows.Media.Animation;

namespace ApSilverlight.Paginas
{
    public partial class SilverlightContentControl : UserControl
    {
        public SilverlightContentControl()
        {
            InitializeComponent();
            this.DataContext = new CPersona("dd/MM/yy","Nombre","Apellidos","123456789");
        }
    }
}
