using System;
using System.Globalization;
using System.Windows.Data;

namespace QUASAREN.ValueConvertors
{
    /// <summary>Конвертор - RSTP Forward Delay</summary>
    [Serializable]
    public class RstpForwardDelayConverter : IValueConverter
    {
        /// <summary>
        /// Forward delay choices run from 4 to 30, so list position 0 stands for 4.
        /// </summary>
        public object Convert(object value, Type targetType, object parameter, CultureInfo culture)
        {
            return (int)value - 4;
        }

        public object ConvertBack(object value, Type targetType, object parameter, CultureInfo culture)
        {
            return (int)value + 4;
        }
    }
}
