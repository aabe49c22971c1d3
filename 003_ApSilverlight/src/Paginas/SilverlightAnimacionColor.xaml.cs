/*
 * Code-behind for a page that starts a colour storyboard when its mouse handler fires.
 */
using System.Windows;
using System.Windows.Controls;
using System.Windows.Ink;
using System.Windows.Input;
using System.Windows.Media.Animation;


namespace ApSilverlight.Paginas
{
    public partial class SilverlightAnimacionColor : UserControl
    {
        public SilverlightAnimacionColor()
        {
            InitializeComponent();
        }

        private void Mouse_Clicked(object sender, MouseButtonEventArgs e)
        {
            // Calling Begin on a storyboard that is already running restarts it from the
            // beginning.
            sbColorFondoHexagono.Begin();
        }
    }
}
