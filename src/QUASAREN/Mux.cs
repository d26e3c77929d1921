/*
 * Describes one SNMP-managed device with Ethernet and E1 ports. It groups the device's SNMP
 * parameters into named lists; each parameter is an object identifier with a value type and
 * sometimes a converter. It creates one port object for each set bit of an Ethernet mask and for
 * each E1 index. The static GetConfiguration reads that mask and count from an address, and its
 * two outputs match the constructor's arguments. Once built, Monitoring polls parameters or sets
 * port states according to Status, ChangedParameters gathers parameters whose IsActual is false,
 * and a few methods send one-off write commands. Custom serialization saves the lists and, after
 * loading, rebinds fields and reattaches the two change handlers.
 */
using System;
using System.Collections.Generic;
using System.Net;
using System.Net.NetworkInformation;
using System.Text.RegularExpressions;

using QUASAREN.Snmp;

namespace QUASAREN
{
    [Serializable]
    public class Mux : Device
    {
        /// <summary>
        /// Configuration groups built in Initialize or restored by the serialization constructor.
        /// ChangedParameters scans all nine of these lists. The RSTP, IGMP and DHCP lists also hold
        /// each Ethernet port's own parameters, placed after the device-wide ones.
        /// </summary>
        public List<Parameter> DateTimeParameters { get; private set; }
        public List<Parameter> InfoParameters { get; private set; }
        public List<Parameter> IPParameters { get; private set; }
        public List<Parameter> AccessParameters { get; private set; }
        public List<Parameter> RSParameters { get; private set; }
        public List<Parameter> RstpParameters { get; private set; }
        public List<Parameter> VlanParameters { get; private set; }
        public List<Parameter> IgmpParameters { get; private set; }
        public List<Parameter> DhcpParameters { get; private set; }

        /// <summary>
        /// Status lists gather each port's StatusParameters in port order. ChangedParameters scans
        /// neither of them.
        /// </summary>
        public List<Parameter> EthernetStatusParameters { get; private set; }
        public List<Parameter> E1StatusParameters { get; private set; }

        #region Info Parameters

        /// <summary>
        /// Read on each connected monitoring pass through MonitoringParameters and also listed in
        /// InfoParameters. Being readonly, it keeps the instance from this initializer even after
        /// deserialization, since only the constructor can assign it.
        /// </summary>
        private readonly Parameter pHardwareVersion = new Parameter("pHardwareVersion",
            typeof(string), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 1, 1});

        /// <summary>
        /// Not readonly because the OnDeserialized handler swaps in the restored instance from
        /// InfoParameters before hooking its ValueChanged handler again. Each change reparses
        /// SoftwareDate.
        /// </summary>
        private Parameter pSoftwareVersion = new Parameter("pSoftwareVersion",
            typeof(string), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 1, 3});

        /// <summary>
        /// Returns the last value held by the parameter; the cast throws if CurrentValue holds
        /// anything other than a string or null.
        /// </summary>
        public string SoftwareVersion
        {
            get { return (string)pSoftwareVersion.CurrentValue; }
        }

        /// <summary>
        /// Set only by pSoftwareVersion_ValueChanged, and only when a date parses, so until then it
        /// stays at DateTime's default, MinValue. GetObjectData does not write it.
        /// </summary>
        public DateTime SoftwareDate { get; private set; }

        /// <summary>
        /// Public and mutable. After deserialization it is reassigned from InfoParameters so that
        /// it refers to the entry the list holds.
        /// </summary>
        public Parameter pSystemID = new Parameter("pSystemID",
            typeof(string), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 1, 7});

        #endregion

        #region IP Parameters

        /// <summary>
        /// Its ValueChanged handler copies each new value into the base IP and raises
        /// PropertyChanged for "IP". The methods below pass IP to every SNMP call, so they are
        /// addressed to the new value from then on.
        /// </summary>
        private Parameter pIP = new Parameter("pIP",
            typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 3, 2}, Convertors.IPConverter);

        #endregion

        #region RS Parameters

        private readonly Parameter pRSEnable = new Parameter("pRSEnable",
            typeof(bool), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 5, 4});

        #endregion

        #region Multicast Parameters

        /// <summary>
        /// Together with pMvrVlan it heads IgmpParameters, ahead of each port's IGMP parameters
        /// that Initialize appends.
        /// </summary>
        private readonly Parameter pIgmpEnabled = new Parameter("pIgmpEnabled",
            typeof(bool), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 8, 12});

        private readonly Parameter pMvrVlan = new Parameter("pMvrVlan",
            typeof(int), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 8, 13});

        #endregion

        #region Dhcp Parameters

        private readonly Parameter pDhcpRelay = new Parameter("pDhcpRelay",
            typeof(bool), new uint[]{});

        private readonly Parameter pDhcpBlockMode = new Parameter("pDhcpBlockMode",
            typeof(int), new uint[] { });

        private readonly Parameter pDhcpBlockTime = new Parameter("pDhcpBlockTime",
            typeof(int), new uint[] { });

        #endregion

        #region Management Parameters

        private Parameter pSnmpTrapEnable = new Parameter("pSnmpTrapEnable",
            typeof(bool), new uint[] { 1, 3, 6, 1, 4, 1, 18, 2, 1, 4, 11, 5 });

        private Parameter pSnmpTrapIp = new Parameter("pSnmpTrapIp",
            typeof(IPAddress), new uint[] { 1, 3, 6, 1, 4, 1, 18, 2, 1, 4, 11, 6 }, Convertors.IPConverter);

        #endregion

        #region Misc Parameters

        private Parameter pResetStats = new Parameter("pResetStats",
            typeof(int), new uint[] { 1, 3, 6, 1, 4, 1, 18, 2, 1, 3, 7 });

        private Parameter pSlaveFTP = new Parameter("pSlaveFTP",
            typeof(bool), new uint[] { 1, 3, 6, 1, 4, 1, 18, 2, 1, 3, 10 });

        private Parameter pSlavePingReply = new Parameter("pSlavePingReply",
            typeof(bool), new uint[] { 1, 3, 6, 1, 4, 1, 18, 2, 1, 3, 11 });

        #endregion

        /// <summary>
        /// The base constructor runs first and sets EthMask and E1Num, which Initialize reads to
        /// create the ports; the IP and software-version handlers are attached afterwards. The
        /// deserialization path makes neither call and restores the lists instead.
        /// </summary>
        public Mux(IPAddress ip, long ethMask, int e1Num)
            : base(ip, ethMask, e1Num)
        {
            Initialize();

            InitializeEvents();
        }

        private void Initialize()
        {
            // Each set bit among the 64 bits of EthMask yields one port, numbered by the bit
            // index. For example, EthMask 11 (binary 1011) creates ports 0, 1 and 3. Using 1L
            // keeps the shift 64-bit; an int 1 would have its shift count taken modulo 32.
            for (int i = 0; i < 64; i++)
            {
                if ((EthMask & (1L << i)) != 0)
                {
                    EthernetPorts.Add(new MuxEthernetPort(this, (uint)i));
                }
            }

            // E1 ports are numbered 0 to E1Num - 1 with no gaps; an E1Num of zero or less creates
            // none.
            for (int i = 0; i < E1Num; i++)
            {
                E1Ports.Add(new E1Port(this, (uint)i));
            }

            // Monitoring reads MonitoringParameters on each connected pass. pName comes from the
            // base class and, with the two version fields, is listed again at the head of
            // InfoParameters.
            MonitoringParameters.Add(pName);
            MonitoringParameters.Add(pHardwareVersion);
            MonitoringParameters.Add(pSoftwareVersion);

            #region Parameter lists

            // Three entries carry a converter: time zone, time server address and synchronisation
            // period. The date and time entries use the same OIDs that SetCurrentTime writes, but
            // through its own separate parameters.
            DateTimeParameters = new List<Parameter>()
            {
                new Parameter("pDate", typeof(string), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 2, 1}),
                new Parameter("pTime", typeof(string), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 2, 2}),
                new Parameter("pTimeZone", typeof(int), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 2, 3}, Convertors.TimeZoneConverter),
                new Parameter("pTimeServerIP", typeof(IPAddress),new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 2, 4}, Convertors.IPConverter),
                new Parameter("pAutoSynchro", typeof(bool), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 2, 5}),
                new Parameter("pNextSynchroDate", typeof(string), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 2, 6}),
                new Parameter("pSynchroPeriod", typeof(int), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 2, 8}, Convertors.SynchroPeriodConverter)
            };

            // The entries under 1.3.6.1.2.1.1 belong to the standard MIB-II system group and are
            // read alongside the device-specific ones. pUptime is a long passed through
            // UptimeConverter, and the three sensor voltages use a one-element deeper suffix under
            // a shared subtree.
            InfoParameters = new List<Parameter>()
            {
                pName,
                pHardwareVersion,
                pSoftwareVersion,
                new Parameter("pMac", typeof(string), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 3, 1}, Convertors.MacConverter),
                new Parameter("pFirmwareVersion", typeof(string), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 1, 2}),
                new Parameter("pBootloaderVersion", typeof(string), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 1, 4}),
                new Parameter("pProbeVersion", typeof(string), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 1, 10}),
                pSystemID,
                new Parameter("pDescriptor", typeof(string), new uint[]{1, 3, 6, 1, 2, 1, 1, 1}),
                new Parameter("pContact", typeof(string), new uint[]{1, 3, 6, 1, 2, 1, 1, 4}),
                new Parameter("pLocation", typeof(string), new uint[]{1, 3, 6, 1, 2, 1, 1, 6}),
                new Parameter("pTemperature", typeof(string), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 1, 9}),
                new Parameter("pPowerVoltage", typeof(string), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 1, 8}),
                new Parameter("pAccumulatorVoltage", typeof(string), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 1, 11}),
                new Parameter("pCurrentConsumption", typeof(string), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 1, 12}),
                new Parameter("pSensorVoltage1", typeof(string), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 1, 13, 1}),
                new Parameter("pSensorVoltage2", typeof(string), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 1, 13, 2}),
                new Parameter("pSensorVoltage3", typeof(string), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 1, 13, 3}),
                new Parameter("pUptime", typeof(long), new uint[]{1, 3, 6, 1, 2, 1, 1, 3}, Convertors.UptimeConverter)
            };

            // pIP is the field instance rather than a new parameter, so its ValueChanged handler
            // is tied to this list entry. The other four addresses are new parameters using
            // IPConverter.
            IPParameters = new List<Parameter>()
            {
                pIP,
                new Parameter("pMask", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 3, 3}, Convertors.IPConverter),
                new Parameter("pGateway", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 3, 4}, Convertors.IPConverter),
                new Parameter("pSlaveIP1", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 3, 8}, Convertors.IPConverter),
                new Parameter("pSlaveIP2", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 3, 9}, Convertors.IPConverter)
            };

            // Two switches come first. Then thirty-two addresses (suffix 1 to 32 under one
            // subtree) are followed by thirty-two masks (suffix 1 to 32 under the next), so
            // pAccessIPn and pAccessMaskn both end in n + 1. For example, pAccessIP0 and
            // pAccessMask0 both end in 1.
            AccessParameters = new List<Parameter>()
            {
                new Parameter("pAccessGlobal", typeof(bool), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 4, 7}),
                new Parameter("pAccessLocal", typeof(bool), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 4, 6}),

                new Parameter("pAccessIP0", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 1}, Convertors.IPConverter),
                new Parameter("pAccessIP1", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 2}, Convertors.IPConverter),
                new Parameter("pAccessIP2", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 3}, Convertors.IPConverter),
                new Parameter("pAccessIP3", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 4}, Convertors.IPConverter),
                new Parameter("pAccessIP4", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 5}, Convertors.IPConverter),
                new Parameter("pAccessIP5", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 6}, Convertors.IPConverter),
                new Parameter("pAccessIP6", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 7}, Convertors.IPConverter),
                new Parameter("pAccessIP7", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 8}, Convertors.IPConverter),
                new Parameter("pAccessIP8", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 9}, Convertors.IPConverter),
                new Parameter("pAccessIP9", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 10}, Convertors.IPConverter),
                new Parameter("pAccessIP10", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 11}, Convertors.IPConverter),
                new Parameter("pAccessIP11", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 12}, Convertors.IPConverter),
                new Parameter("pAccessIP12", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 13}, Convertors.IPConverter),
                new Parameter("pAccessIP13", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 14}, Convertors.IPConverter),
                new Parameter("pAccessIP14", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 15}, Convertors.IPConverter),
                new Parameter("pAccessIP15", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 16}, Convertors.IPConverter),
                new Parameter("pAccessIP16", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 17}, Convertors.IPConverter),
                new Parameter("pAccessIP17", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 18}, Convertors.IPConverter),
                new Parameter("pAccessIP18", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 19}, Convertors.IPConverter),
                new Parameter("pAccessIP19", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 20}, Convertors.IPConverter),
                new Parameter("pAccessIP20", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 21}, Convertors.IPConverter),
                new Parameter("pAccessIP21", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 22}, Convertors.IPConverter),
                new Parameter("pAccessIP22", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 23}, Convertors.IPConverter),
                new Parameter("pAccessIP23", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 24}, Convertors.IPConverter),
                new Parameter("pAccessIP24", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 25}, Convertors.IPConverter),
                new Parameter("pAccessIP25", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 26}, Convertors.IPConverter),
                new Parameter("pAccessIP26", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 27}, Convertors.IPConverter),
                new Parameter("pAccessIP27", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 28}, Convertors.IPConverter),
                new Parameter("pAccessIP28", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 29}, Convertors.IPConverter),
                new Parameter("pAccessIP29", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 30}, Convertors.IPConverter),
                new Parameter("pAccessIP30", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 31}, Convertors.IPConverter),
                new Parameter("pAccessIP31", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 7, 32}, Convertors.IPConverter),

                new Parameter("pAccessMask0", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 1}, Convertors.IPConverter),
                new Parameter("pAccessMask1", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 2}, Convertors.IPConverter),
                new Parameter("pAccessMask2", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 3}, Convertors.IPConverter),
                new Parameter("pAccessMask3", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 4}, Convertors.IPConverter),
                new Parameter("pAccessMask4", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 5}, Convertors.IPConverter),
                new Parameter("pAccessMask5", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 6}, Convertors.IPConverter),
                new Parameter("pAccessMask6", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 7}, Convertors.IPConverter),
                new Parameter("pAccessMask7", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 8}, Convertors.IPConverter),
                new Parameter("pAccessMask8", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 9}, Convertors.IPConverter),
                new Parameter("pAccessMask9", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 10}, Convertors.IPConverter),
                new Parameter("pAccessMask10", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 11}, Convertors.IPConverter),
                new Parameter("pAccessMask11", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 12}, Convertors.IPConverter),
                new Parameter("pAccessMask12", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 13}, Convertors.IPConverter),
                new Parameter("pAccessMask13", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 14}, Convertors.IPConverter),
                new Parameter("pAccessMask14", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 15}, Convertors.IPConverter),
                new Parameter("pAccessMask15", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 16}, Convertors.IPConverter),
                new Parameter("pAccessMask16", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 17}, Convertors.IPConverter),
                new Parameter("pAccessMask17", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 18}, Convertors.IPConverter),
                new Parameter("pAccessMask18", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 19}, Convertors.IPConverter),
                new Parameter("pAccessMask19", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 20}, Convertors.IPConverter),
                new Parameter("pAccessMask20", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 21}, Convertors.IPConverter),
                new Parameter("pAccessMask21", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 22}, Convertors.IPConverter),
                new Parameter("pAccessMask22", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 23}, Convertors.IPConverter),
                new Parameter("pAccessMask23", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 24}, Convertors.IPConverter),
                new Parameter("pAccessMask24", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 25}, Convertors.IPConverter),
                new Parameter("pAccessMask25", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 26}, Convertors.IPConverter),
                new Parameter("pAccessMask26", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 27}, Convertors.IPConverter),
                new Parameter("pAccessMask27", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 28}, Convertors.IPConverter),
                new Parameter("pAccessMask28", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 29}, Convertors.IPConverter),
                new Parameter("pAccessMask29", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 30}, Convertors.IPConverter),
                new Parameter("pAccessMask30", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 31}, Convertors.IPConverter),
                new Parameter("pAccessMask31", typeof(IPAddress), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 8, 32}, Convertors.IPConverter),
            };

            // Baud rate and stop bits pass converters; parity and flow control are plain ints.
            RSParameters = new List<Parameter>
            {
                new Parameter("pRSBaudRate", typeof(int), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 5, 1}, Convertors.RSBaudRateConverter),
                new Parameter("pRSStopBits", typeof(int), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 5, 2}, Convertors.RSStopBitsConverter),
                new Parameter("pRSParity", typeof(int), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 5, 3}),
                new Parameter("pRSFlowControl", typeof(int), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 5, 5})
            };

            VlanParameters = new List<Parameter>()
            {
                new Parameter("pVlan", typeof(int), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 1, 3, 5}),
            };

            // Each timing value and the bridge priority pass their own converter. The per-port
            // RSTP parameters are appended after these four further down.
            RstpParameters = new List<Parameter>()
            {
                new Parameter("pRstpForwardDelay", typeof(int), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 9, 1}, Convertors.RstpForwardDelayConverter),
                new Parameter("pRstpMaxAge", typeof(int), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 9, 2}, Convertors.RstpMaxAgeConverter),
                new Parameter("pRstpHelloTime", typeof(int), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 9, 3}, Convertors.RstpHelloTimeConverter),
                new Parameter("pRstpPriority", typeof(int), new uint[]{1, 3, 6, 1, 4, 1, 18, 2, 9, 4}, Convertors.RstpBridgePriorityConverter)
            };

            IgmpParameters = new List<Parameter>()
            {
                pIgmpEnabled,
                pMvrVlan,
            };

            // Starts empty and is filled only from the ports, so with no Ethernet ports it stays
            // empty.
            DhcpParameters = new List<Parameter>();

            EthernetStatusParameters = new List<Parameter>();
            E1StatusParameters = new List<Parameter>();
            #endregion

            // The casts rely on each entry being a MuxEthernetPort, as the ones added above are.
            // The lists grow in port order, so each port's parameters sit together after the
            // device-wide ones.
            foreach (var item in EthernetPorts)
            {
                RstpParameters.AddRange(((MuxEthernetPort)item).RstpParameters);
                IgmpParameters.AddRange(((MuxEthernetPort)item).IgmpParameters);
                DhcpParameters.AddRange(((MuxEthernetPort)item).DhcpParameters);
                EthernetStatusParameters.AddRange(((MuxEthernetPort)item).StatusParameters);
            }

            foreach (var item in E1Ports)
            {
                E1StatusParameters.AddRange(item.StatusParameters);
            }
        }

        /// <summary>
        /// Called by the constructor and again after deserialization. It subscribes to whichever
        /// instances the two fields hold at that moment, so those fields must already point at the
        /// right objects.
        /// </summary>
        private void InitializeEvents()
        {
            pIP.ValueChanged += new EventHandler(pIP_ValueChanged);
            pSoftwareVersion.ValueChanged += new EventHandler(pSoftwareVersion_ValueChanged);
        }

        /// <summary>
        /// Runs whenever pIP reports a change; the cast expects an IPAddress or null.
        /// </summary>
        private void pIP_ValueChanged(object sender, EventArgs e)
        {
            IP = (IPAddress)pIP.CurrentValue;
            OnPropertyChanged("IP");
        }

        private void pSoftwareVersion_ValueChanged(object sender, EventArgs e)
        {
            // The pattern matches letters, digits, spaces, dots, slashes and dashes between the
            // brackets.
            Regex reg = new Regex(@"\([a-zA-Z0-9 ./-]*\)");
            string version = (string)pSoftwareVersion.CurrentValue;
            string date = reg.Match(version).Value.Trim(new char[] { '(', ')' });
            // The date is the text inside the first parenthesised group of the version string, so
            // a version such as "2.1 (12 Mar 2014)" yields "12 Mar 2014" before it is parsed. A
            // version without a date that parses leaves SoftwareDate as it was.
            DateTime softwareDate;
            // TryParse reads the text with the current culture's formats, so an all-numeric date
            // such as 03/04/2014 is read in that culture's day and month order.
            if (DateTime.TryParse(date, out softwareDate))
                SoftwareDate = softwareDate;
        }

        /// <summary>
        /// Reads every InfoParameters entry in one read-rights call to the current IP.
        /// </summary>
        private void GetInfo()
        {
            SnmpController.SNMPReadWrite(IP, InfoParameters, Rights.Read);
        }

        /// <summary>
        /// Static, so it can run before any Mux exists. It reads the Ethernet port mask and the E1
        /// port count from the given address; its outputs are the constructor's ethMask and e1Num.
        /// </summary>
        public static bool GetConfiguration(IPAddress ip, out long ethMask, out int e1Num)
        {
            // Temporary parameters that are kept nowhere; their CurrentValue is read back right
            // after the SNMP call.
            Parameter pEthMask = new Parameter("pEthernetMask", typeof(long), new uint[] { 1, 3, 6, 1, 4, 1, 18, 2, 8, 2 });
            Parameter pE1Num = new Parameter("pE1Number", typeof(int), new uint[] { 1, 3, 6, 1, 4, 1, 18, 2, 12, 1 });

            if (SnmpController.SNMPReadWrite(ip, new List<Parameter> { pEthMask, pE1Num }, Rights.Read))
            {
                // These are unboxing casts. They succeed only if CurrentValue holds exactly a
                // boxed long and a boxed int, and throw InvalidCastException otherwise.
                ethMask = (long)pEthMask.CurrentValue;
                e1Num = (int)pE1Num.CurrentValue;
                return true;
            }
            else
            {
                // On failure both outputs are zero. If passed to the constructor, these values
                // create no ports at all.
                ethMask = 0;
                e1Num = 0;
                return false;
            }
        }

        #region IMonitoring

        /// <summary>
        /// Status is read right after Ping returns, and the switch chooses what to do. Only the
        /// Connected case sends SNMP requests; the other cases set port states locally.
        /// </summary>
        public override void Monitoring()
        {
            Ping();

            switch (Status)
            {
                // Offline: every Ethernet and E1 port is marked PowerDown.
                case DeviceStatus.Offline:
                    foreach (var item in EthernetPorts)
                    {
                        item.pStatus.CurrentValue = EthernetStatus.PowerDown;
                    }

                    foreach (var item in E1Ports)
                    {
                        item.pStatus.CurrentValue = E1Status.PowerDown;
                    }
                    break;
                // Connected: the device's monitoring parameters are read first, then each Ethernet
                // port's and each E1 port's in list order, with one SNMP call per list. A device
                // with n Ethernet and m E1 ports therefore costs 1 + n + m calls per pass.
                case DeviceStatus.Connected:
                    SnmpController.SNMPReadWrite(IP, MonitoringParameters, Rights.Read);

                    foreach (var item in EthernetPorts)
                    {
                        SnmpController.SNMPReadWrite(IP, item.MonitoringParameters, Rights.Read);
                    }

                    foreach (var item in E1Ports)
                    {
                        SnmpController.SNMPReadWrite(IP, item.MonitoringParameters, Rights.Read);
                    }
                    break;
                // Disconnected: unlike Offline, Ethernet ports are shown powered but without link,
                // by combining the PowerUp and LinkDown flags, and E1 ports are marked ERROR.
                case DeviceStatus.Disconnected:
                    foreach (var item in EthernetPorts)
                    {
                        item.pStatus.CurrentValue = EthernetStatus.PowerUp | EthernetStatus.LinkDown;
                    }

                    foreach (var item in E1Ports)
                    {
                        item.pStatus.CurrentValue = E1Status.ERROR;
                    }
                    break;
                // Any other status leaves the port states as they were.
                default:
                    break;
            }

        }

        #endregion

        /// <summary>
        /// Builds a new list of every parameter whose IsActual is false. It scans the nine
        /// configuration lists in a fixed order, then each port's GeneralParameters; the status and
        /// monitoring lists are not scanned. The result keeps the scan order, and an empty list
        /// means nothing is pending.
        /// </summary>
        public List<Parameter> ChangedParameters()
        {
            List<Parameter> changedParameters = new List<Parameter>();

            foreach (var item in DateTimeParameters)
            {
                if (!item.IsActual)
                {
                    changedParameters.Add(item);
                }
            }

            foreach (var item in InfoParameters)
            {
                if (!item.IsActual)
                {
                    changedParameters.Add(item);
                }
            }

            foreach (var item in IPParameters)
            {
                if (!item.IsActual)
                {
                    changedParameters.Add(item);
                }
            }

            foreach (var item in AccessParameters)
            {
                if (!item.IsActual)
                {
                    changedParameters.Add(item);
                }
            }

            foreach (var item in RSParameters)
            {
                if (!item.IsActual)
                {
                    changedParameters.Add(item);
                }
            }

            foreach (var item in VlanParameters)
            {
                if (!item.IsActual)
                {
                    changedParameters.Add(item);
                }
            }

            foreach (var item in IgmpParameters)
            {
                if (!item.IsActual)
                {
                    changedParameters.Add(item);
                }
            }

            foreach (var item in DhcpParameters)
            {
                if (!item.IsActual)
                {
                    changedParameters.Add(item);
                }
            }

            foreach (var item in RstpParameters)
            {
                if (!item.IsActual)
                {
                    changedParameters.Add(item);
                }
            }

            // Port parameters come last: Ethernet ports before E1 ports, each in port order.
            foreach (var item in EthernetPorts)
            {
                foreach (var param in item.GeneralParameters)
                {
                    if (!param.IsActual)
                    {
                        changedParameters.Add(param);
                    }
                }
            }

            foreach (var item in E1Ports)
            {
                foreach (var param in item.GeneralParameters)
                {
                    if (!param.IsActual)
                    {
                        changedParameters.Add(param);
                    }
                }
            }

            return changedParameters;
        }

        /// <summary>
        /// Writes the text "reset" to one device OID with write rights, through a one-off parameter
        /// that is not kept.
        /// </summary>
        public void Reset()
        {
            Parameter pReset = new Parameter("pReset", typeof(string), new uint[] { 1, 3, 6, 1, 4, 1, 18, 2, 6, 1, 1 }, "reset");
            SnmpController.SNMPReadWrite(IP, new List<Parameter> { pReset }, Rights.Write);
        }

        public void SetCurrentTime()
        {
            // Both values come from the local clock. "dd.MM.yy" gives a two-digit day, month and
            // year, so 5 March 2014 becomes 05.03.14. "HH:mm:ss" gives 24-hour time, so 2:07:09 pm
            // becomes 14:07:09. In a custom format ':' stands for the current culture's time
            // separator, while '.' is copied as is.
            Parameter pDate = new Parameter("pDate", typeof(string), new uint[] { 1, 3, 6, 1, 4, 1, 18, 2, 1, 2, 1 }, DateTime.Now.ToString("dd.MM.yy"));
            Parameter pTime = new Parameter("pTime", typeof(string), new uint[] { 1, 3, 6, 1, 4, 1, 18, 2, 1, 2, 2 }, DateTime.Now.ToString("HH:mm:ss"));
            // Both are sent in one write call, using separate objects from the DateTimeParameters
            // entries that share their OIDs.
            SnmpController.SNMPReadWrite(IP, new List<Parameter> { pDate, pTime }, Rights.Write);
        } 

        public void SynchroTimeNow()
        {
            // Sends the text "synchrotime" to the date/time entry whose suffix 7 lies between
            // pNextSynchroDate (6) and pSynchroPeriod (8).
            Parameter pSnmpTimeNow = new Parameter("pSynchroTimeNow", typeof(string), new uint[] { 1, 3, 6, 1, 4, 1, 18, 2, 1, 2, 7 }, "synchrotime");
            SnmpController.SNMPReadWrite(IP, new List<Parameter> { pSnmpTimeNow }, Rights.Write);
        }

        #region Serialization

        /// <summary>
        /// Rebuilds from serialized data: the base state first, then each list under the key
        /// GetObjectData wrote. Field initializers still run before this body, so the fields hold
        /// new parameters until the OnDeserialized method rebinds them. Initialize and
        /// InitializeEvents are not called, so no ports are created here.
        /// </summary>
        [System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.Demand, SerializationFormatter = true)]
        protected Mux(System.Runtime.Serialization.SerializationInfo info, System.Runtime.Serialization.StreamingContext context)
            : base(info, context)
        {
            // A missing key makes GetValue throw SerializationException, so these keys must match
            // GetObjectData exactly.
            DateTimeParameters = (List<Parameter>)info.GetValue("DateTimeParameters", typeof(List<Parameter>));
            InfoParameters = (List<Parameter>)info.GetValue("InfoParameters", typeof(List<Parameter>));
            IPParameters = (List<Parameter>)info.GetValue("IPParameters", typeof(List<Parameter>));
            AccessParameters = (List<Parameter>)info.GetValue("AccessParameters", typeof(List<Parameter>));
            RSParameters = (List<Parameter>)info.GetValue("RSParameters", typeof(List<Parameter>));
            RstpParameters = (List<Parameter>)info.GetValue("RstpParameters", typeof(List<Parameter>));
            VlanParameters = (List<Parameter>)info.GetValue("VlanParameters", typeof(List<Parameter>));
            IgmpParameters = (List<Parameter>)info.GetValue("IgmpParameters", typeof(List<Parameter>));
            DhcpParameters = (List<Parameter>)info.GetValue("DhcpParameters", typeof(List<Parameter>));

            EthernetStatusParameters = (List<Parameter>)info.GetValue("EthernetStatusParameters", typeof(List<Parameter>));
            E1StatusParameters = (List<Parameter>)info.GetValue("E1StatusParameters", typeof(List<Parameter>));
        }

        /// <summary>
        /// Writes the base data first, then the eleven lists under the keys the serialization
        /// constructor reads. The individual parameter fields are not written; three of them are
        /// recovered from the lists after loading.
        /// </summary>
        [System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.Demand, SerializationFormatter = true)]
        public override void GetObjectData(System.Runtime.Serialization.SerializationInfo info, System.Runtime.Serialization.StreamingContext context)
        {
            base.GetObjectData(info, context);

            info.AddValue("DateTimeParameters", DateTimeParameters);
            info.AddValue("InfoParameters", InfoParameters);
            info.AddValue("IPParameters", IPParameters);
            info.AddValue("AccessParameters", AccessParameters);
            info.AddValue("RSParameters", RSParameters);
            info.AddValue("RstpParameters", RstpParameters);
            info.AddValue("VlanParameters", VlanParameters);
            info.AddValue("IgmpParameters", IgmpParameters);
            info.AddValue("DhcpParameters", DhcpParameters);

            info.AddValue("EthernetStatusParameters", EthernetStatusParameters);
            info.AddValue("E1StatusParameters", E1StatusParameters);
        }

        /// <summary>
        /// Event handlers are not serialised, so they are attached again once the object has been
        /// deserialised; otherwise changes to IP and software version would not be noticed. The
        /// field initializers built new parameters, so the fields first take the restored ones that
        /// the lists hold.
        /// </summary>
        [System.Runtime.Serialization.OnDeserialized]
        private void InitializeEvents(System.Runtime.Serialization.StreamingContext context)
        {
            // List.Find returns null when no entry has the name and takes the first match when
            // several do. Each of these names appears once in the lists that Initialize builds.
            pIP = IPParameters.Find(p => p.Name == "pIP");
            pSoftwareVersion = InfoParameters.Find(p => p.Name == "pSoftwareVersion");
            pSystemID = InfoParameters.Find(p => p.Name == "pSystemID");
            InitializeEvents();
        }

        #endregion

    }
}
