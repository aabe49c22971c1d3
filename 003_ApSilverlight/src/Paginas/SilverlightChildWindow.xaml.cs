/*
 * Keeps one Login dialog for the life of the control and subscribes to its Closed event once in
 * the constructor. The button opens the dialog only while its caption is not "Cerrar sesión". A
 * successful close shows a welcome text and switches the caption.
 */
using System;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Ink;
using System.Windows.Media.Animation;

namespace ApSilverlight.Paginas
{
    public partial class SilverlightChildWindow : UserControl
    {
        private Login ventanaHija = new Login();
        public SilverlightChildWindow()
        {
            InitializeComponent();
            ventanaHija.Closed += new EventHandler(ventanaHija_Closed);
        }

        private void btInicioSesion_Click(object sender, RoutedEventArgs e)
        {
            // The button caption is the only signed-in flag, so once it reads "Cerrar sesión"
            // later clicks do nothing.
            if (this.btInicioSesion.Content.ToString() == "Cerrar sesión")
                return;
            // Show returns at once without waiting for the dialog, so the result is handled in the
            // Closed handler.
            ventanaHija.Show();
            System.Diagnostics.Debug.WriteLine("Se invocó a Show");
        }

        private void ventanaHija_Closed(object sender, EventArgs e)
        {
            // DialogResult is a nullable bool. Only true updates the page, and false or null
            // leaves it unchanged.
            if (ventanaHija.DialogResult == true)
            {
                tbInfo.Text = "Bienvenido " + ventanaHija.Usuario + " a este sitio Web.";
                btInicioSesion.Content = "Cerrar sesión";
            }
        }
    }
}
