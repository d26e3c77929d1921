/*
 * SettingsControl is the base panel for device settings. It binds a list of Parameter objects to
 * XAML controls that share their names, and polls the device in the background while the panel is
 * loaded. Derived panels pass a header plus either an IP address with its parameter list or an
 * E1Port. After InitializeComponent they call InitializeBinding. Loaded starts a thread that
 * re-reads the values every 5 seconds over SNMP, or through E1Port.UpdateStats, and Unloaded
 * aborts that thread.
 */
using System.Collections.Generic;
using System.Threading;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Controls.Primitives;
using System.Windows.Data;
using QUASAREN.Snmp;
using UserControl = System.Windows.Controls.UserControl;



namespace QUASAREN.Dialogs.Settings
{
    public class SettingsControl : UserControl
    {
        public string Header { get; private set; }

        private Thread updateThread;
        protected List<Parameter> parameters;



        /// <summary>
        /// This constructor sets no header, address or parameters and hooks no load events, so a
        /// control created this way never polls.
        /// </summary>
        public SettingsControl()
        {
        }

        protected SettingsControl(string header, System.Net.IPAddress ip, List<Parameter> parameters)
        {
            Header = header;
            this.ip = ip;
            this.parameters = parameters;
            // Polling is tied to the visual lifetime: each Loaded starts a fresh thread, and each
            // Unloaded aborts the one stored last.
            Loaded += SettingsControl_Loaded;
            Unloaded += SettingsControl_Unloaded;
        }

        /// <summary>
        /// A null parameter list makes InitializeBinding a no-op and switches Update to the E1
        /// path.
        /// </summary>
        protected SettingsControl(string header, E1Port e1Port) : this(header, e1Port.IP, null)
        {
            this.e1Port = e1Port;
        }
        
        void SettingsControl_Loaded(object sender, RoutedEventArgs e)
        {
            updateThread = new Thread(Update) { Name = "UpdateSettings", IsBackground = true };
            updateThread.Start();
        }

        void SettingsControl_Unloaded(object sender, RoutedEventArgs e)
        {
            updateThread.Abort();
        }

        /// <summary>
        /// Controls are matched by Parameter.Name via FindName. Names with no element, or elements
        /// of other types, are skipped. Every bound control takes NewValue two-way and its
        /// background from IsActual, through the parameter's converter when it has one.
        /// </summary>
        protected void InitializeBinding()
        {
            if (parameters == null)
                return;

            foreach (var parameter in parameters)
            {
                object element = FindName(parameter.Name);
                if (element != null)
                {
                    Binding binding = new Binding { Source = parameter, Path = new PropertyPath("NewValue"), Mode = BindingMode.TwoWay };
                    if (parameter.Converter != null)
                        binding.Converter = parameter.Converter;
                    Binding actualToBg = new Binding { Source = parameter, Path = new PropertyPath("IsActual"), Converter = Convertors.ActualToBackgroundConverter };
                    Binding visibility = new Binding { Source = parameter, Path = new PropertyPath("IsVisible"), Converter = Convertors.VisibilityConverter };
                    TextBlock textBlock = element as TextBlock;
                    if (textBlock != null)
                    {
                        textBlock.SetBinding(TextBlock.TextProperty, binding);
                        textBlock.SetBinding(TextBlock.BackgroundProperty, actualToBg);
                        // Only text blocks follow IsVisible. Check boxes, by contrast, are forced
                        // visible.
                        textBlock.SetBinding(VisibilityProperty, visibility);
                    }
                    else
                    {
                        CheckBox checkBox = element as CheckBox;
                        if (checkBox != null)
                        {
                            checkBox.SetBinding(ToggleButton.IsCheckedProperty, binding);
                            checkBox.SetBinding(Control.BackgroundProperty, actualToBg);
                            checkBox.Visibility = Visibility.Visible;
                        }
                        else
                        {
                            ComboBox comboBox = element as ComboBox;
                            if (comboBox != null)
                            {
                                comboBox.SetBinding(Selector.SelectedIndexProperty, binding);
                                comboBox.SetBinding(Control.BackgroundProperty, actualToBg);
                            }
                            else
                            {
                                TextBox textBox = element as TextBox;
                                if (textBox != null)
                                {
                                    // A text box writes NewValue on every keystroke rather than
                                    // only when focus leaves it.
                                    binding.UpdateSourceTrigger = UpdateSourceTrigger.PropertyChanged;
                                    textBox.SetBinding(TextBox.TextProperty, binding);
                                    textBox.SetBinding(Control.BackgroundProperty, actualToBg);
                                }
                                else
                                {
                                    ListView listView = element as ListView;
                                    if (listView != null)
                                        listView.SetBinding(ItemsControl.ItemsSourceProperty, binding);
                                }
                                
                            }
                        }
                    }
                }
            }
        }



        /// <summary>
        /// Only one of ip and e1Port selects the polling path. Both are fixed by the constructors.
        /// </summary>
        private readonly System.Net.IPAddress ip;
        private readonly E1Port               e1Port;

        /// <summary>
        /// The loop never exits on its own; it ends only when SettingsControl_Unloaded aborts the
        /// thread. Each pass performs a read-only SNMP query of all parameters, or an E1 statistics
        /// update, and then waits 5000 ms.
        /// </summary>
        private void Update()
        {
            while (true)
            {
                if (e1Port == null)
                    SnmpController.SNMPReadWrite(ip, parameters, Rights.Read);
                else
                    e1Port.UpdateStats();
                Thread.Sleep(5000);
            }
        }
        
    }
}
