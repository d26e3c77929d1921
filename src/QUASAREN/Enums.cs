using System;

namespace QUASAREN
{
    /// <summary>
    /// State of a device as the monitoring ping finds it. Offline is the default value, so a device
    /// that has not been pinged yet counts as Offline.
    /// </summary>
    public enum DeviceStatus
    {
        Offline,
        Connected,
        Disconnected,
        DISABLE
    }

    /// <summary>
    /// Kind and state of a link. A link ORs the flags of its two ports; the map's link filter
    /// (Settings.LinkView) shows a link when it shares a bit with the filter.
    /// </summary>
    [Flags]
    public enum LinkStatus
    {
        Ethernet = 1,
        E1 = 2,
        LinkDown = 4,
        Errors = 8,
        NoErrors = 16,
        NoLoopback = 32,
        All = Ethernet | E1 | LinkDown | Errors | NoErrors | NoLoopback
    }

    /// <summary>
    /// Log row levels; the log view shows a row when its level shares a bit with Settings.LogLevel.
    /// </summary>
    [Flags]
    public enum LogLevel
    {
        Program = 1,
        Device = 2,
        Link = 4,
        All = Program | Device | Link
    }

    public enum PortType
    {
        Ethernet,
        E1,
        SFP,
        STM1
    }

    /// <summary>
    /// Tile size; Normal and Small are the positions of cbDeviceView's items.
    /// </summary>
    public enum DeviceView
    {
        Normal = 0,
        Small = 1,
        Big = 2
    }

    public enum PropertiesMode
    {
        Settings,
        Statistics
    }

    /// <summary>
    /// Mode of an E1 port as the device reports it in the port's mode OID. E1Port.ConnectTo
    /// writes 1 (Transmit); the other values are the ones the port menu sets (PortMode).
    /// </summary>
    public enum E1Mode
    {
        PowerDown = 0,
        Transmit = 1,
        Listen = 2,
        Test = 3,
        LocalLoop = 4
    }

    /// <summary>
    /// Ethernet port status bits as the device reports them in the port's status OID.
    /// </summary>
    [Flags]
    public enum EthernetStatus
    {
        PowerDown = 1,
        PowerUp = 2,
        LinkUp = 4,
        LinkDown = 8
    }

    /// <summary>
    /// E1 port status bits as the device reports them in the port's status OID. No bit set means
    /// the port transmits without alarms.
    /// </summary>
    [Flags]
    public enum E1Status
    {
        PowerDown = 1,
        Listen = 2,
        RAI = 4,
        lRAI = 8,
        ERROR = 16,
        LocalLoop = 32,
        Test = 64
    }

    /// <summary>
    /// Values Port.SwitchToMode writes to a port's mode OID. PowerDown serves both port kinds; the
    /// E1 modes are the E1Mode values, the Ethernet modes belong to the Ethernet mode OID.
    /// </summary>
    public static class PortMode
    {
        public const int PowerDown = 0;

        public const int Listen = (int)E1Mode.Listen;
        public const int Test = (int)E1Mode.Test;
        public const int LocalLoop = (int)E1Mode.LocalLoop;

        public const int Trunk = 1;
        public const int Multi = 2;
        public const int Access = 3;
        public const int QinQ = 4;
    }
}
