using System;
using System.Globalization;
using System.Windows.Data;

namespace QUASAREN.ValueConvertors
{
    /// <summary>Конвертор - RSTP на порту включен</summary>
    [Serializable]
    public class RstpEnabledConverter : IValueConverter
    {
        public object Convert(object value, Type targetType, object parameter, CultureInfo culture)
        {
            // The device value is an int; any non-zero value checks the box.
            return (int)value != 0;
        }

        public object ConvertBack(object value, Type targetType, object parameter, CultureInfo culture)
        {
            return (bool)value ? 1 : 0;
        }
    }
}
