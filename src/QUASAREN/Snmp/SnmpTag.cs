/*
 * An SnmpTag prints as the upper-case SnmpType name of its byte, or as the base text when atp is
 * zero. Its constructors accept an SnmpType, a raw byte or nothing.
 */
using System;

namespace QUASAREN.Snmp
{
    public class SnmpTag : BERtag
    {
        public SnmpTag(SnmpType s) : base((byte)s)
        { }
        public SnmpTag()
            : base()
        { }

        public SnmpTag(byte t)
            : base(t)
        { }

        public override string ToString()
        {
            if (atp == 0)
                return base.ToString();
            else
                return ((SnmpType)ToByte()).ToString().ToUpper();
        }
    }
}
