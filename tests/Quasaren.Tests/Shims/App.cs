// Test-side stand-ins for the program's App and MainWindow: the shared Log and Config, the brushes
// StatusConverter looks up, and the two MainWindow members SnmpController calls (AddDevice records
// the device and adds it to the map's Config as the real one does).
using System.Collections.Generic;
using System.Windows;
using System.Windows.Input;

namespace QUASAREN
{
    public partial class App : Application
    {
        public static Log Log = new Log();
        public static Config Config = new Config();

        /// <summary>The tile brushes App.xaml defines, each named by its key.</summary>
        public App()
        {
            foreach (string key in new[] { "DeviceOfflineBrush", "DeviceConnectedBrush", "DeviceDisconnectedBrush" })
                Resources[key] = new System.Windows.Media.SolidColorBrush(key);
        }
    }

    public class MainWindow : Window
    {
        public readonly List<Device> Added = new List<Device>();

        public void AddDevice(Device device)
        {
            Added.Add(device);
            App.Config.Devices.Add(device);
        }

        public void DeleteCommand_Executed(object sender, ExecutedRoutedEventArgs e)
        {
            App.Config.Devices.Clear();
        }
    }
}
