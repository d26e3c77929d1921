/*
 * Turns a bool into Visible or Collapsed for a binding; Collapsed also gives up the layout space.
 * A null or non-bool value throws on the cast. ConvertBack always throws NotSupportedException, so
 * the converter only serves one-way bindings.
 */
#region

using System;
using System.Windows;
using System.Windows.Data;

#endregion

namespace QUASAREN.ValueConvertors
{
    [Serializable]
    public class VisibilityConverter : IValueConverter
    {
        public object Convert(object value, Type targetType, object parameter, System.Globalization.CultureInfo culture)
        {
            return ((bool) value) ? Visibility.Visible : Visibility.Collapsed;
        }

        public object ConvertBack(object value, Type targetType, object parameter,
            System.Globalization.CultureInfo culture)
        {
            throw new NotSupportedException();
        }
    }
}
