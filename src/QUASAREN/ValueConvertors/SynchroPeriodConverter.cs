using System;
using System.Globalization;
using System.Windows.Data;

namespace QUASAREN.ValueConvertors
{
    /// <summary>Конвертор - период синхронизации времени</summary>
    [Serializable]
    public class SynchroPeriodConverter : IValueConverter
    {
        /// <summary>
        /// The period list offers 0 to 30 at positions 0 to 30. A period outside the list selects
        /// nothing (-1).
        /// </summary>
        public object Convert(object value, Type targetType, object parameter, CultureInfo culture)
        {
            int period = (int)value;
            return (period >= 0 && period <= 30) ? period : -1;
        }

        /// <summary>
        /// No selection (-1) leaves the parameter as it is.
        /// </summary>
        public object ConvertBack(object value, Type targetType, object parameter, CultureInfo culture)
        {
            int index = (int)value;
            return (index >= 0) ? (object)index : Binding.DoNothing;
        }
    }
}
