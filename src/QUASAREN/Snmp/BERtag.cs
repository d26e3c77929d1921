namespace QUASAREN.Snmp
{
    /// <summary>
    /// Identifier octet of a BER element: atp holds the class and constructed bits, tag the number.
    /// </summary>
    public class BERtag
    {
        public byte atp;
        public byte tag;

        public BERtag()
        {
        }

        public BERtag(byte t)
        {
            atp = (byte)(t & 0xE0);
            tag = (byte)(t & 0x1F);
        }

        public byte ToByte()
        {
            return (byte)(atp | tag);
        }

        public override string ToString()
        {
            string[] classes = { "UNIVERSAL", "APPLICATION", "CONTEXT", "PRIVATE" };
            return "[" + classes[atp >> 6] + " " + tag + "]";
        }
    }
}
