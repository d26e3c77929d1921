/*
 * Shows a device properties window for one Mux as a tree of settings and statistics pages beside a
 * content panel. The constructor builds the top-level nodes, each with a "*" placeholder child so
 * it shows an expander, and the Expanded handler replaces that placeholder with real child nodes
 * the first time a node opens. Every node carries a page object in its Tag, and the selection
 * handler shows that page in the panel. The source object and mode choose which branch starts
 * expanded and which port node gets selected. OK sends the mux's changed parameters over SNMP with
 * read-write rights.
 */
using System;
using System.Windows;
using System.Windows.Controls;
using QUASAREN.Snmp;

namespace QUASAREN.Dialogs.Settings
{
    public partial class DevicePropertiesDialog
    {
        /// <summary>
        /// Device whose pages are shown; every page object and the SNMP write use it.
        /// </summary>
        private readonly Mux mux;
        /// <summary>
        /// Object the dialog was opened for: a Mux, MuxEthernetPort or E1Port steers the initial
        /// expansion and selection, and any other type only opens the tree collapsed.
        /// </summary>
        private readonly object source;
        /// <summary>
        /// Chooses whether a port source opens its Settings branch or its Statistics branch.
        /// </summary>
        private readonly PropertiesMode mode;

        public DevicePropertiesDialog(Mux mux, object source, PropertiesMode mode)
        {
            this.mux = mux;
            this.source = source;
            this.mode = mode;
            // Must run before InitializeTreeView, because treeProperties is created by the
            // generated markup code.
            InitializeComponent();
            InitializeTreeView();
            Title = string.Format("Настройка устройства {0}", mux.IP);
        }

        private void InitializeTreeView()
        {
            var general = new TreeViewItem {Header = "Основные настройки устройства", Tag = new DeviceInfo(mux)};
            // Only a Mux source preselects the general node; port sources are selected later, when
            // their branch is filled.
            if (source is Mux) general.IsSelected = true;
            treeProperties.Items.Add(general);
            // Placeholder child that gives the node an expander; treeProperties_Expanded detects
            // it and fills the node on demand.
            general.Items.Add("*");

            var etherset = new TreeViewItem
                               {
                                   Header = "Настройки Ethernet-портов",
                                   Tag = new EthernetStats(mux)
                               };
            treeProperties.Items.Add(etherset);
            etherset.Items.Add("*");
            var sourceEthernetPort = source as MuxEthernetPort;
            // Expanding the branch here is meant to run the Expanded handler, which builds the
            // port nodes and selects the one matching the source port.
            if (sourceEthernetPort != null && mode == PropertiesMode.Settings)
                etherset.IsExpanded = true;

            var e1set = new TreeViewItem {Header = "Настройки E1-портов", Tag = new E1Stats(mux)};
            treeProperties.Items.Add(e1set);
            e1set.Items.Add("*");
            var sourceE1Port = source as E1Port;
            if (sourceE1Port != null && mode == PropertiesMode.Settings)
                e1set.IsExpanded = true;

            // Shares the EthernetStats tag type with the settings branch; only the header tells
            // the two apart when children are built.
            var meStat = new TreeViewItem {Header = "Статистика Ethernet-портов", Tag = new EthernetStats(mux)};
            treeProperties.Items.Add(meStat);
            meStat.Items.Add("*");
            sourceEthernetPort = source as MuxEthernetPort;
            if (sourceEthernetPort != null && mode == PropertiesMode.Statistics)
                meStat.IsExpanded = true;

            var e1Stat = new TreeViewItem {Header = "Статистика E1-портов", Tag = new E1Stats(mux)};
            treeProperties.Items.Add(e1Stat);
            e1Stat.Items.Add("*");
            sourceE1Port = source as E1Port;
            if (sourceE1Port != null && mode == PropertiesMode.Statistics)
                e1Stat.IsExpanded = true;
        }

        private void treeProperties_Expanded(object sender, RoutedEventArgs e)
        {
            // e.Source is the node that was actually expanded, since the event is handled on the
            // whole tree.
            var node = (TreeViewItem) e.Source;

            // The placeholder check makes the fill happen once; later expansions find real
            // children and change nothing.
            if (node.Items.Contains("*"))
            {
                node.Items.Clear();

                string nodeHeader = node.Header.ToString();
              
                // Dispatch is by header text, so these strings must match the headers set in
                // InitializeTreeView exactly; any other header, in practice the general node,
                // takes the default branch.
                switch (nodeHeader)
                {
                    case "Настройки Ethernet-портов":
                        var settingsEthernetPort = source as MuxEthernetPort;
                        // Each port is cast to MuxEthernetPort for its page, so a port of another
                        // EthernetPort type would throw here.
                        foreach (EthernetPort port in mux.EthernetPorts)
                        {
                            var p = new TreeViewItem
                                        {
                                            Header = string.Format("Порт {0}", port.Number),
                                            Tag = new EthernetSettings((MuxEthernetPort) port)
                                        };
                            node.Items.Add(p);
                            // Ports match by Number: a source port numbered 3 in Settings mode
                            // selects the node "Порт 3".
                            if (settingsEthernetPort != null && (settingsEthernetPort.Number == port.Number && mode == PropertiesMode.Settings))
                                p.IsSelected = true;
                        }
                        break;
                    case "Настройки E1-портов":
                        
                        foreach (E1Port port in mux.E1Ports)
                        {
                            var settingsE1Port = source as E1Port;
                            var p = new TreeViewItem {
                                Header = string.Format("Порт {0}", port.Number),
                                Tag = new E1Settings(port)
                            };
                            node.Items.Add(p);
                            if (settingsE1Port != null && (settingsE1Port.Number == port.Number && mode == PropertiesMode.Settings))
                                p.IsSelected = true;
                        }
                        break;
                    case "Статистика Ethernet-портов":
                        var statisticsEthernetPort = source as MuxEthernetPort;
                        foreach (EthernetPort port in mux.EthernetPorts)
                        {
                            var p = new TreeViewItem
                                        {
                                            Header = string.Format("Порт {0}", port.Number),
                                            Tag = new EthernetCounters((MuxEthernetPort)port)
                                        };
                            node.Items.Add(p);
                            // Same match as the settings branch, but only in Statistics mode, so a
                            // given source selects a port in just one of the two branches.
                            if (statisticsEthernetPort != null && (statisticsEthernetPort.Number == port.Number && mode == PropertiesMode.Statistics))
                                p.IsSelected = true;
                        }
                        break;
                    case "Статистика E1-портов":
                        var statisticsE1Port = source as E1Port;

                        foreach (E1Port port in mux.E1Ports)
                        {

                            var p = new TreeViewItem
                                        {
                                            Header = string.Format("Порт {0}", port.Number),
                                            Tag = new E1Counters(port)
                                        };
                            node.Items.Add(p);
                            if (statisticsE1Port != null && (statisticsE1Port.Number == port.Number && mode == PropertiesMode.Statistics))
                                p.IsSelected = true;
                        }
                        break;
                    default:
                        // The general node gets a fixed set of device-wide pages, none
                        // preselected.
                        node.Items.Add(new TreeViewItem { Header = "IP адрес", Tag = new DeviceIPSettings(mux) });
                        node.Items.Add(new TreeViewItem { Header = "VLAN управления", Tag = new DeviceVlanSettings(mux) });
                        node.Items.Add(new TreeViewItem { Header = "Ограничение доступа", Tag = new DeviceAccessSettings(mux) });
                        node.Items.Add(new TreeViewItem { Header = "Настройки RSTP", Tag = new DeviceRstpSettings(mux) });
                        node.Items.Add(new TreeViewItem { Header = "Настройки IGMP и MVR", Tag = new DeviceIgmpSettings(mux) });
                        node.Items.Add(new TreeViewItem { Header = "Дата и время", Tag = new DeviceDateTimeSettings(mux) });
                        node.Items.Add(new TreeViewItem { Header = "Порт RS-232", Tag = new DeviceRS232Settings(mux) });
                        break;
                }
            }
        }

        private void treeProperties_SelectedItemChanged(object sender, RoutedPropertyChangedEventArgs<object> e)
        {
            // Assumes every node's Tag is a SettingsControl, which holds for all nodes built
            // above; the "*" placeholder is a string, not a node, so it is never selected.
            var page = (SettingsControl) ((TreeViewItem) treeProperties.SelectedItem).Tag;
            // The panel header comes from the page itself, not from the tree node's text.
            headerSettings.Text = page.Header;
            panelSettings.Content = page;
        }

        private void btnOk_Click(object sender, RoutedEventArgs e)
        {
            // Writes only the parameters the mux reports as changed, to the device at mux.IP.
            SnmpController.SNMPReadWrite(mux.IP, mux.ChangedParameters(), Rights.ReadWrite);
        }
    }
}
