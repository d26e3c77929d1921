using System;
using System.Collections.Generic;
using System.Linq;
using System.Net;
using QUASAREN;
using QUASAREN.Properties;
using Xunit;

// The model's own rules: device identity, the ping-driven port states, SFP links, the log filter.
public class ModelTests
{
    [Fact]
    public void Devices_with_one_address_are_one_device()
    {
        var device = new Device(IPAddress.Parse("10.1.1.1"), 1);
        var mux = new Mux(IPAddress.Parse("10.1.1.1"), 3, 1);

        Assert.True(device.Equals(mux));
        Assert.Equal(device.GetHashCode(), mux.GetHashCode());
        Assert.Single(new HashSet<Device> { device, mux });
        Assert.False(device.Equals(new Device(IPAddress.Parse("10.1.1.2"), 1)));
        Assert.False(device.Equals(null));
    }

    [Fact]
    public void Monitoring_sets_the_ports_from_the_ping_or_powers_them_down_offline()
    {
        var device = new Device(IPAddress.Loopback, 0x5);
        try
        {
            device.Monitoring();
            Assert.Equal(DeviceStatus.Connected, device.Status);
            Assert.Equal(new uint[] { 0, 2 }, device.EthernetPorts.Select(p => p.Number));
            Assert.All(device.EthernetPorts, p => Assert.Equal(EthernetStatus.LinkUp | EthernetStatus.PowerUp, p.pStatus.CurrentValue));
            Assert.All(device.EthernetPorts, p => Assert.Equal(LinkStatus.Ethernet | LinkStatus.NoErrors, p.LinkStatus));

            Settings.Default.WorkOnline = false;
            device.Monitoring();
            Assert.Equal(DeviceStatus.Offline, device.Status);
            Assert.All(device.EthernetPorts, p => Assert.Equal(EthernetStatus.PowerDown, p.pStatus.CurrentValue));
            Assert.All(device.EthernetPorts, p => Assert.Equal(LinkStatus.Ethernet | LinkStatus.LinkDown, p.LinkStatus));
        }
        finally
        {
            Settings.Default.WorkOnline = true;
        }
    }

    [Fact]
    public void An_SFP_port_links_only_to_an_SFP_port()
    {
        var mux = new Mux(IPAddress.Parse("10.0.0.2"), 1, 0);
        var local = new SFPPort(new Mux(IPAddress.Parse("10.0.0.1"), 0, 0), 1);

        local.ConnectTo(new SFPPort(mux, 3));

        Assert.Equal(PortType.SFP, local.Type);
        Assert.Equal(IPAddress.Parse("10.0.0.2"), local.DestinationIP);
        Assert.Equal(3, local.DestinationPort);
        Assert.Throws<Exception>(() => local.ConnectTo(mux.EthernetPorts[0]));
    }

    [Fact]
    public void Log_keeps_the_newest_rows_and_shows_the_chosen_levels()
    {
        var settings = Settings.Default;
        LogLevel level = settings.LogLevel;
        int size = settings.MaxLogSize;
        try
        {
            settings.MaxLogSize = 2;
            var log = new Log();
            var changed = new List<string>();
            log.PropertyChanged += (sender, e) => changed.Add(e.PropertyName);
            log.Add(LogLevel.Program, "start");
            log.Add(LogLevel.Device, "added");
            log.Add(LogLevel.Link, "link down");

            Func<string[]> shown = () => log.ShowLog.Cast<dynamic>().Select(row => (string)row.Message).OrderBy(m => m).ToArray();
            Assert.Equal(new[] { "added", "link down" }, shown());
            settings.LogLevel = LogLevel.Link | LogLevel.Program;
            Assert.Equal(new[] { "link down" }, shown());
            Assert.Equal(4, changed.Count(name => name == "ShowLog"));
        }
        finally
        {
            settings.LogLevel = level;
            settings.MaxLogSize = size;
        }
    }
}
