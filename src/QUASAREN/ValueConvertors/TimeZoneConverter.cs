using System;
using System.Windows.Data;

namespace QUASAREN.ValueConvertors
{
    /// <summary>Конвертор - часовой пояс</summary>
    [Serializable]
    public class TimeZoneConverter : IValueConverter
    {
        /// <summary>Конвертирование данных</summary>
        /// <param name="value">Входное значение</param>
        /// <param name="targetType">Входной тип данных</param>
        /// <param name="parameter">Параметр</param>
        /// <param name="culture">Культура</param>
        /// <returns>Выходной объект</returns>
        public object Convert(object value, Type targetType, object parameter, System.Globalization.CultureInfo culture)
        {
            // Shifts the value by 12. For example, -3 becomes 9, and ConvertBack turns 9 into -3.
            // The value must be a boxed int, or the cast throws.
            return ((int)value) + 12;
        }

        /// <summary>Обратное конвертирование данных</summary>
        /// <param name="value">Входное значение</param>
        /// <param name="targetType">Входной тип данных</param>
        /// <param name="parameter">Параметр</param>
        /// <param name="culture">Культура</param>
        /// <returns>Выходной объект</returns>
        public object ConvertBack(object value, Type targetType, object parameter, System.Globalization.CultureInfo culture)
        {
            return ((int)value) - 12;
        }
    }
}
