/*
 * Converts an E1Status flag set to a background brush for one-way binding. The flags are checked
 * in a fixed priority: PowerDown/Listen, then RAI/lRAI, then ERROR, then LocalLoop, then Test, so
 * the first match wins. For example, a status with both RAI and ERROR set shows Yellow, not Pink.
 * A status with none of these flags falls through to LightGreen.
 */
using System;
using System.Windows.Data;
using System.Windows.Media;


namespace QUASAREN.ValueConvertors
{
    [Serializable]
    public class E1StatusConverter : IValueConverter
    {
        public object Convert(object value, Type targetType, object parameter, System.Globalization.CultureInfo culture)
        {
            Brush result;
            // The value must be a boxed E1Status, or this unboxing throws InvalidCastException.
            E1Status status = (E1Status)value;

            if (System.Convert.ToBoolean(status & (E1Status.PowerDown | E1Status.Listen)))
            {
                result = Brushes.LightGray;
            }
            else if(System.Convert.ToBoolean(status & (E1Status.RAI | E1Status.lRAI)))
            {
                result = Brushes.Yellow;
            }
            else if (System.Convert.ToBoolean(status & E1Status.ERROR))
            {
                result = Brushes.Pink;
            }
            else if (System.Convert.ToBoolean(status & E1Status.LocalLoop))
            {
                result = Brushes.Lime;
            }
            else if (System.Convert.ToBoolean(status & E1Status.Test))
            {
                result = Brushes.MediumSpringGreen;
            }
            else
            {
                result = Brushes.LightGreen;
            }

            return result;
        }

        public object ConvertBack(object value, Type targetType, object parameter,
                                  System.Globalization.CultureInfo culture)
        {
            // Colour cannot be turned back into a status, so only source-to-target bindings are
            // supported.
            throw new NotSupportedException();
        }
    }
}
