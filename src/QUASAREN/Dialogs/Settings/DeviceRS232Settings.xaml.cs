/*
 * Builds the RS-232 port dialog for a multiplexer. The base dialog gets the title, the device IP
 * and its RS parameters, and the speed list is filled before InitializeBinding runs.
 */
using QUASAREN.ValueConvertors;

namespace QUASAREN.Dialogs.Settings
{
    public partial class DeviceRS232Settings
    {
        public DeviceRS232Settings(Mux mux) : base("Настройки порта RS-232", mux.IP, mux.RSParameters)
        {
            InitializeComponent();
            // The speeds in the order RSBaudRateConverter gives their positions.
            foreach (int rate in RSBaudRateConverter.Rates)
                pRSBaudRate.Items.Add(rate);
            InitializeBinding();
        }
    }
}
