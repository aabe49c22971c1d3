/*
 * Root control whose constructor builds its XAML, content frame included.
 */
using System.Windows.Controls;

namespace ApNavSilverlightSvcAps
{
    public partial class MainPage : UserControl
    {
        public MainPage()
        {
            InitializeComponent();
        }
    }
}
