/*
 * Code-behind for a rotation animation driven by start, pause, resume and stop buttons. Start and
 * stop each aim their storyboard at the hexagon's render transform and begin it, but only while
 * that storyboard is stopped. When the stopping storyboard completes, its handler stops both
 * storyboards.
 */
using System;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Ink;
using System.Windows.Media.Animation;

namespace ApSilverlight.Paginas
{
    public partial class SilverlightTransformAnimada : UserControl
    {
        public SilverlightTransformAnimada()
        {
            InitializeComponent();
        }

        private void Inicio_Click(object sender, RoutedEventArgs e)
        {
            // The Stopped check keeps repeated clicks from restarting a rotation that is already
            // running or paused.
            if (sbRotacionHexagono.GetCurrentState() == ClockState.Stopped)
            {
                Storyboard.SetTarget(sbRotacionHexagono, Hexagono.RenderTransform );
                sbRotacionHexagono.Begin();
            }
                
        }

        private void Pausa_Click(object sender, RoutedEventArgs e)
        {
            sbRotacionHexagono.Pause();
        }

        private void Continuar_Click(object sender, RoutedEventArgs e)
        {
            sbRotacionHexagono.Resume();
        }

        private void Parar_Click(object sender, RoutedEventArgs e)
        {
            if (sbPararRotHexagono.GetCurrentState() == ClockState.Stopped)
            {
                Storyboard.SetTarget(sbPararRotHexagono, Hexagono.RenderTransform);
                sbPararRotHexagono.Begin();
            }
        }

        private void sbPararRotHexagono_Completed(object sender, EventArgs e)
        {
            // Stopping both storyboards clears their animated values and returns them to Stopped,
            // so the start button can run the rotation again.
            sbPararRotHexagono.Stop();
            sbRotacionHexagono.Stop();
        }
    }
}
