/*
 * Builds the RSTP settings panel for one Mux. It fills the bridge-wide combo boxes with their
 * allowed values, then builds a 36-row port table in code. Each row has a name label, an enable
 * check box, and priority, cost, P2P, edge and root-guard controls. Each row's controls take their
 * Visibility from that row's enable check box, which starts collapsed, so a row stays hidden until
 * something makes its check box visible. Every row control is registered by name before
 * InitializeBinding runs.
 */
using System.Net.NetworkInformation;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Data;
using System.Windows.Shapes;
using System.Windows.Threading;
using QUASAREN.Snmp;
namespace QUASAREN.Dialogs.Settings
{
    /// <summary>
    /// Логика взаимодействия для DeviceRstpSettings.xaml
    /// </summary>
    public partial class DeviceRstpSettings : SettingsControl
    {
        public DeviceRstpSettings(Mux mux)
            : base("Настройки протокола RSTP",mux.IP,mux.RstpParameters)
        {
            InitializeComponent();
            // Bridge priority choices go in steps of 4096 from 0 to 61440, giving 16 entries (0,
            // 4096, 8192 … 61440).
            for(int i=0;i<=61440;i+=4096)
                pRstpPriority.Items.Add(i);
            // Forward delay 4–30, hello time 1–10 and max age 6–40 are listed as whole numbers, so
            // an entry's index is its value minus the first entry; for example, hello time 3 sits
            // at index 2.
            for(int i=4;i<=30;++i)
                pRstpForwardDelay.Items.Add(i);
            for(int i=1;i<=10;++i)
                pRstpHelloTime.Items.Add(i);
            for(int i=6;i<=40;++i)
                pRstpMaxAge.Items.Add(i);


            // Rows are numbered from 0, so labels read Порт 0 to Порт 35, and each row goes in
            // grid row 6+i, placing port 0 in row 6 and port 35 in row 41.
            for(int i=0;i<36;++i)
            {
                // Each row gets one binding that finds its enable check box by name and copies
                // that box's Visibility. The label and the value controls all use it, so they
                // appear and disappear together.
                Binding bind=new Binding();
                bind.ElementName=string.Format("pRstpEnabled{0}",i);
                bind.Path=new PropertyPath(CheckBox.VisibilityProperty);

                //--------SettingsName
                TextBlock name=new TextBlock();
                name.Style=(Style)FindResource("StyleSettingsName");
                name.SetBinding(TextBlock.VisibilityProperty,bind);
                name.Text=string.Format("Порт {0}",i);

                Grid.SetColumn(name,0);
                Grid.SetRow(name,6+i);
                Grid.Children.Add(name);

                //-------pRstpEnabled{0}
                CheckBox chbox=new CheckBox();
                chbox.Style=(Style)FindResource("StyleCheckBoxTable");
                // The check box itself is not bound; its Visibility is set directly to Collapsed,
                // so the whole row starts hidden.
                chbox.Visibility=Visibility.Collapsed;
                Grid.SetColumn(chbox,1);
                Grid.SetRow(chbox,6+i);
                Grid.Children.Add(chbox);
                // Registering under pRstpEnabled{i} is what lets the ElementName binding above
                // resolve to this check box, and lets other code find the control by name.
                Grid.RegisterName(string.Format("pRstpEnabled{0}",i),chbox);

                //-------pRstpPriority{0}
                ComboBox combox=new ComboBox();
                combox.Style=(Style)FindResource("StyleComboBox");
                combox.SetBinding(ComboBox.VisibilityProperty,bind);

                // Port priority offers 0 to 240 in steps of 16, which is 16 entries.
                for(int item=0;item<256;item+=16)
                    combox.Items.Add(item);

                Grid.SetColumn(combox,2);
                Grid.SetRow(combox,6+i);
                Grid.Children.Add(combox);
                Grid.RegisterName(string.Format("pRstpPriority{0}",i),combox);

                //-------pRstpCost{0}
                TextBox textbox=new TextBox();
                textbox.Style=(Style)FindResource("StyleTextBox");
                textbox.SetBinding(UIElement.VisibilityProperty,bind);

                Grid.SetColumn(textbox,3);
                Grid.SetRow(textbox,6+i);
                Grid.Children.Add(textbox);
                Grid.RegisterName(string.Format("pRstpCost{0}",i),textbox);

                //-------pRstpP2P{0}
                combox=new ComboBox();
                combox.Style=(Style)FindResource("StyleComboBox");
                combox.SetBinding(ComboBox.VisibilityProperty,bind);

                // P2P choices are plain strings added in this order, so Yes, No and Auto sit at
                // indexes 0, 1 and 2.
                combox.Items.Add("Yes");
                combox.Items.Add("No");
                combox.Items.Add("Auto");

                Grid.SetColumn(combox,4);
                Grid.SetRow(combox,6+i);
                Grid.Children.Add(combox);
                Grid.RegisterName(string.Format("pRstpP2P{0}",i),combox);

                //-------pRstpEdge{0}
                chbox=new CheckBox();
                chbox.Style=(Style)FindResource("StyleCheckBoxTable");
                chbox.SetBinding(CheckBox.VisibilityProperty,bind);
                Grid.SetColumn(chbox,5);
                Grid.SetRow(chbox,6+i);
                Grid.Children.Add(chbox);
                Grid.RegisterName(string.Format("pRstpEdge{0}",i),chbox);

                //-------pRstpRootGuard{0}
                chbox=new CheckBox();
                chbox.Style=(Style)FindResource("StyleCheckBoxTable");
                chbox.SetBinding(CheckBox.VisibilityProperty,bind);
                Grid.SetColumn(chbox,6);
                Grid.SetRow(chbox,6+i);
                Grid.Children.Add(chbox);
                Grid.RegisterName(string.Format("pRstpRootGuard{0}",i),chbox);
            }
            // Called only after all 36 rows are registered, so every named row control exists when
            // it runs.
            InitializeBinding();
        }

    }
}
