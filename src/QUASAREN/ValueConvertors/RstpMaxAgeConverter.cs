using System;
using System.Windows.Data;

namespace QUASAREN.ValueConvertors
{
    /// <summary>Конвертор - RSTP</summary>
    [Serializable]
    public class RstpMaxAgeConverter : IValueConverter
    {
        /// <summary>Конвертирование данных</summary>
        /// <param name="value">Входное значение</param>
        /// <param name="targetType">Входной тип данных</param>
        /// <param name="parameter">Параметр</param>
        /// <param name="culture">Культура</param>
        /// <returns>Выходной объект</returns>
        public object Convert(object value, Type targetType, object parameter, System.Globalization.CultureInfo culture)
        {
            // Shifts the value down by 6, and ConvertBack adds 6 back. For example, 20 becomes 14.
            // The value must be a boxed int.
            return ((int)value) - 6;
        }

        /// <summary>Обратное конвертирование данных</summary>
        /// <param name="value">Входное значение</param>
        /// <param name="targetType">Входной тип данных</param>
        /// <param name="parameter">Параметр</param>
        /// <param name="culture">Культура</param>
        /// <returns>Выходной объект</returns>
        public object ConvertBack(object value, Type targetType, object parameter, System.Globalization.CultureInfo culture)
        {
            return ((int)value) + 6;
        }
    }
}
