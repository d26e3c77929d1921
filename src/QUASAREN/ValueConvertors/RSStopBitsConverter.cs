/*
 * Maps stop-bits values to list indexes and back, 1 to 0 and 5 to 1; any other value becomes 2
 * both ways, so 2 round-trips unchanged.
 */
using System;
using System.Windows.Data;
using System.Globalization;

namespace QUASAREN.ValueConvertors
{
    [Serializable]
	public class RSStopBitsConverter : IValueConverter
	{
		public object Convert(object value, Type targetType, object parameter, CultureInfo culture)
		{
			if ((int)value == 1) return 0;
			if ((int)value == 5) return 1;
			return 2;
		}

		public object ConvertBack(object value, Type targetType, object parameter, CultureInfo culture)
		{
			if ((int)value == 0) return 1;
			if ((int)value == 1) return 5;
			return 2;
		}
	}
}
