using System;
using System.Linq;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Navigation;
using ApNavSilverlightSvcAps.RefUsersRolesSvc;

namespace ApNavSilverlightSvcAps.Views
{
    public partial class Usuarios : Page
    {
        public Usuarios()
        {
            InitializeComponent();
        }

        protected override void OnNavigatedTo(NavigationEventArgs e)
        {
            // The service address is resolved against the .xap location, so
            // "../Users/UsersRoles.svc" lands beside the hosting site; a fresh client is built on
            // every navigation.
            var service = new UsersRolesClient("CustomBinding_UsersRoles", new Uri(Application.Current.Host.Source, "../Users/UsersRoles.svc").AbsoluteUri);
            service.UsersCompleted += new EventHandler<UsersCompletedEventArgs>(svcUsersRoles_UsersCompleted);
            service.UsersAsync();
        }

        private void svcUsersRoles_UsersCompleted(object sender, UsersCompletedEventArgs e)
        {
            // Runs when the asynchronous call finishes; a failed call shows its message in the
            // header and leaves the list empty, else the result is copied into a new list before
            // binding.
            if (e.Error != null)
            {
                HeaderText.Text = e.Error.Message;
                return;
            }
            lstUsers.ItemsSource = e.Result.ToList();
        }
    }
}
