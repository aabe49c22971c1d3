/*
 * Dialog that collects a user name and password. The OK and Cancel handlers set DialogResult to
 * true or false, which closes the window. The caller then reads Usuario and Contraseña from the
 * same instance.
 */
using System.Windows;
using System.Windows.Controls;
using System.Windows.Ink;
using System.Windows.Media.Animation;

namespace ApSilverlight.Paginas
{
    public partial class Login : ChildWindow
    {
        public Login()
        {
            InitializeComponent();
        }

        private void OKButton_Click(object sender, RoutedEventArgs e)
        {
            this.DialogResult = true;
        }

        private void CancelButton_Click(object sender, RoutedEventArgs e)
        {
            this.DialogResult = false;
        }
        public string Usuario
        {
            get
            {
                return txtUsuario.Text;
            }
        }
        public string Contraseña
        {
            get { return txtContraseña.Password; }
        }
    }
}
