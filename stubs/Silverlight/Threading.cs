// Stand-in for the Silverlight run time: the one dispatcher thread, its timers, mouse events and the page's script.
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.ExceptionServices;
using System.Threading;

namespace System.Windows.Threading
{
    /// <summary>Something that moves on when time passes: timers, storyboards, media.</summary>
    internal interface IClock
    {
        void Advance(TimeSpan now);
    }

    public sealed class Dispatcher
    {
        internal static Dispatcher Main { get; private set; } = new Dispatcher();
        internal static readonly TimeSpan Step = TimeSpan.FromMilliseconds(10);
        private static readonly TimeSpan ReplyTimeout = TimeSpan.FromSeconds(30);

        private readonly BlockingCollection<Action> queue = new BlockingCollection<Action>();
        private readonly List<IClock> clocks = new List<IClock>();
        private int pending;

        internal TimeSpan Now { get; private set; }

        internal static void Reset() { Main = new Dispatcher(); }

        public void BeginInvoke(Action a) { queue.Add(a); }

        public void BeginInvoke(Delegate d, params object[] args)
        {
            queue.Add(() =>
            {
                try { d.DynamicInvoke(args); }
                catch (Reflection.TargetInvocationException ex) { ExceptionDispatchInfo.Capture(ex.InnerException).Throw(); }
            });
        }

        /// <summary>Runs input on the dispatcher: what escapes goes to Application.UnhandledException.</summary>
        internal void Run(Action a)
        {
            try { a(); }
            catch (Exception ex) { Application.Report(ex); }
        }

        /// <summary>Runs what is queued, waiting for service replies still on their way.</summary>
        internal void DoEvents()
        {
            while (true)
            {
                if (queue.TryTake(out var a, Volatile.Read(ref pending) > 0 ? ReplyTimeout : TimeSpan.Zero)) { Run(a); continue; }
                if (Volatile.Read(ref pending) == 0) return;
                throw new TimeoutException("No reply from the service");
            }
        }

        /// <summary>Lets time pass: timers, storyboards and media move on in steps.</summary>
        internal void Wait(TimeSpan span)
        {
            var end = Now + span;
            while (Now < end)
            {
                Now += Step;
                foreach (var c in clocks.ToList()) Run(() => c.Advance(Now));
                DoEvents();
            }
        }

        internal void AddClock(IClock c) { if (!clocks.Contains(c)) clocks.Add(c); }
        internal void RemoveClock(IClock c) { clocks.Remove(c); }

        /// <summary>A call leaves the dispatcher; its completion comes back through Complete.</summary>
        internal void Begin() { Interlocked.Increment(ref pending); }

        internal void Complete(Action a)
        {
            queue.Add(() =>
            {
                Interlocked.Decrement(ref pending);
                a();
            });
        }
    }

    public class DispatcherTimer : IClock
    {
        private TimeSpan next;
        private bool running;
        public TimeSpan Interval { get; set; }
        public event EventHandler Tick;

        public void Start()
        {
            next = Dispatcher.Main.Now + Interval;
            running = true;
            Dispatcher.Main.AddClock(this);
        }

        public void Stop()
        {
            running = false;
            Dispatcher.Main.RemoveClock(this);
        }

        void IClock.Advance(TimeSpan now)
        {
            if (running && now >= next)
            {
                next = now + Interval;
                Tick?.Invoke(this, EventArgs.Empty);
            }
        }
    }
}

namespace System.Windows.Input
{
    public delegate void MouseButtonEventHandler(object sender, MouseButtonEventArgs e);

    public class MouseButtonEventArgs : RoutedEventArgs
    {
        public bool Handled { get; set; }
    }
}

namespace System.Windows.Browser
{
    public static class HtmlPage
    {
        public static HtmlWindow Window { get; } = new HtmlWindow();
    }

    public class HtmlWindow
    {
        /// <summary>The browser that hosts the plug-in shows what the page's script is given.</summary>
        internal static event Action<string> Evaluated;

        public object Eval(string code)
        {
            Evaluated?.Invoke(code);
            return null;
        }
    }
}
