/*
 * Translates between a device priority mode code and a list position: codes 16, 32, 112 and 48 map
 * to 0–3 in that order, and any other code maps to 4.
 */
using System;
using System.Windows.Data;
using System.Globalization;
using System.Windows;
namespace QUASAREN.ValueConvertors
{
    [Serializable()]
    public class PriorityModeConveter : IValueConverter
    {
        public object Convert(object value, Type targetType, object parameter, CultureInfo culture)
        {
            switch((int)value)
            {
                case 16:
                    return 0;
                case 32:
                    return 1;
                case 112:
                    return 2;
                case 48:
                    return 3;
                default:
                    return 4;
            }

        }

        /// <summary>
        /// Reverse mapping: any position other than 0–3 returns 0, so an unknown code shown as 4
        /// comes back as 0, not as the code it was read from.
        /// </summary>
        public object ConvertBack(object value, Type targetType, object parameter, CultureInfo culture)
        {
            switch((int)value)
            {
                case 0:
                    return 16;
                case 1:
                    return 32;
                case 2:
                    return 112;
                case 3:
                    return 48;
                default:
                    return 0;
            }

        }
    }
}
