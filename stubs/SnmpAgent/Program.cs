// Stand-in device: an SNMPv1 agent playing one QUASAREN multiplexer (4 Ethernet ports, 2 E1 ports),
// with its own BER code. It answers GetRequest from its OID table, stores SetRequest values and
// answers with them (noSuchName for an unknown OID, tooBig above 30 varbinds, and like the device it
// keeps the varbinds before a failing one), sends a coldStart trap after the discovery SET of
// 1.3.6.1.4.1.18.2.1.3.6 and after a reset, and linkDown/linkUp traps when a port is switched to or
// from PowerDown. Traps go to UDP 162 of loopback addresses only.
// Start: dotnet run --project stubs/SnmpAgent -- [address (127.0.0.1)] [port (161)]
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using QUASAREN;

class Program
{
    const string Community = "public";
    const string Ent = "1.3.6.1.4.1.18.2.";
    static readonly Encoding Latin1 = Encoding.Latin1;
    static readonly Dictionary<string, KeyValuePair<byte, byte[]>> table = new Dictionary<string, KeyValuePair<byte, byte[]>>();
    static IPAddress address;
    static UdpClient udp;
    static DateTime start = DateTime.Now;

    static void Main(string[] args)
    {
        address = IPAddress.Parse(args.Length > 0 ? args[0] : "127.0.0.1");
        int port = args.Length > 1 ? int.Parse(args[1]) : 161;
        Fill();
        udp = new UdpClient(new IPEndPoint(address, port));
        Console.WriteLine("SNMP agent on {0}:{1}", address, port);
        for (; ; )
        {
            IPEndPoint from = null;
            byte[] data = udp.Receive(ref from);
            try
            {
                byte[] reply = Answer(data, from.Address);
                if (reply != null)
                    udp.Send(reply, reply.Length, from);
            }
            catch (Exception e)
            {
                Console.WriteLine("bad request from {0}: {1}", from, e.Message);
            }
        }
    }

    // ---- the multiplexer's table ----

    static void Put(string oid, char t, string v)
    {
        switch (t)
        {
            case 'i': table[oid] = Tv(0x02, Int(long.Parse(v))); break;
            case 'b': table[oid] = Tv(0x02, Int(v == "true" ? 1 : 0)); break;
            case 'a': table[oid] = Tv(0x40, IPAddress.Parse(v).GetAddressBytes()); break;
            default: table[oid] = Tv(0x04, Latin1.GetBytes(v)); break;
        }
    }

    static KeyValuePair<byte, byte[]> Tv(byte tag, byte[] content)
    {
        return new KeyValuePair<byte, byte[]>(tag, content);
    }

    static void Fill()
    {
        foreach (string line in new[]
        {
            "1.3.6.1.2.1.1.1.0 s Stand-in multiplexer", "1.3.6.1.2.1.1.4.0 s admin", "1.3.6.1.2.1.1.5.0 s MUX-1", "1.3.6.1.2.1.1.6.0 s lab",
            "1.1.1 s HW 1.0", "1.1.2 s FW 3.4", "1.1.3 s 2.1 (12 Mar 2014)", "1.1.4 s BL 1.1", "1.1.7 s SYS-0001", "1.1.8 s 48.0",
            "1.1.9 s 36", "1.1.10 s PR 1.0", "1.1.11 s 12.6", "1.1.12 s 0.4", "1.1.13.1 s 5.0", "1.1.13.2 s 3.3", "1.1.13.3 s 12.0",
            "1.2.1 s 15.12.26", "1.2.2 s 12:00:00", "1.2.3 i 3", "1.2.4 a 127.0.0.1", "1.2.5 b false", "1.2.6 s 16.12.26",
            "1.2.7 s none", "1.2.8 i 1",
            "1.3.2 a " + address, "1.3.3 a 255.0.0.0", "1.3.4 a 127.0.0.1", "1.3.5 i 1", "1.3.6 a 0.0.0.0", "1.3.7 i 0",
            "1.3.8 a 0.0.0.0", "1.3.9 a 0.0.0.0", "1.3.10 b false", "1.3.11 b true",
            "1.4.6 b true", "1.4.7 b false", "1.4.11.5 b true", "1.4.11.6 a 0.0.0.0",
            "1.5.1 i 9600", "1.5.2 i 1", "1.5.3 i 0", "1.5.4 b true", "1.5.5 i 0", "6.1.1 s none",
            "8.2 i 15", "8.12 b false", "8.13 i 1", "9.1 i 15", "9.2 i 20", "9.3 i 2", "9.4 i 32768", "12.1 i 2",
        })
        {
            string[] f = line.Split(new[] { ' ' }, 3);
            Put(f[0].StartsWith("1.3.6.1.2.") ? f[0] : Ent + f[0], f[1][0], f[2]);
        }
        table["1.3.6.1.2.1.1.3.0"] = Tv(0x43, Int(0));
        // The MAC address is six octets.
        table[Ent + "1.3.1"] = Tv(0x04, new byte[] { 0x00, 0x0E, 0x8C, 0xA1, 0xB2, 0xC3 });
        for (int k = 1; k <= 32; k++)
        {
            Put(Ent + "1.7." + k, 'a', "10.0.0." + k);
            Put(Ent + "1.8." + k, 'a', "255.255.255.255");
        }
        for (int i = 1; i <= 4; i++)
        {
            string c = Ent + "2.1.";
            foreach (int col in new[] { 3, 7, 9, 11, 12, 13, 15, 18, 19, 20, 21, 26, 27, 28, 30 })
                Put(c + col + ".0." + i, 'i', "0");
            foreach (int col in new[] { 23, 29, 31, 32 })
                Put(c + col + ".0." + i, 'b', "false");
            Put(c + "2.0." + i, 'i', PortMode.Trunk.ToString());
            Put(c + "10.0." + i, 's', "link up");
            Put(c + "24.0." + i, 's', "RX packets: " + 100 * i + "\nTX packets: " + 90 * i + "\nErrors: 0");
            Put(c + "37." + i, 'i', ((int)(EthernetStatus.PowerUp | EthernetStatus.LinkUp)).ToString());
            Put("1.3.6.1.2.1.2.2.1.2.0." + i, 's', "Ethernet " + i);
            Put(Ent + "4." + i + ".36", 'i', "64");
            for (int col = 1; col <= 5; col++)
                Put(Ent + "9.5.1." + col + ".0." + i, col == 2 || col == 5 ? 'b' : 'i', col == 2 || col == 5 ? "false" : "0");
        }
        for (int i = 1; i <= 2; i++)
        {
            string c = Ent + "3.";
            string n = "." + i + ".1";
            foreach (int col in new[] { 3, 4, 5, 6, 7, 8, 9, 10, 19, 30, 33 })
                Put(c + col + n, 'i', "0");
            foreach (int col in new[] { 14, 29, 32, 50 })
                Put(c + col + n, 'b', "false");
            foreach (int col in new[] { 22, 27 })
                Put(c + col + n, 's', "255.255.255.0");
            Put(c + "2" + n, 'i', ((int)E1Mode.Listen).ToString());
            Put(c + "47" + n, 'i', ((int)E1Status.Listen).ToString());
            Put(c + "12" + n, 'a', "0.0.0.0");
            Put(c + "15" + n, 's', "E1 " + i);
            Put(c + "16" + n, 's', "listen");
            Put(c + "41" + n, 's', "0 0 0 0 0 1 1 0 0");
            foreach (int col in new[] { 39, 40, 42 })
                Put(c + col + n, 's', CounterRow(col, "103"));
            Put(Ent + "5." + i + ".1.2.6", 'i', "0");
            Put(Ent + "5." + i + ".1.3.22", 'i', "0");
            Put(Ent + "5." + i + ".1.3.23", 'i', "0");
        }
    }

    // One row of the E1 counters for an interval: 11 LIU, 10 packet or 5 timing fields.
    static string CounterRow(int col, string interval)
    {
        int fields = col == 39 ? 11 : col == 40 ? 10 : 5;
        return interval + string.Concat(Enumerable.Repeat(" 0", fields - 1));
    }

    // ---- requests ----

    static byte[] Answer(byte[] data, IPAddress sender)
    {
        List<byte[]> msg = Items(Read(data, 0).Content);
        Element pdu = Read(msg[2], 0);
        if (Long(Read(msg[0], 0).Content) != 0 || Latin1.GetString(Read(msg[1], 0).Content) != Community)
            return null;
        // Only GetRequest and SetRequest are answered. Any other PDU, GetNextRequest included,
        // gets no reply, whereas an SNMPv1 agent answers GetNextRequest too.
        if (pdu.Tag != 0xA0 && pdu.Tag != 0xA3)
            return null;
        List<byte[]> fields = Items(pdu.Content);
        List<byte[]> binds = Items(Read(fields[3], 0).Content);
        // tooBig comes from a fixed count of 30 varbinds, not from the size of the reply as in
        // SNMPv1.
        long status = binds.Count > 30 ? 1 : 0, index = 0;
        for (int k = 0; k < binds.Count && status == 0; k++)
        {
            List<byte[]> vb = Items(Read(binds[k], 0).Content);
            string oid = Oid(Read(vb[0], 0).Content);
            Element value = Read(vb[1], 0);
            // An instance asked for without its trailing .0 is answered with it.
            if (!table.ContainsKey(oid) && table.ContainsKey(oid + ".0"))
                oid += ".0";
            if (!table.ContainsKey(oid) || pdu.Tag == 0xA3 && table.ContainsKey(oid) && table[oid].Key != value.Tag)
            {
                status = table.ContainsKey(oid) ? 3 : 2;
                index = k + 1;
                break;
            }
            // Each set is stored before the later varbinds are checked, so an error leaves the
            // earlier values changed. SNMPv1 applies a set as a whole or not at all. An error
            // reply here also carries stored values in place of the request's earlier varbinds.
            if (pdu.Tag == 0xA3)
                Set(oid, value, sender);
            binds[k] = Tlv(0x30, Tlv(0x06, OidBytes(oid)), Get(oid));
        }
        Console.WriteLine("{0} {1} varbinds from {2}: status {3}", pdu.Tag == 0xA0 ? "get" : "set", binds.Count, sender, status);
        byte[] response = Tlv(0xA2, fields[0], Tlv(0x02, Int(status)), Tlv(0x02, Int(index)), Tlv(0x30, binds.ToArray()));
        return Tlv(0x30, Tlv(0x02, Int(0)), Tlv(0x04, Latin1.GetBytes(Community)), response);
    }

    static byte[] Get(string oid)
    {
        if (oid == "1.3.6.1.2.1.1.3.0")
            return Tlv(0x43, Int((long)(DateTime.Now - start).TotalMilliseconds / 10));
        return Tlv(table[oid].Key, table[oid].Value);
    }

    static void Set(string oid, Element value, IPAddress sender)
    {
        table[oid] = Tv(value.Tag, value.Content);
        if (!oid.StartsWith(Ent))
            return;
        string[] o = oid.Substring(Ent.Length).Split('.');
        if (oid == Ent + "1.3.6")
            Trap(new IPAddress(value.Content), sender, 0, null);
        else if (oid == Ent + "6.1.1" && Latin1.GetString(value.Content) == "reset")
        {
            start = DateTime.Now;
            Trap(null, sender, 0, null);
        }
        else if (o[0] == "3" && (o[1] == "39" || o[1] == "40" || o[1] == "42"))
            table[oid] = Tv(0x04, Latin1.GetBytes(CounterRow(int.Parse(o[1]), Latin1.GetString(value.Content))));
        else if (o[0] == "2" && o[2] == "2" || o[0] == "3" && o[1] == "2")
        {
            // A port's mode: its status follows, and powering it down or up is a link trap.
            bool e1 = o[0] == "3";
            string statusOid = e1 ? Ent + "3.47." + o[2] + ".1" : Ent + "2.1.37." + o[4];
            int mode = (int)Long(value.Content);
            bool wasDown = Long(table[statusOid].Value) == (e1 ? (int)E1Status.PowerDown : (int)EthernetStatus.PowerDown);
            int status = e1 ? (int)(mode == PortMode.PowerDown ? E1Status.PowerDown : mode == PortMode.Listen ? E1Status.Listen
                                    : mode == PortMode.Test ? E1Status.Test : mode == PortMode.LocalLoop ? E1Status.LocalLoop : 0)
                            : (int)(mode == PortMode.PowerDown ? EthernetStatus.PowerDown : EthernetStatus.PowerUp | EthernetStatus.LinkUp);
            table[statusOid] = Tv(0x02, Int(status));
            string ifIndex = e1 ? o[2] : o[4];
            byte[] bind = Tlv(0x30, Tlv(0x06, OidBytes(e1 ? Ent + "3.1." + ifIndex : "1.3.6.1.2.1.2.2.1.1." + ifIndex)), Tlv(0x02, Int(long.Parse(ifIndex))));
            if (mode == PortMode.PowerDown != wasDown)
                Trap(null, sender, mode == PortMode.PowerDown ? 2 : 3, bind);
        }
    }

    /// <summary>Sends a v1 trap to UDP 162 of dest, or of the sender when dest is not loopback.</summary>
    static void Trap(IPAddress dest, IPAddress sender, int generic, byte[] bind)
    {
        bool enabled = Long(table[Ent + "1.4.11.5"].Value) != 0;
        IPAddress trapIp = new IPAddress(table[Ent + "1.4.11.6"].Value);
        if (dest == null)
            dest = trapIp;
        if (!IPAddress.IsLoopback(dest))
            dest = sender;
        if (!enabled || !IPAddress.IsLoopback(dest))
            return;
        // The enterprise OID is fixed, the agent address is the bound address and the
        // specific-trap field is always 0.
        byte[] pdu = Tlv(0xA4, Tlv(0x06, OidBytes("1.3.6.1.4.1.18")), Tlv(0x40, address.GetAddressBytes()), Tlv(0x02, Int(generic)),
            Tlv(0x02, Int(0)), Get("1.3.6.1.2.1.1.3.0"), bind == null ? Tlv(0x30) : Tlv(0x30, bind));
        byte[] msg = Tlv(0x30, Tlv(0x02, Int(0)), Tlv(0x04, Latin1.GetBytes(Community)), pdu);
        udp.Send(msg, msg.Length, new IPEndPoint(dest, 162));
        Console.WriteLine("trap {0} to {1}", generic, dest);
    }

    // ---- BER ----

    struct Element
    {
        public byte Tag;
        public byte[] Content;
        public int End;
    }

    static Element Read(byte[] b, int p)
    {
        Element t = new Element { Tag = b[p++] };
        int n = b[p++];
        // Only short and long definite lengths are read. A length octet of exactly 0x80, which is
        // the indefinite form in BER, is taken here as 128 bytes. Multi-octet tags are not
        // handled.
        if (n > 0x80)
        {
            int k = n & 0x7F;
            for (n = 0; k > 0; k--)
                n = (n << 8) | b[p++];
        }
        t.Content = new byte[n];
        Array.Copy(b, p, t.Content, 0, n);
        t.End = p + n;
        return t;
    }

    /// <summary>The whole elements (tag, length, content) inside a constructed element's content.</summary>
    static List<byte[]> Items(byte[] content)
    {
        List<byte[]> list = new List<byte[]>();
        for (int p = 0; p < content.Length;)
        {
            int end = Read(content, p).End;
            list.Add(content.Skip(p).Take(end - p).ToArray());
            p = end;
        }
        return list;
    }

    static byte[] Tlv(byte tag, params byte[][] parts)
    {
        byte[] content = parts.SelectMany(x => x).ToArray();
        MemoryStream s = new MemoryStream();
        s.WriteByte(tag);
        if (content.Length < 0x80)
            s.WriteByte((byte)content.Length);
        else
        {
            // The long form here always has two length octets, so content of 65536 bytes or more
            // cannot be encoded, whereas BER allows more length octets.
            s.WriteByte(0x82);
            s.WriteByte((byte)(content.Length >> 8));
            s.WriteByte((byte)content.Length);
        }
        s.Write(content, 0, content.Length);
        return s.ToArray();
    }

    static byte[] Int(long v)
    {
        List<byte> b = new List<byte> { (byte)v };
        // Octets go until the rest is only sign and the top octet's high bit carries that sign.
        while (v >> 7 != 0 && v >> 7 != -1)
        {
            v >>= 8;
            b.Insert(0, (byte)v);
        }
        return b.ToArray();
    }

    static long Long(byte[] b)
    {
        long v = b.Length > 0 && b[0] >= 0x80 ? -1 : 0;
        foreach (byte x in b)
            v = (v << 8) + x;
        return v;
    }

    static string Oid(byte[] b)
    {
        List<ulong> parts = new List<ulong>();
        ulong v = 0;
        foreach (byte x in b)
        {
            v = (v << 7) | (uint)(x & 0x7F);
            if (x < 0x80)
            {
                if (parts.Count == 0)
                {
                    parts.Add(Math.Min(v / 40, 2));
                    v -= parts[0] * 40;
                }
                parts.Add(v);
                v = 0;
            }
        }
        return string.Join(".", parts);
    }

    static byte[] OidBytes(string oid)
    {
        uint[] n = oid.Split('.').Select(uint.Parse).ToArray();
        List<byte> b = new List<byte>();
        for (int i = 1; i < n.Length; i++)
        {
            uint v = i == 1 ? n[0] * 40 + n[1] : n[i];
            List<byte> g = new List<byte> { (byte)(v & 0x7F) };
            for (v >>= 7; v != 0; v >>= 7)
                g.Insert(0, (byte)(0x80 | v & 0x7F));
            b.AddRange(g);
        }
        return b.ToArray();
    }
}
