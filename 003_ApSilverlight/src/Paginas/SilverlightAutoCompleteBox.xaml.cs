/*
 * Fills acbProvincias with a fixed list of fifty province names. popUpProvincias opens whenever
 * the box gains focus and closes on a left click on the popup. Filtro has the shape of a
 * text-and-item filter predicate.
 */
using System;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Documents;
using System.Windows.Ink;
using System.Windows.Input;
using System.Windows.Media.Animation;
using System.Collections.Generic;

namespace ApSilverlight.Paginas
{
    public partial class SilverlightAutoCompleteBox : UserControl
    {
        List<CPersona> listaPersonas = new List<CPersona>();

        public SilverlightAutoCompleteBox()
        {
            InitializeComponent();
            acbProvincias.ItemsSource = new string[]{"Álava (Araba)",
"Albacete",
"Alicante",
"Almería",
"Asturias",
"Ávila",
"Badajoz",
"Barcelona",
"Burgos",
"Cantabria",
"Castellón",
"Ciudad Real",
"Cuenca",
"Cáceres",
"Cádiz",
"Córdoba",
"Gerona (Girona)",
"Granada",
"Guadalajara",
"Guipúzcoa (Gipuzkoa)",
"Huelva",
"Huesca",
"Islas Baleares (Illes Balears)",
"Jaén",
"La Coruña (A Coruña)",
"La Rioja",
"Las Palmas",
"León",
"Lugo",
"Lérida (Lleida)",
"Madrid",
"Murcia",
"Málaga",
"Navarra",
"Orense (Ourense)",
"Palencia",
"Pontevedra",
"Salamanca",
"Santa Cruz de Tenerife",
"Segovia",
"Sevilla",
"Soria",
"Tarragona",
"Teruel",
"Toledo",
"Valencia",
"Valladolid",
"Vizcaya (Bizkaia)",
"Zamora",
"Zaragoza"
                };

        }

        /// <summary>
        /// Ignores the typed text and keeps an item only if it is a CPersona whose phone starts
        /// with "686". For example, "686 123 456" passes and "612 345 678" does not.
        /// </summary>
        public Boolean Filtro(String texto, Object objeto)
        {
            return (objeto as CPersona).Telefono.StartsWith("686");
        }

        private void acbProvincias_GotFocus(object sender, RoutedEventArgs e)
        {
            this.popUpProvincias.IsOpen = true;
        }

        private void popUpProvincias_MouseLeftButtonDown(object sender, MouseButtonEventArgs e)
        {
            this.popUpProvincias.IsOpen = false;
        }
    }
}
