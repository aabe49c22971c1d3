// Stand-in for the Silverlight run time: brushes, transforms, shapes, pictures and media. Nothing is drawn or decoded.
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Windows.Media;
using System.Windows.Threading;

namespace System.Windows.Media
{
    public struct Color
    {
        public byte A { get; set; }
        public byte R { get; set; }
        public byte G { get; set; }
        public byte B { get; set; }
        public static Color FromArgb(byte a, byte r, byte g, byte b) { return new Color { A = a, R = r, G = g, B = b }; }
        public override string ToString() { return string.Format("#{0:X2}{1:X2}{2:X2}{3:X2}", A, R, G, B); }
    }

    public class Brush : DependencyObject { }

    public class SolidColorBrush : Brush
    {
        public SolidColorBrush() { }
        public SolidColorBrush(Color color) { Color = color; }
        public Color Color { get; set; }
        public override string ToString() { return Color.ToString(); }
    }

    public class GradientStop : DependencyObject
    {
        public Color Color { get; set; }
        public double Offset { get; set; }
        public override string ToString() { return Color + " " + Offset.ToString(CultureInfo.InvariantCulture); }
    }

    public class GradientBrush : Brush
    {
        public List<GradientStop> GradientStops { get; } = new List<GradientStop>();
        internal override void AddChild(object child) { GradientStops.Add((GradientStop)child); }
        public override string ToString() { return GetType().Name + "(" + string.Join(", ", GradientStops) + ")"; }
    }

    public class LinearGradientBrush : GradientBrush
    {
        public Point StartPoint { get; set; }
        public Point EndPoint { get; set; } = new Point(1, 1);
    }

    public class RadialGradientBrush : GradientBrush { }

    public class PointCollection : List<Point> { }

    public struct Matrix
    {
        public Matrix(double m11, double m12, double m21, double m22, double offsetX, double offsetY)
        {
            M11 = m11; M12 = m12; M21 = m21; M22 = m22; OffsetX = offsetX; OffsetY = offsetY;
        }
        public double M11 { get; set; }
        public double M12 { get; set; }
        public double M21 { get; set; }
        public double M22 { get; set; }
        public double OffsetX { get; set; }
        public double OffsetY { get; set; }
        public override string ToString()
        {
            return string.Format(CultureInfo.InvariantCulture, "Matrix({0}, {1}, {2}, {3}, {4}, {5})", M11, M12, M21, M22, OffsetX, OffsetY);
        }
    }

    public class Transform : DependencyObject { }

    public class MatrixTransform : Transform
    {
        public Matrix Matrix { get; set; }
        public override string ToString() { return Matrix.ToString(); }
    }

    public class RotateTransform : Transform
    {
        public double Angle { get; set; }
        public double CenterX { get; set; }
        public double CenterY { get; set; }
        public override string ToString() { return "Rotate(" + Angle.ToString(CultureInfo.InvariantCulture) + ")"; }
    }

    public class ImageSource : DependencyObject { }
}

namespace System.Windows.Media.Imaging
{
    public class BitmapImage : ImageSource
    {
        public BitmapImage(Uri uriSource) { UriSource = uriSource; }
        public Uri UriSource { get; set; }
        public override string ToString() { return UriSource?.OriginalString; }
    }
}

namespace System.Windows.Shapes
{
    public class Shape : FrameworkElement
    {
        public Brush Fill { get; set; }
        public Brush Stroke { get; set; }
        internal override string Describe()
        {
            return (Fill == null ? "" : " fill=" + Fill) + (RenderTransform == null ? "" : " transform=" + RenderTransform);
        }
    }

    public class Rectangle : Shape { }

    public class Ellipse : Shape { }

    public class Polygon : Shape
    {
        public PointCollection Points { get; set; } = new PointCollection();
    }
}

namespace System.Windows.Controls
{
    public enum MediaElementState { Closed, Opening, Buffering, Playing, Paused, Stopped }

    /// <summary>Plays a PCM WAVE file of the app: its length comes from the file, the position moves with the dispatcher's clock.</summary>
    public class MediaElement : FrameworkElement, IClock
    {
        private Uri source;
        private TimeSpan position;
        private bool playWhenOpen;

        public bool AutoPlay { get; set; } = true;
        public double Volume { get; set; } = 0.5;
        public double Balance { get; set; }
        public bool IsMuted { get; set; }
        public Duration NaturalDuration { get; private set; } = Duration.Automatic;
        public MediaElementState CurrentState { get; private set; } = MediaElementState.Closed;

        public event RoutedEventHandler MediaOpened;
        public event RoutedEventHandler MediaEnded;
        public event EventHandler<ExceptionRoutedEventArgs> MediaFailed;
        public event RoutedEventHandler CurrentStateChanged;

        public Uri Source
        {
            get { return source; }
            set
            {
                source = value;
                SetState(MediaElementState.Opening);
                Dispatcher.Main.BeginInvoke(Open);
            }
        }

        public TimeSpan Position
        {
            get { return position; }
            set { position = value < TimeSpan.Zero ? TimeSpan.Zero : NaturalDuration.HasTimeSpan && value > NaturalDuration.TimeSpan ? NaturalDuration.TimeSpan : value; }
        }

        public void Play()
        {
            if (NaturalDuration.HasTimeSpan) SetState(MediaElementState.Playing);
            else playWhenOpen = true;
        }

        public void Pause()
        {
            if (NaturalDuration.HasTimeSpan) SetState(MediaElementState.Paused);
        }

        public void Stop()
        {
            position = TimeSpan.Zero;
            if (NaturalDuration.HasTimeSpan) SetState(MediaElementState.Stopped);
        }

        private void Open()
        {
            try
            {
                // Only a stream that starts with RIFF is opened; any other data raises
                // MediaFailed. Silverlight's MediaElement instead decodes formats such as MP3 and
                // WMA. Volume, Balance and IsMuted are only stored and shown, since no sound is
                // made.
                NaturalDuration = new Duration(WaveLength(XamlLoader.ReadResource(source)));
            }
            catch (Exception ex)
            {
                SetState(MediaElementState.Closed);
                MediaFailed?.Invoke(this, new ExceptionRoutedEventArgs(ex));
                return;
            }
            Dispatcher.Main.AddClock(this);
            MediaOpened?.Invoke(this, new RoutedEventArgs());
            SetState(AutoPlay || playWhenOpen ? MediaElementState.Playing : MediaElementState.Stopped);
        }

        /// <summary>The data chunk's size over the format chunk's bytes a second.</summary>
        private static TimeSpan WaveLength(Stream stream)
        {
            using var r = new BinaryReader(stream);
            if (new string(r.ReadChars(4)) != "RIFF") throw new InvalidDataException("The media is not a WAVE file");
            r.ReadInt32();
            r.ReadChars(4);
            int bytesPerSecond = 0;
            while (true)
            {
                var id = new string(r.ReadChars(4));
                int size = r.ReadInt32();
                if (id == "data") return TimeSpan.FromSeconds((double)size / bytesPerSecond);
                var chunk = r.ReadBytes(size);
                if (id == "fmt ") bytesPerSecond = BitConverter.ToInt32(chunk, 8);
            }
        }

        private void SetState(MediaElementState state)
        {
            if (state == CurrentState) return;
            CurrentState = state;
            CurrentStateChanged?.Invoke(this, new RoutedEventArgs());
        }

        void IClock.Advance(TimeSpan now)
        {
            if (CurrentState != MediaElementState.Playing) return;
            // The now argument is ignored, and each tick moves the position by one Dispatcher.Step
            // while the state is Playing. A Silverlight MediaElement's position follows the real
            // playback instead.
            position += Dispatcher.Step;
            if (position < NaturalDuration.TimeSpan) return;
            position = NaturalDuration.TimeSpan;
            SetState(MediaElementState.Paused);
            MediaEnded?.Invoke(this, new RoutedEventArgs());
        }

        internal override string Describe()
        {
            return string.Format(CultureInfo.InvariantCulture, " state={0} position={1:0.00}s duration={2} volume={3} balance={4} muted={5}",
                CurrentState, position.TotalSeconds, NaturalDuration.HasTimeSpan ? NaturalDuration.TimeSpan.TotalSeconds.ToString("0.00", CultureInfo.InvariantCulture) + "s" : "-",
                Volume, Balance, IsMuted);
        }
    }
}
