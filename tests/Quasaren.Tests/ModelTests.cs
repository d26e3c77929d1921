/*
 * Exercises the model without the SNMP agent: Device equality, Monitoring against the loopback
 * address, SFP linking, the Log's size limit and level filter, the date taken from the version
 * text, objects restored as a map restores them, MapBinder's type check and the password round
 * trip. Tests that change Settings.Default restore the old values in finally blocks, since every
 * test in the run shares those settings.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Reflection;
using System.Runtime.Serialization;
using System.Runtime.Serialization.Formatters.Binary;
using QUASAREN;
using QUASAREN.Properties;
using Xunit;

// The model's own rules: device identity, the ping-driven port states, SFP links, the log filter,
// the map file and its passwords.
public class ModelTests
{
    private static Parameter Find(IEnumerable<Parameter> list, string name)
    {
        // First throws when no parameter has the name, so a renamed parameter fails the test here.
        return list.First(p => p.Name == name);
    }

    /// <summary>
    /// Restores an object through its serialization constructor and OnDeserialized methods, as the
    /// map's BinaryFormatter does (which can't write an IPAddress on .NET).
    /// </summary>
    private static T Restore<T>(T saved) where T : ISerializable
    {
        // The object's state is captured through its own GetObjectData, with the File context a
        // saved map passes.
        var info = new SerializationInfo(typeof(T), new FormatterConverter());
        var context = new StreamingContext(StreamingContextStates.File);
        saved.GetObjectData(info, context);
        // The non-public (SerializationInfo, StreamingContext) constructor is invoked, as the
        // formatter does.
        var restored = (T)Activator.CreateInstance(typeof(T), BindingFlags.Instance | BindingFlags.NonPublic, null, new object[] { info, context }, null);
        var types = new List<Type>();
        // Base types are inserted first, so OnDeserialized methods run from the base class down to
        // T. DeclaredOnly keeps an inherited method from being found and called twice.
        for (Type t = typeof(T); t != typeof(object); t = t.BaseType)
            types.Insert(0, t);
        foreach (MethodInfo m in types.SelectMany(t => t.GetMethods(BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.DeclaredOnly)))
            if (m.IsDefined(typeof(OnDeserializedAttribute), false))
                m.Invoke(restored, new object[] { context });
        return restored;
    }

    [Fact]
    public void Devices_with_one_address_are_one_device()
    {
        var device = new Device(IPAddress.Parse("10.1.1.1"), 1);
        var mux = new Mux(IPAddress.Parse("10.1.1.1"), 3, 1);

        // Equality and hashing go by IP alone: a Mux with a different mask and E1 count equals the
        // Device at the same address, so the HashSet keeps one.
        Assert.True(device.Equals(mux));
        Assert.Equal(device.GetHashCode(), mux.GetHashCode());
        Assert.Single(new HashSet<Device> { device, mux });
        Assert.False(device.Equals(new Device(IPAddress.Parse("10.1.1.2"), 1)));
        Assert.False(device.Equals(null));
    }

    [Fact]
    public void Monitoring_sets_the_ports_from_the_ping_or_powers_them_down_offline()
    {
        // Mask 0x5 has bits 0 and 2 set, giving Ethernet ports 0 and 2.
        var device = new Device(IPAddress.Loopback, 0x5);
        try
        {
            device.Monitoring();
            Assert.Equal(DeviceStatus.Connected, device.Status);
            Assert.Equal(new uint[] { 0, 2 }, device.EthernetPorts.Select(p => p.Number));
            Assert.All(device.EthernetPorts, p => Assert.Equal(EthernetStatus.LinkUp | EthernetStatus.PowerUp, p.pStatus.CurrentValue));
            Assert.All(device.EthernetPorts, p => Assert.Equal(LinkStatus.Ethernet | LinkStatus.NoErrors, p.LinkStatus));

            // With WorkOnline off, the same call marks the device Offline and powers every port
            // down; the finally block turns it back on for the other tests.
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
        // Assert.Throws checks the exact type, so linking to an Ethernet port must throw plain
        // Exception.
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
            // With room for two rows, the third Add pushes out "start".
            settings.MaxLogSize = 2;
            var log = new Log();
            var changed = new List<string>();
            log.PropertyChanged += (sender, e) => changed.Add(e.PropertyName);
            log.Add(LogLevel.Program, "start");
            log.Add(LogLevel.Device, "added");
            log.Add(LogLevel.Link, "link down");

            // Each row's Message is read through dynamic and sorted, so row order doesn't matter.
            Func<string[]> shown = () => log.ShowLog.Cast<dynamic>().Select(row => (string)row.Message).OrderBy(m => m).ToArray();
            Assert.Equal(new[] { "added", "link down" }, shown());
            settings.LogLevel = LogLevel.Link | LogLevel.Program;
            Assert.Equal(new[] { "link down" }, shown());
            Assert.Equal(4, changed.Count(name => name == "ShowLog"));

            // The lower limit applies at the next Add, which leaves only the newest row.
            settings.MaxLogSize = 1;
            log.Add(LogLevel.Link, "link up");
            Assert.Equal(new[] { "link up" }, shown());
        }
        finally
        {
            settings.LogLevel = level;
            settings.MaxLogSize = size;
        }
    }

    [Fact]
    public void The_software_date_is_read_from_the_version_when_it_has_one()
    {
        var mux = new Mux(IPAddress.Parse("10.0.0.5"), 0x1, 0);
        Parameter version = Find(mux.InfoParameters, "pSoftwareVersion");

        // A version with no bracketed date leaves SoftwareDate at default(DateTime). The date is
        // parsed from yyyy-MM-dd here and from "13 Mar 2014" below.
        version.CurrentValue = "1.0";
        Assert.Equal(default(DateTime), mux.SoftwareDate);
        version.CurrentValue = "2.2 (2014-03-12)";
        Assert.Equal(new DateTime(2014, 3, 12), mux.SoftwareDate);
    }

    [Fact]
    public void A_multiplexer_from_a_map_follows_its_restored_parameters()
    {
        // After the map's restore path, IP, version and date must still follow the parameter
        // lists, and pSystemID must be the object the list holds.
        var mux = Restore(new Mux(IPAddress.Parse("10.0.0.5"), 0x3, 1));
        Find(mux.IPParameters, "pIP").CurrentValue = IPAddress.Parse("10.0.0.6");
        Find(mux.InfoParameters, "pSoftwareVersion").CurrentValue = "2.2 (13 Mar 2014)";

        Assert.Equal(IPAddress.Parse("10.0.0.6"), mux.IP);
        Assert.Equal("2.2 (13 Mar 2014)", mux.SoftwareVersion);
        Assert.Equal(new DateTime(2014, 3, 13), mux.SoftwareDate);
        Assert.Same(Find(mux.InfoParameters, "pSystemID"), mux.pSystemID);

        // Port 1's IGMP and DHCP parameter names carry its number; the security names don't.
        var port = Restore((MuxEthernetPort)mux.EthernetPorts[1]);
        Assert.Equal(new[] { "pIgmpEnabled1", "pIgmpFastLeave1", "pMvrMode1" }, port.IgmpParameters.Select(p => p.Name));
        Assert.Equal(new[] { "pDhcpRelay1", "pDhcpTrusted1" }, port.DhcpParameters.Select(p => p.Name));
        Assert.Equal(new[] { "pSecurity", "pMacLimit" }, port.SecurityParameters.Select(p => p.Name));
    }

    [Fact]
    public void A_map_file_opens_only_the_types_a_map_holds()
    {
        var opener = new BinaryFormatter { Binder = new MapBinder() };
        Func<object, object> reopen = saved =>
        {
            var stream = new MemoryStream();
            // The object is written with a plain formatter but read through MapBinder. The binder
            // lets Config through and rejects a Hashtable with SerializationException.
            new BinaryFormatter().Serialize(stream, saved);
            stream.Position = 0;
            return opener.Deserialize(stream);
        };

        Assert.Equal(2, ((Config)reopen(new Config { ZoomFactor = 2 })).ZoomFactor);
        Assert.Throws<SerializationException>(() => reopen(new System.Collections.Hashtable()));
    }

    [Fact]
    public void Map_passwords_decrypt_to_the_bytes_encrypted()
    {
        var account = new EncryptionAuthentication("map password", 3, 256);
        byte[] plain = System.Text.Encoding.ASCII.GetBytes("admin");

        // Encrypting and then decrypting with the same account and hash name must give back the
        // original bytes.
        Assert.Equal(plain, Encryption.Decrypt(Encryption.Encrypt(plain, account, "SHA1"), account, "SHA1"));
    }
}
