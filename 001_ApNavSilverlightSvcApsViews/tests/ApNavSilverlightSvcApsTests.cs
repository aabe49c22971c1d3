using System.IO;
using System.Linq;
using Navegador;
using SitioWeb;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace ApNavSilverlightSvcAps.Tests
{
    public class ApNavSilverlightSvcApsTests
    {
        [Fact]
        public void StartShowsMainPageWithUsuariosInItsFrame()
        {
            using var s = new Sesion("ApNavSilverlightSvcAps");
            var screen = s.Screen();
            Assert.StartsWith("MainPage", screen);
            Assert.Contains("Frame ContentFrame source=/Users.xaml", screen);
            Assert.Contains("Usuarios", screen);
        }

        [Fact]
        public void UsuariosListsTheSiteUsersInOrder()
        {
            using var s = new Sesion("ApNavSilverlightSvcAps");
            // The expected names are the text before the first colon of each line in usuarios.txt
            // that contains a colon and does not start with #, kept in file order. For example, a
            // line "a:b" gives "a".
            var names = File.ReadAllLines("usuarios.txt").Where(l => l.Contains(':') && !l.StartsWith("#")).Select(l => l.Split(':')[0]);
            Assert.Contains("ListBox lstUsers items=[" + string.Join(", ", names) + "]", s.Screen());
        }

        [Fact]
        public void UnreachableSiteShowsTheCallsErrorAndNoUsers()
        {
            string address;
            // The site is started only to get a free address and is disposed at once, so the
            // session below points at an address where nothing listens any more.
            using (var site = new Sitio()) address = site.Address.AbsoluteUri;
            using var s = new Sesion("ApNavSilverlightSvcAps", null, address);
            var screen = s.Screen();
            Assert.Contains("TextBlock HeaderText text=\"Connection refused", screen);
            Assert.Contains("ListBox lstUsers items=[]", screen);
        }

        [Fact]
        public void PagesOpenByTheirAddress()
        {
            using var s = new Sesion("ApNavSilverlightSvcAps");
            Assert.Contains("source=/Agregar.xaml\n      Agregar", s.Run("go /Agregar.xaml"));
            Assert.Contains("HeaderText text=\"Borrar\"", s.Run("go /Borrar.xaml"));
            Assert.Contains("source=/Mostrar.xaml\n      Mostrar", s.Run("go /Mostrar.xaml"));
        }
    }
}
