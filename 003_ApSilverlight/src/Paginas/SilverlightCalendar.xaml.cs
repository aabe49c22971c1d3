/*
 * Code-behind that copies the date chosen in a calendar or in a date picker into one shared text
 * element, so the latest change wins.
 */
using System.Windows;
using System.Windows.Controls;
using System.Windows.Ink;
using System.Windows.Media.Animation;
namespace ApSilverlight.Paginas
{
    public partial class SilverlightCalendar : UserControl
    {
       
        public SilverlightCalendar()
        {
            InitializeComponent();
        }

        private void calendario_SelectedDatesChanged(object sender, SelectionChangedEventArgs e)
        {
            // SelectedDate is nullable, so clearing the selection leaves the text empty.
            btxFecha.Text = calendario.SelectedDate.ToString();
        }

        private void recolectorFechas_SelectedDateChanged(object sender, SelectionChangedEventArgs e)
        {
            btxFecha.Text = recolectorFechas.SelectedDate.ToString();
        }

      
    }
}
