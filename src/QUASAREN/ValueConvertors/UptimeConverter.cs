/*
 * Turns a count of hundredths of a second, as the divisors show, into text of whole days, hours
 * and minutes, dropping the leftover seconds.
 */
using System;
using System.Windows.Data;

namespace QUASAREN.ValueConvertors
{
    /// <summary>Конвертор времени устройства</summary>
    [Serializable]
    public class UptimeConverter : IValueConverter
    {
        /// <summary>Конвертирование данных</summary>
        /// <param name="value">Входное значение</param>
        /// <param name="targetType">Входной тип данных</param>
        /// <param name="parameter">Параметр</param>
        /// <param name="culture">Культура</param>
        /// <returns>Выходной объект</returns>
        public object Convert(object value, Type targetType, object parameter, System.Globalization.CultureInfo culture)
        {
            // Any numeric value convertible to Int64 is accepted; null converts to 0 and so yields
            // "0 mins".
            long universalTime = System.Convert.ToInt64(value);

            // A day is 8640000 hundredths and an hour 360000. E.g. 9006000 gives 1 day with 366000
            // left, then 1 hour with 6000 left, then 1 minute, which produces "1 days 1 hours 1
            // mins".
            long cntDay = (universalTime / 8640000);
            universalTime -= cntDay * 100 * 60 * 60 * 24;
            long cntHour = universalTime / 360000;
            universalTime -= cntHour * 100 * 60 * 60;
            long cntMin = universalTime / 6000;
            string localTime = "";
            // Zero days or zero hours are left out of the text.
            if (cntDay > 0)
            {
                localTime += string.Format("{0} days ", cntDay);
            }
            if (cntHour > 0)
            {
                localTime += string.Format("{0} hours ", cntHour);
            }
            // Minutes always appear, so a value under one minute gives "0 mins".
            localTime += string.Format("{0} mins", cntMin);
            return localTime;
        }

        /// <summary>Обратное конвертирование данных</summary>
        /// <param name="value">Входное значение</param>
        /// <param name="targetType">Входной тип данных</param>
        /// <param name="parameter">Параметр</param>
        /// <param name="culture">Культура</param>
        /// <returns>Выходной объект</returns>
        public object ConvertBack(object value, Type targetType, object parameter, System.Globalization.CultureInfo culture)
        {
            // The conversion only goes one way, so a binding that writes back gets
            // NotSupportedException.
            throw new NotSupportedException();
        }
    }
}
