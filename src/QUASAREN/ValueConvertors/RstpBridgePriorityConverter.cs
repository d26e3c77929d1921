using System;
using System.Globalization;
using System.Windows.Data;

namespace QUASAREN.ValueConvertors
{
    /// <summary>Конвертор - RSTP приоритет моста</summary>
    [Serializable]
    public class RstpBridgePriorityConverter : IValueConverter
    {
        /// <summary>
        /// Bridge priority choices are 0 to 61440 in steps of 4096, so the list position is
        /// value / 4096.
        /// </summary>
        public object Convert(object value, Type targetType, object parameter, CultureInfo culture)
        {
            return (int)value / 4096;
        }

        public object ConvertBack(object value, Type targetType, object parameter, CultureInfo culture)
        {
            return (int)value * 4096;
        }
    }
}
