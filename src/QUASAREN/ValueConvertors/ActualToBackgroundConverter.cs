using System;
using System.Windows;
using System.Windows.Media;
using System.Windows.Data;

namespace QUASAREN.ValueConvertors
{
    /// <summary> Конвертер в цвет фона актуальности значения</summary>
    [Serializable]
    public class ActualToBackgroundConverter : IValueConverter
    {
        /// <summary>Определяет кисть выделения неактуальных значений в интерфейсе</summary>
        public Brush HighlightBrush { get; set; }

        /// <summary>Конвертирование данных</summary>
        /// <param name="value">Входное значение</param>
        /// <param name="targetType">Входной тип данных</param>
        /// <param name="parameter">Параметр</param>
        /// <param name="culture">Культура</param>
        /// <returns>Выходной объект</returns>
        public object Convert(object value, Type targetType, object parameter, System.Globalization.CultureInfo culture)
        {
            // false gives HighlightBrush and true gives Transparent. If HighlightBrush was never
            // set, the result is null. A null or non-bool value makes the unboxing throw.
            if ((bool)value == false)
            {
                return HighlightBrush;
            }
            else
            {
                return Brushes.Transparent;
            }
        }

        /// <summary>Обратное конвертирование данных</summary>
        /// <param name="value">Входное значение</param>
        /// <param name="targetType">Входной тип данных</param>
        /// <param name="parameter">Параметр</param>
        /// <param name="culture">Культура</param>
        /// <returns>Выходной объект</returns>
        public object ConvertBack(object value, Type targetType, object parameter, System.Globalization.CultureInfo culture)
        {
            throw new NotSupportedException();
        }
    }
}
