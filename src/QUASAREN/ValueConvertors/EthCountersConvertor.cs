using System;
using System.Globalization;
using System.Windows.Data;

namespace QUASAREN.ValueConvertors
{
    /// <summary>Конвертор - счетчики Ethernet порта</summary>
    [Serializable]
    public class EthCountersConvertor : IValueConverter
    {
        /// <summary>
        /// The device sends all counters of the port as one text, one counter a line; each
        /// non-empty line becomes one row of the list.
        /// </summary>
        public object Convert(object value, Type targetType, object parameter, CultureInfo culture)
        {
            string[] rows = ((string)value).Split(new[] { '\r', '\n' }, StringSplitOptions.RemoveEmptyEntries);
            for (int i = 0; i < rows.Length; i++)
                rows[i] = rows[i].Trim();
            return rows;
        }

        public object ConvertBack(object value, Type targetType, object parameter, CultureInfo culture)
        {
            // One-way only: the counters are only shown.
            throw new NotSupportedException();
        }
    }
}
