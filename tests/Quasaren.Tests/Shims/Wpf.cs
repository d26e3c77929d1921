// Test-side stand-ins for the few WPF types that the program's non-UI files touch (WPF does not
// run on Linux). Only the members those files use.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Windows.Threading;

namespace System.Windows
{
    public struct Point
    {
        public double X { get; set; }
        public double Y { get; set; }
    }

    [Serializable]
    public struct Size
    {
        public double Width { get; set; }
        public double Height { get; set; }
    }

    public struct Rect
    {
        public double Top { get; set; }
        public double Left { get; set; }
        public double Width { get; set; }
        public double Height { get; set; }
    }

    public enum Visibility { Visible, Hidden, Collapsed }

    public class Window
    {
    }

    /// <summary>
    /// Application.Current with its MainWindow, resources and a dispatcher. As in the program there
    /// is one for the whole run: the program's App with a MainWindow (Shims/App.cs).
    /// </summary>
    public class Application
    {
        public static Application Current { get; } = new QUASAREN.App { MainWindow = new QUASAREN.MainWindow() };

        public Window MainWindow { get; set; }
        public Dispatcher Dispatcher { get; } = new Dispatcher();
        public Dictionary<object, object> Resources { get; } = new Dictionary<object, object>();

        public object FindResource(object key) { return Resources[key]; }
    }
}

namespace System.Windows.Threading
{
    /// <summary>Runs each call at once on the caller's thread.</summary>
    public class Dispatcher
    {
        public DispatcherOperation BeginInvoke(Delegate method, params object[] args)
        {
            method.DynamicInvoke(args);
            return new DispatcherOperation();
        }
    }

    public enum DispatcherOperationStatus { Pending, Aborted, Completed, Executing }

    public class DispatcherOperation
    {
        public DispatcherOperationStatus Wait(TimeSpan timeout) { return DispatcherOperationStatus.Completed; }
    }
}

namespace System.Windows.Data
{
    public interface IValueConverter
    {
        object Convert(object value, Type targetType, object parameter, CultureInfo culture);
        object ConvertBack(object value, Type targetType, object parameter, CultureInfo culture);
    }

    public class Binding
    {
        public static readonly object DoNothing = new object();
    }
}

namespace System.Windows.Media
{
    public abstract class Brush
    {
    }

    public sealed class SolidColorBrush : Brush
    {
        readonly string name;
        public SolidColorBrush(string name) { this.name = name; }
        public override string ToString() { return name; }
    }

    public static class Brushes
    {
        public static readonly Brush Black = new SolidColorBrush("Black");
        public static readonly Brush Red = new SolidColorBrush("Red");
        public static readonly Brush Green = new SolidColorBrush("Green");
        public static readonly Brush Yellow = new SolidColorBrush("Yellow");
        public static readonly Brush Pink = new SolidColorBrush("Pink");
        public static readonly Brush Lime = new SolidColorBrush("Lime");
        public static readonly Brush LightGray = new SolidColorBrush("LightGray");
        public static readonly Brush LightGreen = new SolidColorBrush("LightGreen");
        public static readonly Brush MediumSpringGreen = new SolidColorBrush("MediumSpringGreen");
        public static readonly Brush Transparent = new SolidColorBrush("Transparent");
    }
}

namespace System.Windows.Input
{
    public class ExecutedRoutedEventArgs : EventArgs
    {
    }
}

// Namespaces the files name in using lines without using anything from them.
namespace System.Windows.Markup { }
namespace System.Windows.Controls { }
namespace System.Windows.Controls.Primitives { }
namespace System.Windows.Media.Effects { }
namespace System.Windows.Media.Animation { }
namespace QUASAREN.Dialogs.Settings { }
