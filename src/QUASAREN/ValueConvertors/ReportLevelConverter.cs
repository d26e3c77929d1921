using System;
using System.Windows.Controls;
using System.Windows.Controls.Primitives;
using System.Windows.Data;
using System.Windows;
using System.Windows.Media.Effects;
using System.Windows.Media.Animation;
using System.Globalization;


namespace QUASAREN.ValueConvertors
{
    [Serializable]
    public class ReportLevelConverter : IValueConverter
    {
        #region IValueConverter Members
        public object Convert(object value, Type targetType, object parameter, CultureInfo culture)
        {           
            // Only the lowest bit of the level decides the result; a level of 3 gives true and a
            // level of 2 gives false.
            return !(((((int)value) & 0x1) == 0));
        }
        public object ConvertBack(object value, Type targetType, object parameter, CultureInfo culture)
        {
            // The flag comes back as the int level 1 or 0; the other level bits are not rebuilt.
            return ((bool)value) ? 1 : 0;
        }
        #endregion
    }
}
