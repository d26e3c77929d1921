using System;
using System.Globalization;
using System.Windows.Data;

namespace QUASAREN.ValueConvertors
{
    /// <summary>Конвертор - RSTP приоритет порта</summary>
    [Serializable]
    public class RstpPriorityConverter : IValueConverter
    {
        /// <summary>
        /// Port priority choices are 0 to 240 in steps of 16, so the list position is value / 16.
        /// </summary>
        public object Convert(object value, Type targetType, object parameter, CultureInfo culture)
        {
            return (int)value / 16;
        }

        public object ConvertBack(object value, Type targetType, object parameter, CultureInfo culture)
        {
            return (int)value * 16;
        }
    }
}
