using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Text;

namespace QUASAREN.Snmp
{
    /// <summary>
    /// One BER element of an SNMPv1 message. Value holds a long for the integer types, a string,
    /// an IPAddress, a uint[] for an object identifier, null for NULL, and a Universal[] for a
    /// sequence or a PDU.
    /// </summary>
    public class Universal : BER
    {
        /// <summary>
        /// Octet strings map byte for byte to characters, so raw octets such as a MAC address
        /// keep their values.
        /// </summary>
        private static readonly Encoding Latin1 = Encoding.GetEncoding("iso-8859-1");

        private Universal()
        {
        }

        internal Universal(SnmpType t, Universal[] items)
        {
            type = new SnmpTag(t);
            val = items;
        }

        /// <summary>
        /// Builds the element for a value of the given type: int, long and bool as INTEGER (true is
        /// 1), string as OCTET STRING, IPAddress, uint[] as OBJECT IDENTIFIER, Universal[] as
        /// SEQUENCE.
        /// </summary>
        public Universal(object value, Type t)
        {
            if (t == typeof(int) || t == typeof(long) || t == typeof(bool))
                type = new SnmpTag(SnmpType.Integer);
            else if (t == typeof(string))
                type = new SnmpTag(SnmpType.OctetString);
            else if (t == typeof(IPAddress))
                type = new SnmpTag(SnmpType.IPAddress);
            else if (t == typeof(uint[]))
                type = new SnmpTag(SnmpType.ObjectIdentifier);
            else
                type = new SnmpTag(SnmpType.Sequence);
            if (type.ToByte() == (byte)SnmpType.Integer)
                val = Convert.ToInt64(value);
            else if (t == typeof(string))
                val = Convert.ToString(value);
            else
                val = value;
        }

        internal SnmpType Tag
        {
            get { return (SnmpType)type.ToByte(); }
        }

        public object Value
        {
            get { return val; }
        }

        public Universal this[int i]
        {
            get { return ((Universal[])val)[i]; }
        }

        /// <summary>
        /// The value as the type asked for: Int32, Int64, Boolean, String; any other type gets
        /// Value as it is.
        /// </summary>
        public object GetValue(Type t)
        {
            if (t == typeof(int))
                return Convert.ToInt32(val);
            if (t == typeof(long))
                return Convert.ToInt64(val);
            if (t == typeof(bool))
                return Convert.ToBoolean(val);
            if (t == typeof(string))
                return ToString();
            return val;
        }

        public override string ToString()
        {
            uint[] oid = val as uint[];
            if (oid != null)
                return string.Join(".", oid);
            return Convert.ToString(val);
        }

        internal byte[] Encode()
        {
            MemoryStream s = new MemoryStream();
            Encode(s);
            return s.ToArray();
        }

        private void Encode(Stream s)
        {
            switch (Tag)
            {
                case SnmpType.Integer:
                case SnmpType.Counter:
                case SnmpType.Gauge:
                case SnmpType.TimeTicks:
                    bytes = new Integer((long)val).octVal;
                    break;
                case SnmpType.OctetString:
                    bytes = Latin1.GetBytes((string)val);
                    break;
                case SnmpType.Null:
                    bytes = new byte[0];
                    break;
                case SnmpType.IPAddress:
                    bytes = ((IPAddress)val).GetAddressBytes();
                    break;
                case SnmpType.ObjectIdentifier:
                    uint[] oid = (uint[])val;
                    MemoryStream o = new MemoryStream();
                    WriteBase128(o, oid[0] * 40 + oid[1]);
                    for (int i = 2; i < oid.Length; i++)
                        WriteBase128(o, oid[i]);
                    bytes = o.ToArray();
                    break;
                default:
                    MemoryStream c = new MemoryStream();
                    foreach (Universal u in (Universal[])val)
                        u.Encode(c);
                    bytes = c.ToArray();
                    break;
            }
            WriteByte(s, type.ToByte());
            if (len < 0x80)
                WriteByte(s, (byte)len);
            else
            {
                int n = len > 0xFFFF ? 3 : len > 0xFF ? 2 : 1;
                WriteByte(s, (byte)(0x80 | n));
                for (int i = n - 1; i >= 0; i--)
                    WriteByte(s, (byte)(len >> (8 * i)));
            }
            s.Write(bytes, 0, bytes.Length);
        }

        private static void WriteBase128(Stream s, uint v)
        {
            for (int shift = 28; shift > 0; shift -= 7)
                if (v >> shift != 0)
                    WriteByte(s, (byte)(0x80 | (v >> shift) & 0x7F));
            WriteByte(s, (byte)(v & 0x7F));
        }

        /// <summary>
        /// Reads one element; throws when the data is not well-formed BER.
        /// </summary>
        internal static Universal Decode(Stream s)
        {
            Universal u = new Universal();
            u.type = new SnmpTag(ReadByte(s));
            int n = ReadByte(s);
            if (n > 0x80)
            {
                int k = n & 0x7F;
                if (k > 3)
                    throw new InvalidDataException("BER length too long");
                n = 0;
                while (k-- > 0)
                    n = (n << 8) | ReadByte(s);
            }
            u.bytes = new byte[n];
            if (s.Read(u.bytes, 0, n) < n)
                throw new InvalidDataException("BER element truncated");
            switch (u.Tag)
            {
                case SnmpType.Integer:
                    u.val = (long)new Integer(u.bytes);
                    break;
                case SnmpType.Counter:
                case SnmpType.Gauge:
                case SnmpType.TimeTicks:
                    // Unsigned: a zero octet in front keeps the top bit from counting as a sign.
                    byte[] b = new byte[n + 1];
                    u.bytes.CopyTo(b, 1);
                    u.val = (long)new Integer(b);
                    break;
                case SnmpType.OctetString:
                    u.val = Latin1.GetString(u.bytes);
                    break;
                case SnmpType.Null:
                    break;
                case SnmpType.IPAddress:
                    u.val = new IPAddress(u.bytes);
                    break;
                case SnmpType.ObjectIdentifier:
                    List<uint> oid = new List<uint>();
                    uint v = 0;
                    foreach (byte x in u.bytes)
                    {
                        v = (v << 7) | (uint)(x & 0x7F);
                        if (x < 0x80)
                        {
                            if (oid.Count == 0)
                            {
                                oid.Add(v < 80 ? v / 40 : 2);
                                v -= oid[0] * 40;
                            }
                            oid.Add(v);
                            v = 0;
                        }
                    }
                    u.val = oid.ToArray();
                    break;
                default:
                    if ((u.type.atp & 0x20) == 0)
                    {
                        u.val = u.bytes;
                        break;
                    }
                    List<Universal> items = new List<Universal>();
                    MemoryStream c = new MemoryStream(u.bytes);
                    while (c.Position < c.Length)
                        items.Add(Decode(c));
                    u.val = items.ToArray();
                    break;
            }
            return u;
        }
    }
}
