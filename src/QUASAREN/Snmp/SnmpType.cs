namespace QUASAREN.Snmp
{
    /// <summary>
    /// Tag octets of the SNMPv1 types and PDUs.
    /// </summary>
    public enum SnmpType : byte
    {
        Integer = 0x02,
        OctetString = 0x04,
        Null = 0x05,
        ObjectIdentifier = 0x06,
        Sequence = 0x30,
        IPAddress = 0x40,
        Counter = 0x41,
        Gauge = 0x42,
        TimeTicks = 0x43,
        GetRequestPDU = 0xA0,
        GetNextRequestPDU = 0xA1,
        GetResponsePDU = 0xA2,
        SetRequestPDU = 0xA3,
        TrapPDU = 0xA4
    }
}
