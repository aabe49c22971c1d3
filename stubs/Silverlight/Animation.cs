// Stand-in for the Silverlight run time: storyboards and their clock. Animated values are not applied.
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Windows.Threading;

namespace System.Windows.Media.Animation
{
    public enum ClockState { Active, Filling, Stopped }

    public struct RepeatBehavior
    {
        public RepeatBehavior(double count) { Count = count; IsForever = false; }
        public static RepeatBehavior Forever => new RepeatBehavior { IsForever = true };
        public double Count { get; private set; }
        internal bool IsForever { get; private set; }
    }

    public abstract class Timeline : DependencyObject
    {
        public Duration Duration { get; set; } = Duration.Automatic;
        public bool AutoReverse { get; set; }
        public RepeatBehavior RepeatBehavior { get; set; } = new RepeatBehavior(1);
        public event EventHandler Completed;

        internal DependencyObject Target { get; set; }

        internal virtual TimeSpan? NaturalLength => Duration.HasTimeSpan ? Duration.TimeSpan : TimeSpan.FromSeconds(1);

        /// <summary>One pass, reversed when AutoReverse, times the repeat count; null for ever.</summary>
        internal TimeSpan? TotalLength
        {
            get
            {
                var one = Duration.IsForever ? null : NaturalLength;
                if (one == null || RepeatBehavior.IsForever) return null;
                return TimeSpan.FromTicks((long)(one.Value.Ticks * (AutoReverse ? 2 : 1) * RepeatBehavior.Count));
            }
        }

        internal void RaiseCompleted() { Completed?.Invoke(this, EventArgs.Empty); }
    }

    public class DoubleAnimation : Timeline
    {
        public double? From { get; set; }
        public double? To { get; set; }
    }

    public class ColorAnimation : Timeline
    {
        public Color? To { get; set; }
    }

    public sealed class Storyboard : Timeline, IClock
    {
        private ClockState state = ClockState.Stopped;
        private bool paused;
        private TimeSpan elapsed;

        public List<Timeline> Children { get; } = new List<Timeline>();

        public static void SetTarget(Timeline element, DependencyObject value) { element.Target = value; }

        internal override void AddChild(object child) { Children.Add((Timeline)child); }

        internal override TimeSpan? NaturalLength
        {
            get
            {
                if (Duration.HasTimeSpan) return Duration.TimeSpan;
                var lengths = Children.Select(c => c.TotalLength).ToList();
                return lengths.Any(l => l == null) ? null : lengths.DefaultIfEmpty(TimeSpan.Zero).Max();
            }
        }

        public void Begin()
        {
            state = ClockState.Active;
            paused = false;
            elapsed = TimeSpan.Zero;
            Dispatcher.Main.AddClock(this);
        }

        public void Pause() { if (state == ClockState.Active) paused = true; }

        public void Resume() { paused = false; }

        public void Stop()
        {
            state = ClockState.Stopped;
            paused = false;
            elapsed = TimeSpan.Zero;
            Dispatcher.Main.RemoveClock(this);
        }

        public ClockState GetCurrentState() { return state; }

        void IClock.Advance(TimeSpan now)
        {
            if (state != ClockState.Active || paused) return;
            // Time here moves only by the fixed Dispatcher.Step each time the dispatcher advances
            // its clocks, and the time passed in is ignored, whereas a Silverlight storyboard
            // follows the real clock.
            elapsed += Dispatcher.Step;
            var total = TotalLength;
            if (total != null && elapsed >= total)
            {
                state = ClockState.Filling;
                Dispatcher.Main.RemoveClock(this);
                RaiseCompleted();
            }
        }

        internal override string Describe()
        {
            return " " + state + (paused ? " paused" : "") + " at=" + elapsed.TotalSeconds.ToString("0.00", CultureInfo.InvariantCulture) + "s";
        }
    }
}
