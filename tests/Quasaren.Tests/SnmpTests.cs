using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using QUASAREN;
using QUASAREN.Properties;
using QUASAREN.Snmp;
using Xunit;

/// <summary>
/// The stand-in multiplexer (stubs/SnmpAgent) on 127.0.0.2:161, built and started once for these
/// tests, and the program's trap listener on UDP 162.
/// </summary>
public sealed class StandInAgent : IDisposable
{
    public static readonly IPAddress IP = IPAddress.Parse("127.0.0.2");
    private readonly Process agent;

    public StandInAgent()
    {
        string dir = AppContext.BaseDirectory;
        // Walks up from the test output directory until it finds the agent project.
        while (!File.Exists(Path.Combine(dir, "stubs", "SnmpAgent", "SnmpAgent.csproj")))
            dir = Path.GetDirectoryName(dir);
        string project = Path.Combine(dir, "stubs", "SnmpAgent");
        // Waits up to five minutes for the build; a timeout or non-zero exit fails the fixture and
        // so every test in the class.
        Process build = Process.Start(new ProcessStartInfo("dotnet", "build \"" + project + "\" -nologo -v q") { UseShellExecute = false });
        Assert.True(build.WaitForExit(300000) && build.ExitCode == 0, "the stand-in agent does not build");

        var ready = new ManualResetEventSlim();
        agent = new Process
        {
            StartInfo = new ProcessStartInfo("dotnet", "\"" + Path.Combine(project, "bin", "Debug", "net10.0", "SnmpAgent.dll") + "\" " + IP + " 161")
            { UseShellExecute = false, RedirectStandardOutput = true }
        };
        // The first line the agent prints counts as ready, within 30 seconds.
        agent.OutputDataReceived += (s, e) => ready.Set();
        agent.Start();
        agent.BeginOutputReadLine();
        Assert.True(ready.Wait(30000), "the stand-in agent does not start");

        // The trap session is static and binds UDP 162, so it starts only once per run.
        if (SnmpController.trapsSession == null)
            SnmpController.Traps();
    }

    public void Dispose()
    {
        agent.Kill();
        agent.WaitForExit(5000);
    }
}

// What the program does over SNMP (add multiplexer, monitoring, traps, scan, port menu, E1 link,
// reboot, properties, date and time) against the stand-in device, then the rules it rests on.
public class SnmpTests : IClassFixture<StandInAgent>
{
    /// <summary>
    /// Probes the port mask and E1 count first, as adding a multiplexer does, so the Mux has the
    /// agent's ports.
    /// </summary>
    private static Mux NewMux()
    {
        long mask;
        int e1;
        Assert.True(Mux.GetConfiguration(StandInAgent.IP, out mask, out e1));
        return new Mux(StandInAgent.IP, mask, e1);
    }

    private static Parameter Read(string name, Type type, uint[] oid)
    {
        var p = new Parameter(name, type, oid);
        Assert.True(SnmpController.SNMPReadWrite(StandInAgent.IP, new List<Parameter> { p }, Rights.Read));
        return p;
    }

    private static Parameter Find(IEnumerable<Parameter> list, string name)
    {
        return list.First(p => p.Name == name);
    }

    private static bool WaitFor(Func<bool> condition)
    {
        // Up to 250 tries 20 ms apart, about five seconds. A list changed by the trap thread
        // mid-check counts as a failed try.
        for (int i = 0; i < 250; i++, Thread.Sleep(20))
        {
            try
            {
                if (condition()) return true;
            }
            catch (InvalidOperationException) { } // the trap thread changed a list meanwhile
        }
        return false;
    }

    /// <summary>
    /// Message is read by reflection, and ToList takes a copy for the caller to search.
    /// </summary>
    private static IEnumerable<string> LogMessages()
    {
        return App.Log.ShowLog.Cast<object>().Select(r => r.GetType().GetProperty("Message").GetValue(r).ToString()).ToList();
    }

    [Fact]
    public void Add_multiplexer_probes_the_port_mask_and_E1_count()
    {
        long mask;
        int e1;
        Assert.True(Mux.GetConfiguration(StandInAgent.IP, out mask, out e1));
        var mux = new Mux(StandInAgent.IP, mask, e1);

        // 15 has bits 0 to 3 set, giving Ethernet ports 0 to 3.
        Assert.Equal(15L, mask);
        Assert.Equal(2, e1);
        Assert.Equal(new uint[] { 0, 1, 2, 3 }, mux.EthernetPorts.Select(p => p.Number));
        Assert.Equal(2, mux.E1Ports.Count);
    }

    [Fact]
    public void Monitoring_reads_name_version_and_port_states()
    {
        var mux = NewMux();

        // pStatus holds the device's int, so it is compared with an int cast; SoftwareDate comes
        // from the version's bracketed date.
        mux.Monitoring();

        Assert.Equal(DeviceStatus.Connected, mux.Status);
        Assert.Equal("MUX-1", mux.Name);
        Assert.Equal("2.1 (12 Mar 2014)", mux.SoftwareVersion);
        Assert.Equal(new DateTime(2014, 3, 12), mux.SoftwareDate);
        Assert.Equal((int)(EthernetStatus.PowerUp | EthernetStatus.LinkUp), mux.EthernetPorts[0].pStatus.CurrentValue);
        Assert.Equal(LinkStatus.Ethernet | LinkStatus.NoErrors, mux.EthernetPorts[0].LinkStatus);
        Assert.Equal("link up", mux.EthernetPorts[0].pTextStatus.CurrentValue);
    }

    [Fact]
    public void Link_traps_of_a_known_device_are_logged()
    {
        var mux = NewMux();
        // The Mux is registered so the traps come from a known device; finally removes it.
        App.Config.Devices.Add(mux);
        try
        {
            // Port index 2 appears in the log as port 3, counting from one.
            mux.EthernetPorts[2].SwitchToMode(PortMode.PowerDown);
            Assert.True(WaitFor(() => LogMessages().Contains("Устройство 127.0.0.2, Ethernet порт 3 - link down trap")));

            mux.EthernetPorts[2].SwitchToMode(PortMode.Trunk);
            Assert.True(WaitFor(() => LogMessages().Contains("Устройство 127.0.0.2, Ethernet порт 3 - link up trap")));
        }
        finally
        {
            App.Config.Devices.Remove(mux);
        }
    }

    [Fact]
    public void Scan_reaches_the_device_and_its_coldStart_trap_adds_the_multiplexer()
    {
        var main = (MainWindow)System.Windows.Application.Current.MainWindow;
        // Earlier entries for the agent are cleared, so only the coldStart trap can add the Mux.
        App.Config.Devices.RemoveAll(d => d.IP.Equals(StandInAgent.IP));
        main.Added.Clear();
        Settings.Default.ScanAddress = StandInAgent.IP.ToString();
        try
        {
            SnmpController.Scanning();

            // pScan must hold one of this computer's addresses, rebuilt from bytes so only the
            // address bytes are compared.
            var scan = Read("pScan", typeof(IPAddress), new uint[] { 1, 3, 6, 1, 4, 1, 18, 2, 1, 3, 6 });
            Assert.Contains(scan.CurrentValue, Dns.GetHostEntry(Dns.GetHostName()).AddressList.Select(a => new IPAddress(a.GetAddressBytes())));
            // The coldStart trap reaches MainWindow.AddDevice, which records the Mux in Added and
            // in App.Config.
            Assert.True(WaitFor(() => main.Added.OfType<Mux>().Any(m => m.IP.Equals(StandInAgent.IP))));
            Assert.Contains(App.Config.Devices, d => d is Mux && d.IP.Equals(StandInAgent.IP));
        }
        finally
        {
            Settings.Default.ScanAddress = "255.255.255.255";
            App.Config.Devices.RemoveAll(d => d.IP.Equals(StandInAgent.IP));
        }
    }

    [Fact]
    public void Port_menu_sets_the_Ethernet_and_E1_modes()
    {
        var mux = NewMux();
        try
        {
            mux.EthernetPorts[3].SwitchToMode(PortMode.Access);
            mux.E1Ports[0].SwitchToMode(PortMode.Test);

            // The Ethernet mode is re-read from GeneralParameters, while Monitoring refreshes the
            // E1 mode and status.
            SnmpController.SNMPReadWrite(mux.IP, mux.EthernetPorts[3].GeneralParameters, Rights.Read);
            mux.Monitoring();
            Assert.Equal(PortMode.Access, Find(mux.EthernetPorts[3].GeneralParameters, "pMode").CurrentValue);
            Assert.Equal(E1Mode.Test, mux.E1Ports[0].Mode);
            Assert.Equal((int)E1Status.Test, mux.E1Ports[0].pStatus.CurrentValue);
        }
        finally
        {
            // E1 port 0 returns to Listen so later tests find it out of test mode.
            mux.E1Ports[0].SwitchToMode(PortMode.Listen);
        }
    }

    [Fact]
    public void E1_connect_writes_transmit_mode_and_the_destination()
    {
        var mux = NewMux();
        var remote = new Mux(IPAddress.Parse("127.0.0.9"), 0, 1);

        // A newly probed Mux reads the values back, so the check sees what the device holds, not
        // the local object.
        mux.E1Ports[1].ConnectTo(remote.E1Ports[0]);
        mux = NewMux();
        mux.Monitoring();

        Assert.Equal(E1Mode.Transmit, mux.E1Ports[1].Mode);
        Assert.Equal(remote.IP, mux.E1Ports[1].DestinationIP);
        Assert.Equal(0, mux.E1Ports[1].DestinationPort);
    }

    [Fact]
    public void Reboot_sends_the_reset_command_and_the_device_restarts()
    {
        var mux = NewMux();
        // Removed first, so that after the restart only the coldStart trap can add it back
        // (Contains compares by IP).
        App.Config.Devices.RemoveAll(d => d.IP.Equals(mux.IP));
        Thread.Sleep(200);
        var uptime = Find(mux.InfoParameters, "pUptime");
        SnmpController.SNMPReadWrite(mux.IP, mux.InfoParameters, Rights.Read);
        // A smaller uptime after the reset shows that the device restarted.
        long before = (long)uptime.CurrentValue;
        try
        {
            mux.Reset();

            SnmpController.SNMPReadWrite(mux.IP, mux.InfoParameters, Rights.Read);
            Assert.True((long)uptime.CurrentValue < before);
            Assert.Equal("reset", Read("pReset", typeof(string), new uint[] { 1, 3, 6, 1, 4, 1, 18, 2, 6, 1, 1 }).CurrentValue);
            // The restarted device announces itself with a coldStart trap.
            Assert.True(WaitFor(() => App.Config.Devices.Contains(mux)));
        }
        finally
        {
            App.Config.Devices.RemoveAll(d => d.IP.Equals(mux.IP));
        }
    }

    [Fact]
    public void Properties_OK_sets_every_changed_parameter()
    {
        var mux = NewMux();
        Find(mux.InfoParameters, "pContact").NewValue = "noc";
        Find(mux.IPParameters, "pGateway").NewValue = IPAddress.Parse("127.0.0.5");
        Find(mux.AccessParameters, "pAccessGlobal").NewValue = true;
        Find(mux.RstpParameters, "pRstpHelloTime").NewValue = 3;
        Find(mux.EthernetPorts[1].GeneralParameters, "pDescription").NewValue = "uplink";
        Find(mux.E1Ports[0].GeneralParameters, "pJitter").NewValue = 40;
        // One NewValue in each of six lists, across the device and two of its ports;
        // ChangedParameters gathers them all.
        Assert.Equal(6, mux.ChangedParameters().Count);

        SnmpController.SNMPReadWrite(mux.IP, mux.ChangedParameters(), Rights.ReadWrite);

        // After a successful write, no parameter counts as changed.
        Assert.Empty(mux.ChangedParameters());
        var fresh = NewMux();
        foreach (var list in new[] { fresh.InfoParameters, fresh.IPParameters, fresh.AccessParameters, fresh.RstpParameters, fresh.EthernetPorts[1].GeneralParameters, fresh.E1Ports[0].GeneralParameters })
            Assert.True(SnmpController.SNMPReadWrite(fresh.IP, list, Rights.Read));
        Assert.Equal("noc", Find(fresh.InfoParameters, "pContact").CurrentValue);
        Assert.Equal(IPAddress.Parse("127.0.0.5"), Find(fresh.IPParameters, "pGateway").CurrentValue);
        Assert.Equal(true, Find(fresh.AccessParameters, "pAccessGlobal").CurrentValue);
        Assert.Equal(3, Find(fresh.RstpParameters, "pRstpHelloTime").CurrentValue);
        Assert.Equal("uplink", Find(fresh.EthernetPorts[1].GeneralParameters, "pDescription").CurrentValue);
        Assert.Equal(40, Find(fresh.E1Ports[0].GeneralParameters, "pJitter").CurrentValue);
    }

    [Fact]
    public void Properties_pages_find_the_device_values_in_their_lists()
    {
        var mux = NewMux();
        Assert.True(SnmpController.SNMPReadWrite(mux.IP, mux.RSParameters, Rights.Read));
        Assert.True(SnmpController.SNMPReadWrite(mux.IP, mux.RstpParameters, Rights.Read));

        // Each value must convert to a position on its page. Position 3 is 9600 baud, and RSTP
        // priority position 8 is device value 128 by the × 16 rule.
        foreach (var (p, position) in new[] { (Find(mux.RSParameters, "pRSBaudRate"), 3), (Find(mux.RSParameters, "pRSStopBits"), 0), (Find(mux.RstpParameters, "pRstpPriority"), 8) })
            Assert.Equal(position, p.Converter.Convert(p.CurrentValue, typeof(int), null, null));
    }

    [Fact]
    public void Set_date_and_time_writes_the_clock_of_this_computer()
    {
        var mux = NewMux();

        mux.SetCurrentTime();

        // The date must equal today's in dd.MM.yy and the time must fall within five seconds of
        // now.
        SnmpController.SNMPReadWrite(mux.IP, mux.DateTimeParameters, Rights.Read);
        Assert.Equal(DateTime.Now.ToString("dd.MM.yy"), Find(mux.DateTimeParameters, "pDate").CurrentValue);
        var time = DateTime.ParseExact((string)Find(mux.DateTimeParameters, "pTime").CurrentValue, "HH:mm:ss", null);
        Assert.InRange((DateTime.Now - time).TotalSeconds, 0, 5);
    }

    [Theory]
    [InlineData(127, new byte[] { 0x7F })]
    [InlineData(128, new byte[] { 0x00, 0x80 })]
    [InlineData(-128, new byte[] { 0x80 })]
    [InlineData(-129, new byte[] { 0xFF, 0x7F })]
    [InlineData(255, new byte[] { 0x00, 0xFF })]
    [InlineData(256, new byte[] { 0x01, 0x00 })]
    [InlineData(32767, new byte[] { 0x7F, 0xFF })]
    [InlineData(32768, new byte[] { 0x00, 0x80, 0x00 })]
    public void BER_integers_keep_their_sign_at_the_octet_boundaries(int value, byte[] octets)
    {
        // BER integers use the fewest two's-complement octets. 128 and 255 need a leading 0x00 to
        // stay positive, -129 needs two octets and 32768 three. Both constructors and both
        // conversions must agree.
        Assert.Equal(octets, new Integer(value).octVal);
        Assert.Equal(octets, new Integer((long)value).octVal);
        Assert.Equal(value, (int)new Integer(octets));
        Assert.Equal(value, (long)new Integer(octets));
    }

    [Fact]
    public void An_unknown_parameter_is_hidden_and_the_rest_are_read()
    {
        var name = new Parameter("pName", typeof(string), new uint[] { 1, 3, 6, 1, 2, 1, 1, 5 });
        var unknown = new Parameter("pUnknown", typeof(int), new uint[] { 1, 3, 6, 1, 4, 1, 18, 2, 99 }) { IsVisible = true };
        var location = new Parameter("pLocation", typeof(string), new uint[] { 1, 3, 6, 1, 2, 1, 1, 6 });
        var mask = new Parameter("pEthernetMask", typeof(long), new uint[] { 1, 3, 6, 1, 4, 1, 18, 2, 8, 2 });

        // The read still succeeds: pUnknown is hidden with its value left at 0, and the other
        // three are filled.
        Assert.True(SnmpController.SNMPReadWrite(StandInAgent.IP, new List<Parameter> { name, unknown, location, mask }, Rights.Read));

        Assert.False(unknown.IsVisible);
        Assert.Equal(0, unknown.CurrentValue);
        Assert.True(name.IsVisible && location.IsVisible && mask.IsVisible);
        Assert.Equal("MUX-1", name.CurrentValue);
        Assert.Equal("lab", location.CurrentValue);
        Assert.Equal(15L, mask.CurrentValue);
    }

    [Theory]
    [InlineData(false)]
    [InlineData(true)]
    public void No_reply_or_a_bad_reply_fails_the_probe_without_a_crash(bool badReply)
    {
        var silent = IPAddress.Parse("127.0.0.3");
        using (var peer = new UdpClient(new IPEndPoint(silent, 161)))
        {
            if (badReply)
                peer.ReceiveAsync().ContinueWith(t => peer.Send(new byte[] { 0x30, 0x03, 0x02, 0x01 }, 4, t.Result.RemoteEndPoint));
            var watch = Stopwatch.StartNew();
            long mask;
            int e1;

            // The probe must fail, leave both outputs at zero, and return within four session
            // timeouts.
            Assert.False(Mux.GetConfiguration(silent, out mask, out e1));

            Assert.Equal(0L, mask);
            Assert.Equal(0, e1);
            Assert.InRange(watch.ElapsedMilliseconds, 0, 4 * ManagerSession.Timeout);
        }
    }

    [Fact]
    public void More_than_30_parameters_go_out_in_batches()
    {
        var mux = NewMux();
        // 66 parameters are more than the 30 that the test name gives for one request.
        Assert.Equal(66, mux.AccessParameters.Count);

        Assert.True(SnmpController.SNMPReadWrite(mux.IP, mux.AccessParameters, Rights.Read));

        // Every parameter, up to the last IP and mask, must be read and visible, so no batch was
        // lost.
        Assert.All(mux.AccessParameters, p => Assert.True(p.IsVisible));
        Assert.Equal(IPAddress.Parse("10.0.0.1"), Find(mux.AccessParameters, "pAccessIP0").CurrentValue);
        Assert.Equal(IPAddress.Parse("10.0.0.32"), Find(mux.AccessParameters, "pAccessIP31").CurrentValue);
        Assert.Equal(IPAddress.Parse("255.255.255.255"), Find(mux.AccessParameters, "pAccessMask31").CurrentValue);
    }

    [Fact]
    public void A_second_trap_listener_finds_the_port_busy()
    {
        // The fixture already holds UDP 162, so a second session must fail with this message and
        // source.
        var e = Assert.Throws<Exception>(() => new ManagerSession());

        Assert.Equal("UDP port busy", e.Message);
        Assert.Equal("Snmp Manager session", e.Source);
    }
}
