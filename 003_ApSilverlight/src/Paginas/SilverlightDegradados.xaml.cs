/*
 * Code-behind with no logic of its own; the constructor only loads the page's XAML markup.
 */
using System.Windows;
using System.Windows.Controls;
using System.Windows.Ink;
using System.Windows.Media.Animation;

namespace ApSilverlight.Paginas
{
    public partial class SilverlightDegradados : UserControl
    {

        public SilverlightDegradados()
        {
            InitializeComponent();
        }
        
    }
}
