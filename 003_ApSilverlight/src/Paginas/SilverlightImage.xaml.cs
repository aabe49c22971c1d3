/*
 * Code-behind that only loads its XAML markup; the Loaded handler is empty, so loading the page
 * runs no extra code.
 */
using System.Windows;
using System.Windows.Controls;
using System.Windows.Ink;
using System.Windows.Media.Animation;
namespace ApSilverlight.Paginas
{
    public partial class SilverlightImage : UserControl
    {
        
        public SilverlightImage()
        {
            InitializeComponent();
        }

        private void UserControl_Loaded(object sender, RoutedEventArgs e)
        {
        }

     
      
    }
}
