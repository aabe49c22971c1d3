/*
 * Code-behind for a tab page that writes debug trace messages. The selection handler logs the
 * index of the newly selected tab, and each of two buttons logs a message when its checkbox is
 * ticked.
 */
using System.Windows;
using System.Windows.Controls;
using System.Windows.Ink;
using System.Windows.Media.Animation;
using System.Diagnostics;

namespace ApSilverlight.Paginas
{
    public partial class SilverlightTabControl : UserControl
    {
        public SilverlightTabControl()
        {
            InitializeComponent();
        }

        private void tabControl1_SelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            TabControl tb = sender as TabControl;
            TabItem ti = e.AddedItems[0] as TabItem;
            Debug.WriteLine("Página: " + tb.SelectedIndex );
            
        }

       
        private void bt1_Click(object sender, RoutedEventArgs e)
        {
            // IsChecked is a nullable bool, so comparing with true treats both unchecked and
            // indeterminate (null) as not selected.
            if (cb1.IsChecked == true) Debug.WriteLine("Opción 1 seleccionada");
        }

        private void bt2_Click(object sender, RoutedEventArgs e)
        {
            if (cb4.IsChecked == true) Debug.WriteLine("Opción 4 seleccionada");
        }

       
        
    }
}
