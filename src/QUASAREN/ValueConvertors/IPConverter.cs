using System;
using System.Globalization;
using System.Net;
using System.Windows.Data;

namespace QUASAREN.ValueConvertors
{
    /// <summary>Конвертор - IP-адрес</summary>
    [Serializable]
    public class IPConverter : IValueConverter
    {
        public object Convert(object value, Type targetType, object parameter, CultureInfo culture)
        {
            // The address is shown as dotted text.
            return value.ToString();
        }

        public object ConvertBack(object value, Type targetType, object parameter, CultureInfo culture)
        {
            // Text that is not an address yet (a half-typed box) leaves the parameter as it is.
            IPAddress ip;
            return IPAddress.TryParse((string)value, out ip) ? ip : Binding.DoNothing;
        }
    }
}
