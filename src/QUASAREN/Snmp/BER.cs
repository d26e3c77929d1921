/*
 * Base for BER-encoded values, holding a tag, a value, a bool e and the raw bytes. len fails with
 * a null reference while bytes is unset. ReadByte turns end of stream into a zero byte, so
 * truncated input reads as zeros.
 */
using System.IO;

namespace QUASAREN.Snmp
{
    public abstract class BER
    {
        protected BERtag type;
        protected object val;
        protected bool e;

        protected byte[] bytes;
        protected uint len { get { return (uint)bytes.Length; } }

        protected static byte ReadByte(Stream s)
        {
            int i = s.ReadByte();
            if (i == (-1))
                return (byte)0;
            else
                return (byte)i;
        }

        protected static void WriteByte(Stream s, byte b)
        {
            s.WriteByte(b);
        }
    }
}
