/*
 * Code-behind with no logic; the constructor only loads the page's XAML markup.
 */
using System.Windows;
using System.Windows.Controls;
using System.Windows.Ink;
using System.Windows.Media.Animation;
namespace ApSilverlight.Paginas
{
    public partial class SilverlightTextBlock : UserControl
    {
        public SilverlightTextBlock()
        {
            InitializeComponent();
        }
    }
}
