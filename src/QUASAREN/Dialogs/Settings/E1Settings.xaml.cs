/*
 * Builds the settings panel for one E1 port. The base control gets a title from the port number,
 * the port's IP and its general parameters. The VLAN ID list is filled with 0 to 4094, and a
 * status row is added in code to row 1 of the grid.
 */
using System.Windows.Controls;

namespace QUASAREN.Dialogs.Settings
{
    /// <summary>Элемент отображения настроек порта</summary>
    public partial class E1Settings : SettingsControl
    {
        /// <summary>Конструктор элемента отображения настроек</summary>
        /// <param name="port">Устанавливаемый порт</param>
        public E1Settings(E1Port port)
            : base("Порт " + port.Number, port.IP, port.GeneralParameters)
        {
            InitializeComponent();
            for (int i = 0; i < 4095; i++)
            {
                this.pVlanID.Items.Add(i);
            }

            // The "Статус" caption's Visibility follows the element named after parameters[0], so
            // the caption shows and hides together with its value.
            System.Windows.Data.Binding binding = new System.Windows.Data.Binding
            {
                ElementName = parameters[0].Name,
                Path = new System.Windows.PropertyPath("Visibility")
            };
            TextBlock lblName = new TextBlock()
            {
                Style = (System.Windows.Style)FindResource("StyleSettingsName")
            };
            lblName.SetBinding(TextBlock.VisibilityProperty, binding);
            lblName.Text = "Статус";
            Grid.SetColumn(lblName, 0);
            Grid.SetRow(lblName, 1);
            this.Grid.Children.Add(lblName);
            // The value block starts collapsed and is registered under parameters[0].Name, which
            // is the element the caption's binding looks up.
            lblName = new TextBlock()
            {
                Style = (System.Windows.Style)FindResource("StyleSettingsValue"),
                Visibility = System.Windows.Visibility.Collapsed
            };
            Grid.SetColumn(lblName, 1);
            Grid.SetColumnSpan(lblName, 2);
            Grid.SetRow(lblName, 1);
            this.Grid.Children.Add(lblName);
            this.Grid.RegisterName(parameters[0].Name, lblName);
            // InitializeBinding runs only after the status block has been registered under its
            // name.
            InitializeBinding();
        }
    }
}
