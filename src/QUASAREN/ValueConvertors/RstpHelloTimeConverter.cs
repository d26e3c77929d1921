/*
 * Shifts a hello time by one between a 1-based value and a 0-based index: Convert turns 2 into 1,
 * and ConvertBack turns 1 back into 2.
 */
using System;
using System.Windows.Data;
using System.Globalization;
using System.Windows;
namespace QUASAREN.ValueConvertors
{
    [Serializable()]
    public class RstpHelloTimeConverter : IValueConverter
    {

        public object Convert(object value, Type targetType, object parameter, CultureInfo culture)
        {
            return (int)value-1;
        }

        public object ConvertBack(object value, Type targetType, object parameter, CultureInfo culture)
        {
            return (int)value+1;
        }
    }
}
