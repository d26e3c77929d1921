/*
 * Turns a device status into one of three brushes from the application resources, for one-way
 * bindings such as a device border's background.
 */
using System;
using System.Windows;
using System.Windows.Data;
using System.Globalization;

namespace QUASAREN.ValueConvertors {
    [Serializable]
    public class StatusConverter : IValueConverter {
        public object Convert(object value, Type targetType, object parameter, CultureInfo culture) {
            // The value must be a DeviceStatus: Offline and Connected get their own brushes, and
            // every other status gets the disconnected brush.
            switch ((DeviceStatus)value) {
                case DeviceStatus.Offline: return Application.Current.FindResource("DeviceOfflineBrush");
                case DeviceStatus.Connected: return Application.Current.FindResource("DeviceConnectedBrush");
                default: return Application.Current.FindResource("DeviceDisconnectedBrush");
            }
        }

        /// <summary>
        /// Only status-to-brush is supported, so the binding must stay one-way.
        /// </summary>
        public object ConvertBack(object value, Type targetType, object parameter, CultureInfo culture) {
            throw new NotSupportedException();
        }
    }
}
