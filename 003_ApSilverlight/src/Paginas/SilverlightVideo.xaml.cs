/*
 * Code-behind for a media page whose three buttons call Play, Pause and Stop on one media element,
 * which is also stopped when playback ends.
 */
using System.Windows;
using System.Windows.Controls;
using System.Windows.Ink;
using System.Windows.Media.Animation;

namespace ApSilverlight.Paginas
{
    public partial class SilverlightVideo : UserControl
    {

        public SilverlightVideo()
        {
            InitializeComponent();
        }

        private void btReproducir_Click(object sender, RoutedEventArgs e)
        {
            meReproductor.Play();
        }

        private void btPausa_Click(object sender, RoutedEventArgs e)
        {
            meReproductor.Pause();
        }

        private void btParar_Click(object sender, RoutedEventArgs e)
        {
            meReproductor.Stop();
        }

        private void meReproductor_MediaEnded(object sender, RoutedEventArgs e)
        {
            // Stop rewinds to the start, so pressing play after the media ends plays it again from
            // the beginning.
            meReproductor.Stop();
        }
    }
}
