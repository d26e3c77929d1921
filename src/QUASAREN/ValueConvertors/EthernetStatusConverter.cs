using System;
using System.Globalization;
using System.Windows.Data;
using System.Windows.Media;

namespace QUASAREN.ValueConvertors
{
    [Serializable]
    public class EthernetStatusConverter : IValueConverter
    {
        /// <summary>
        /// Port tile colour from the status bits, as the links are coloured: a port without power
        /// is grey, a powered port whose link is down pink, a working port green. The value is
        /// the device's int or an EthernetStatus.
        /// </summary>
        public object Convert(object value, Type targetType, object parameter, CultureInfo culture)
        {
            EthernetStatus status = (EthernetStatus)value;

            if (System.Convert.ToBoolean(status & EthernetStatus.PowerDown) || !System.Convert.ToBoolean(status & EthernetStatus.PowerUp))
            {
                return Brushes.LightGray;
            }
            if (System.Convert.ToBoolean(status & EthernetStatus.LinkDown))
            {
                return Brushes.Pink;
            }
            return Brushes.LightGreen;
        }

        public object ConvertBack(object value, Type targetType, object parameter, CultureInfo culture)
        {
            // One-way only; colours are never turned back into a status.
            throw new NotSupportedException();
        }
    }
}
