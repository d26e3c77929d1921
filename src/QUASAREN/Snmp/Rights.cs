namespace QUASAREN.Snmp
{
    /// <summary>
    /// Kind of SNMP exchange: Read sends a GetRequest, Write and ReadWrite a SetRequest. The values
    /// of a ReadWrite reply are kept by the caller, those of a Write reply are not.
    /// </summary>
    public enum Rights
    {
        Read,
        Write,
        ReadWrite
    }
}
