using QUASAREN.ValueConvertors;

namespace QUASAREN.Dialogs.Settings
{
    public partial class DeviceRS232Settings
    {
        public DeviceRS232Settings(Mux mux) : base("Настройки порта RS-232", mux.IP, mux.RSParameters)
        {
            InitializeComponent();
            // Bindings are set after InitializeComponent, because the named controls exist only
            // from then on.
            InitializeBinding();
        }
    }
}
