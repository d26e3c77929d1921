using System;
using System.Globalization;
using System.Windows.Data;

namespace QUASAREN.ValueConvertors
{
    /// <summary>Конвертор - скорость RS-232</summary>
    [Serializable]
    public class RSBaudRateConverter : IValueConverter
    {
        /// <summary>The speeds of the list, in list order.</summary>
        public static readonly int[] Rates = { 1200, 2400, 4800, 9600, 19200, 38400, 57600, 115200 };

        /// <summary>
        /// The device value is the speed in bit/s; a speed not in Rates selects nothing (-1).
        /// </summary>
        public object Convert(object value, Type targetType, object parameter, CultureInfo culture)
        {
            return Array.IndexOf(Rates, (int)value);
        }

        /// <summary>
        /// No selection (-1) leaves the parameter as it is.
        /// </summary>
        public object ConvertBack(object value, Type targetType, object parameter, CultureInfo culture)
        {
            int index = (int)value;
            return (index >= 0 && index < Rates.Length) ? (object)Rates[index] : Binding.DoNothing;
        }
    }
}
