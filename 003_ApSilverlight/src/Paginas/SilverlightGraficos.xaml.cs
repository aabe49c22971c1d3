/*
 * Code-behind whose only behaviour is a button handler that replaces the text of tb with a fixed
 * message.
 */
using System.Windows;
using System.Windows.Controls;
using System.Windows.Ink;
using System.Windows.Media.Animation;

namespace ApSilverlight.Paginas
{
    public partial class SilverlightGraficos : UserControl
    {
        public SilverlightGraficos()
        {
            InitializeComponent();
        }

        private void Button_Click(object sender, RoutedEventArgs e)
        {
            // Repeated clicks set the same text again.
            tb.Text = "Acaba de hacer clic en el botón";

        }
    }
}
