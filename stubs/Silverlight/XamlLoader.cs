// Stand-in for the Silverlight run time: reads the XAML embedded in an assembly and builds it onto its component.
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.ExceptionServices;
using System.Windows.Media;
using System.Windows.Media.Animation;
using System.Windows.Media.Imaging;
using System.Xml.Linq;

namespace System.Windows
{
    internal static class XamlLoader
    {
        private const string XamlNs = "http://schemas.microsoft.com/winfx/2006/xaml";
        private static readonly string[] Presentation =
        {
            "http://schemas.microsoft.com/winfx/2006/xaml/presentation",
            "http://schemas.microsoft.com/winfx/2006/xaml/presentation/sdk",
        };
        private static readonly Assembly Runtime = typeof(XamlLoader).Assembly;
        private static readonly Dictionary<string, Type> PresentationTypes = Runtime.GetTypes()
            .Where(t => t.IsPublic && t.Namespace != null && t.Namespace.StartsWith("System.Windows"))
            .GroupBy(t => t.Name).ToDictionary(g => g.Key, g => g.First());

        public static void Load(object component, Uri uri)
        {
            var (assembly, path) = Locate(uri);
            var names = new Dictionary<string, object>();
            Populate(component, Read(assembly, path).Root, new Context { Component = component, Assembly = assembly, Names = names });
            if (component is FrameworkElement fe) fe.NameScope = names;
        }

        /// <summary>Creates the x:Class of the XAML at the address, as a frame does.</summary>
        public static object CreateFromXaml(Uri uri)
        {
            var s = uri.OriginalString;
            if (!s.StartsWith("/") && !s.Contains(";component/"))
                throw new ArgumentException("Navigation is only supported to relative URIs that begin with '/' or contain ';component/'.", nameof(uri));
            var (assembly, path) = Locate(uri);
            var name = (string)Read(assembly, path).Root.Attribute(XName.Get("Class", XamlNs));
            var type = assembly.GetType(name) ?? assembly.GetTypes().First(t => t.FullName.EndsWith("." + name));
            try { return Activator.CreateInstance(type, true); }
            catch (TargetInvocationException ex) { ExceptionDispatchInfo.Capture(ex.InnerException).Throw(); throw; }
        }

        /// <summary>A file of an assembly: /Assembly;component/path, or a path inside the app.</summary>
        public static Stream ReadResource(Uri uri)
        {
            var (assembly, path) = Locate(uri);
            var name = assembly.GetManifestResourceNames().FirstOrDefault(n => string.Equals(n.Replace('\\', '/'), path, StringComparison.OrdinalIgnoreCase));
            if (name == null) throw new InvalidOperationException("No file was found at the location '" + uri.OriginalString + "'.");
            return assembly.GetManifestResourceStream(name);
        }

        private static (Assembly, string) Locate(Uri uri)
        {
            var s = uri.OriginalString;
            int marker = s.IndexOf(";component/", StringComparison.Ordinal);
            if (marker < 0) return (Application.Current.GetType().Assembly, s.TrimStart('/'));
            return (Assembly.Load(s.Substring(0, marker).TrimStart('/')), s.Substring(marker + ";component/".Length));
        }

        private static XDocument Read(Assembly assembly, string path)
        {
            using var stream = ReadResource(new Uri("/" + assembly.GetName().Name + ";component/" + path, UriKind.Relative));
            return XDocument.Load(stream);
        }

        private class Context
        {
            public object Component;
            public Assembly Assembly;
            public Dictionary<string, object> Names;
        }

        private static object Create(XElement element, Context ctx)
        {
            var obj = Activator.CreateInstance(TypeOf(element.Name, ctx));
            Populate(obj, element, ctx);
            return obj;
        }

        private static Type TypeOf(XName name, Context ctx)
        {
            var ns = name.NamespaceName;
            if (Presentation.Contains(ns) && PresentationTypes.TryGetValue(name.LocalName, out var t)) return t;
            if (ns.StartsWith("clr-namespace:"))
            {
                var clr = ns.Substring("clr-namespace:".Length).Split(';')[0] + "." + name.LocalName;
                var found = Runtime.GetType(clr) ?? ctx.Assembly.GetType(clr);
                if (found != null) return found;
            }
            throw new InvalidOperationException("Unknown XAML element " + name);
        }

        private static void Populate(object obj, XElement element, Context ctx)
        {
            foreach (var a in element.Attributes().Where(a => !a.IsNamespaceDeclaration))
            {
                var ns = a.Name.NamespaceName;
                var local = a.Name.LocalName;
                if (ns == XamlNs || (ns.Length == 0 && local == "Name"))
                {
                    if (local == "Name") Register(obj, a.Value, ctx);
                }
                else if (ns.Length > 0 || local.Contains('.')) { }
                else SetAttribute(obj, local, a.Value, ctx);
            }
            foreach (var node in element.Nodes())
            {
                if (node is XText text && !string.IsNullOrWhiteSpace(text.Value) && obj is DependencyObject d) d.AddChild(text.Value.Trim());
                if (!(node is XElement child)) continue;
                if (child.Name.LocalName.Contains('.')) SetPropertyElement(obj, child, ctx);
                else Add(obj, Create(child, ctx));
            }
        }

        private static void Add(object parent, object child)
        {
            if (parent is DependencyObject d) d.AddChild(child);
        }

        private static void Register(object obj, string name, Context ctx)
        {
            ctx.Names[name] = obj;
            if (obj is FrameworkElement fe) fe.Name = name;
        }

        private static void SetAttribute(object obj, string name, string value, Context ctx)
        {
            var type = obj.GetType();
            var ev = type.GetEvent(name);
            if (ev != null)
            {
                var method = ctx.Component.GetType().GetMethod(value, BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic)
                    ?? throw new InvalidOperationException("The handler " + value + " is not a method of " + ctx.Component.GetType());
                ev.AddEventHandler(obj, Delegate.CreateDelegate(ev.EventHandlerType, ctx.Component, method));
                return;
            }
            var p = type.GetProperty(name);
            if (p == null || p.SetMethod == null || !p.SetMethod.IsPublic) return;
            // Binding is the only markup extension read here; any other, such as a StaticResource,
            // falls through to Convert, and a string property then gets the braced text as it
            // stands, where Silverlight resolves it.
            if (value.StartsWith("{Binding"))
            {
                var parts = value.Trim('{', '}').Substring("Binding".Length).Split(',').Select(s => s.Trim()).ToList();
                var path = parts.FirstOrDefault(s => !s.Contains('=')) ?? parts.First(s => s.StartsWith("Path=")).Substring(5);
                ((FrameworkElement)obj).AddBinding(p, path, parts.Contains("Mode=TwoWay"), parts.Contains("ValidatesOnExceptions=True"));
                return;
            }
            p.SetValue(obj, Convert(value, p.PropertyType));
        }

        private static void SetPropertyElement(object obj, XElement element, Context ctx)
        {
            var p = obj.GetType().GetProperty(element.Name.LocalName.Split('.')[1]);
            if (p == null) return;
            var children = element.Elements().ToList();
            if (p.GetValue(obj) is IDictionary dictionary)
            {
                foreach (var child in children)
                {
                    var key = (string)child.Attribute(XName.Get("Key", XamlNs)) ?? (string)child.Attribute(XName.Get("Name", XamlNs));
                    dictionary[key] = Create(child, ctx);
                }
            }
            else if (p.SetMethod != null && p.SetMethod.IsPublic) p.SetValue(obj, Create(children.Single(), ctx));
            else if (p.GetValue(obj) is IList list) foreach (var child in children) list.Add(Create(child, ctx));
        }

        /// <summary>
        /// Only the types listed below convert; any other throws NotSupportedException, where
        /// Silverlight finds a type converter for the property's type.
        /// </summary>
        private static object Convert(string s, Type type)
        {
            type = Nullable.GetUnderlyingType(type) ?? type;
            var inv = CultureInfo.InvariantCulture;
            if (type == typeof(string) || type == typeof(object)) return s;
            if (type == typeof(double)) return double.Parse(s, inv);
            if (type == typeof(int)) return int.Parse(s, inv);
            if (type == typeof(bool)) return bool.Parse(s);
            if (type.IsEnum) return Enum.Parse(type, s, true);
            if (type == typeof(Uri)) return MakeUri(s);
            if (type == typeof(DateTime)) return DateTime.Parse(s, inv);
            if (type == typeof(TimeSpan)) return TimeSpan.Parse(s, inv);
            if (type == typeof(Duration)) return s == "Forever" ? Duration.Forever : s == "Automatic" ? Duration.Automatic : new Duration(TimeSpan.Parse(s, inv));
            // Only a count such as 3x, or Forever, is read here; Silverlight also accepts a
            // duration for RepeatBehavior, which here fails in double.Parse.
            if (type == typeof(RepeatBehavior)) return s == "Forever" ? RepeatBehavior.Forever : new RepeatBehavior(double.Parse(s.TrimEnd('x'), inv));
            if (type == typeof(Color)) return ParseColor(s);
            if (type == typeof(Brush)) return new SolidColorBrush(ParseColor(s));
            if (type == typeof(ImageSource)) return new BitmapImage(MakeUri(s));
            if (type == typeof(Point)) return ParsePoint(s);
            if (type == typeof(PointCollection))
            {
                var points = new PointCollection();
                points.AddRange(s.Split(' ', StringSplitOptions.RemoveEmptyEntries).Select(ParsePoint));
                return points;
            }
            throw new NotSupportedException("No XAML conversion to " + type);
        }

        /// <summary>An address with a scheme is absolute; anything else, '/path' included, is relative.</summary>
        internal static Uri MakeUri(string s)
        {
            return new Uri(s, s.Contains("://") ? UriKind.Absolute : UriKind.Relative);
        }

        private static Point ParsePoint(string s)
        {
            var xy = s.Split(',');
            return new Point(double.Parse(xy[0], CultureInfo.InvariantCulture), double.Parse(xy[1], CultureInfo.InvariantCulture));
        }

        private static Color ParseColor(string s)
        {
            if (s.StartsWith("#"))
            {
                var hex = s.Substring(1);
                if (hex.Length == 6) hex = "FF" + hex;
                var argb = uint.Parse(hex, NumberStyles.HexNumber);
                return Color.FromArgb((byte)(argb >> 24), (byte)(argb >> 16), (byte)(argb >> 8), (byte)argb);
            }
            var known = System.Drawing.Color.FromName(s);
            if (!known.IsKnownColor) throw new FormatException("Unknown colour " + s);
            return Color.FromArgb(known.A, known.R, known.G, known.B);
        }
    }
}
