using System;
using System.Globalization;
using System.Linq;
using System.Windows.Data;

namespace QUASAREN.ValueConvertors
{
    /// <summary>Конвертор - MAC-адрес</summary>
    [Serializable]
    public class MacConverter : IValueConverter
    {
        public object Convert(object value, Type targetType, object parameter, CultureInfo culture)
        {
            // The device sends the six octets of the address; they are shown as 00:1A:2B:3C:4D:5E.
            // Any other text is shown as it came.
            string mac = (string)value;
            if (mac.Length != 6)
                return mac;
            return string.Join(":", mac.Select(c => ((int)c).ToString("X2")).ToArray());
        }

        public object ConvertBack(object value, Type targetType, object parameter, CultureInfo culture)
        {
            // Read-only: the address is only shown.
            throw new NotSupportedException();
        }
    }
}
