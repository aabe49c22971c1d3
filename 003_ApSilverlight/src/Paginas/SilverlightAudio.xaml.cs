/*
 * Drives a MediaElement from buttons, checkboxes and sliders. A DispatcherTimer copies the
 * playback position into the status text and the position slider. The timer runs only while
 * playback should advance: play starts it, and stop, pause and an unrepeated end stop it. Dragging
 * the position slider pauses on press, then seeks and resumes on release.
 */
using System;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Threading;


namespace ApSilverlight.Paginas
{
    public partial class SilverlightAudio : UserControl
    {
        DispatcherTimer temporizador;
        public SilverlightAudio()
        {
            InitializeComponent();
            temporizador = new DispatcherTimer();
            // A 0.1-second interval gives ten position updates per second.
            temporizador.Interval = TimeSpan.FromSeconds(0.1);
            temporizador.Tick += new EventHandler(Temporizador_Tick);
            // The handlers are registered with handledEventsToo set to true, so they still run
            // when the slider marks the mouse event as handled itself.
            sliderPosicion.AddHandler(UIElement.MouseLeftButtonDownEvent, new System.Windows.Input.MouseButtonEventHandler(sliderPosicion_MouseLeftButtonDown), true);
            sliderPosicion.AddHandler(UIElement.MouseLeftButtonUpEvent, new System.Windows.Input.MouseButtonEventHandler(sliderPosicion_MouseLeftButtonUp), true);
        }
        private void Temporizador_Tick(object sender, EventArgs e)
        {
            // Strips trailing zeros from the fraction: "00:00:03.2500000" becomes "00:00:03.25";
            // a whole second such as "00:00:10" has no fraction and stays as it is.
            string posicion = meReproductor.Position.ToString();
            tbkEstado.Text = posicion.Contains(".") ? posicion.TrimEnd(new Char[] { '0' }) : posicion;
            // Setting the slider here does not seek, because the player is only repositioned when
            // the mouse button is released.
            sliderPosicion.Value = meReproductor.Position.TotalSeconds;
        }

        private void meReproductor_MediaOpened(object sender, RoutedEventArgs e)
        {
            // The maximum is in seconds, the same unit as the tick and the release handler. A
            // three-minute file gives 180.
            sliderPosicion.Maximum = meReproductor.NaturalDuration.TimeSpan.TotalSeconds;
        }

        private void btReproducir_Click(object sender, RoutedEventArgs e)
        {
            temporizador.Start();
            meReproductor.Play();
        }

        private void btParar_Click(object sender, RoutedEventArgs e)
        {
            meReproductor.Stop();
            temporizador.Stop();
        }

        private void btPausa_Click(object sender, RoutedEventArgs e)
        {
            meReproductor.Pause();
            temporizador.Stop();
        }

        /// <summary>
        /// When repeat is checked, the position is rewound and play restarts while the timer keeps
        /// running. Otherwise the timer stops, leaving the final position shown.
        /// </summary>
        private void meReproductor_MediaEnded(object sender, RoutedEventArgs e)
        {
            if (chbRepetir.IsChecked == true)
            {
                meReproductor.Position = TimeSpan.Zero;
                meReproductor.Play();
            }
            else
                temporizador.Stop();
        }

        private void chbSilencio_Click(object sender, RoutedEventArgs e)
        {
            meReproductor.IsMuted = chbSilencio.IsChecked.Value;
        }

        /// <summary>
        /// The status text has three writers: this handler, the state change and each timer tick. A
        /// message shown here is replaced by the next of them.
        /// </summary>
        private void meReproductor_MediaFailed(object sender, ExceptionRoutedEventArgs e)
        {
            tbkEstado.Text = e.ErrorException.Message;
        }

        private void meReproductor_CurrentStateChanged(object sender, RoutedEventArgs e)
        {
            tbkEstado.Text = this.meReproductor.CurrentState.ToString();
        }

        private void sliderVolumen_ValueChanged(object sender, RoutedPropertyChangedEventArgs<double> e)
        {
            // ValueChanged can fire while InitializeComponent is still setting the slider's
            // initial value, before the media element field is assigned.
            if (meReproductor != null)
                meReproductor.Volume = sliderVolumen.Value;
        }

        private void sliderBalance_ValueChanged(object sender, RoutedPropertyChangedEventArgs<double> e)
        {
            if (meReproductor != null)
                meReproductor.Balance = sliderBalance.Value;
        }

        private void sliderPosicion_MouseLeftButtonDown(object sender, System.Windows.Input.MouseButtonEventArgs e)
        {
            // Reuses the pause handler so the timer stops too and does not move the thumb during a
            // drag. That handler ignores the null arguments.
            btPausa_Click(btPausa, null);
        }

        private void sliderPosicion_MouseLeftButtonUp(object sender, System.Windows.Input.MouseButtonEventArgs e)
        {
            // The slider value in seconds becomes the new position, so 42.5 seeks to 42.5 s.
            // Playback and the timer then start whatever the earlier state was.
            meReproductor.Position = TimeSpan.FromSeconds(sliderPosicion.Value);
            meReproductor.Play();
            temporizador.Start();
        }
    }
}
