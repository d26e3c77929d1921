/*
 * Models one E1 port of a multiplexer as a set of SNMP parameters, and uses them to monitor the
 * port, configure it, link it to another E1 port and collect its counter tables. The constructor
 * builds each parameter from an object identifier that ends with the port number plus one. It
 * sorts them into monitoring, general, status and connection lists, then calls InitializeEvents to
 * wire value-change handlers and create the counter parameters. UpdateStats polls the device and
 * fills four counter lists, then raises PropertyChanged so bound views re-read them. Serialization
 * stores only the connection parameters and re-runs InitializeEvents after deserializing.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Net;
using System.Runtime.CompilerServices;
using System.Runtime.Serialization;
using System.Security.Permissions;
using QUASAREN.Snmp;

namespace QUASAREN
{
    /// <summary>
    /// E1 port that reports link state from its status word and raises PropertyChanged when its
    /// counter tables are refreshed.
    /// </summary>
    [Serializable]
    public class E1Port : Port, INotifyPropertyChanged, ISerializable
    {
        /// <summary>
        /// Kept in fields because ConnectTo writes them and the DestinationIP and DestinationPort
        /// overrides read them.
        /// </summary>
        readonly Parameter     pDestinationIP;
        readonly Parameter     pDestinationPort;
        /// <summary>
        /// The three parameters ConnectTo writes together in one SNMP request: mode, destination IP
        /// and destination port.
        /// </summary>
        readonly List<Parameter> ConnectionParameters;

        /// <summary>
        /// Holds only the text status parameter.
        /// </summary>
        public List<Parameter> StatusParameters { get; private set; }

        public E1Mode Mode { get { return (E1Mode)pMode.CurrentValue; } }

        public override IPAddress DestinationIP { get { return (IPAddress)pDestinationIP.CurrentValue; } }

        public override int DestinationPort { get { return (int)pDestinationPort.CurrentValue; } }

        /// <summary>
        /// Every identifier is built with number + 1, so port 0 is addressed with table index 1 and
        /// port 3 with index 4.
        /// </summary>
        public E1Port(Mux mux, uint number)
            : base(mux, PortType.E1, number)
        {
            pStatus           = new Parameter("pE1Status",       typeof(int)   , new[] {1u, 3u, 6u, 1u, 4u, 1u, 18u, 2u, 3u, 47u, number + 1u, 1u}, Convertors.E1StatusConverter);
            pMode             = new Parameter("pMode",           typeof(int)   , new[] {1u, 3u, 6u, 1u, 4u, 1u, 18u, 2u, 3u, 2u, number + 1u, 1u});
            pDestinationIP    = new Parameter("pDestionationIP", typeof(IPAddress), new[] {1u, 3u, 6u, 1u, 4u, 1u, 18u, 2u, 3u, 12u, number + 1u, 1u}, Convertors.IPConverter);
            pDestinationPort  = new Parameter("pDestinationPort", typeof(int), new[] {1u, 3u, 6u, 1u, 4u, 1u, 18u, 2u, 3u, 10u, number + 1u, 1u});
            pTextStatus       = new Parameter(string.Format("pTextStatus{0}", number), typeof(string), new[] {1u, 3u, 6u, 1u, 4u, 1u, 18u, 2u, 3u, 16u, number + 1u, 1u});
            // pTextStatus is also added to MonitoringParameters and GeneralParameters, so the same
            // instance is shared by three lists.
            StatusParameters  = new List<Parameter> {pTextStatus};
            MonitoringParameters.Add(pStatus);
            MonitoringParameters.Add(pTextStatus);
            MonitoringParameters.Add(pMode);
            MonitoringParameters.Add(pDestinationIP);
            MonitoringParameters.Add(pDestinationPort);

            // Must run after pMode, pDestinationIP, pDestinationPort and pStatus are assigned,
            // because it subscribes to their ValueChanged events.
            InitializeEvents();

            GeneralParameters.Add(pTextStatus);
            GeneralParameters.Add(new Parameter("pDescription", typeof(string), new[] {1u, 3u, 6u, 1u, 4u, 1u, 18u, 2u, 3u, 15u, number + 1u, 1u}));
            GeneralParameters.Add(pMode);
            GeneralParameters.Add(new Parameter("pMask", typeof(string), new[] {1u, 3u, 6u, 1u, 4u, 1u, 18u, 2u, 3u, 27u, number + 1u, 1u}));
            GeneralParameters.Add(pDestinationIP);
            GeneralParameters.Add(pDestinationPort);
            GeneralParameters.Add(new Parameter("pDestinationMask", typeof(string), new[] {1u, 3u, 6u, 1u, 4u, 1u, 18u, 2u, 3u, 22u, number + 1u, 1u}));
            GeneralParameters.Add(new Parameter("pFramed", typeof(bool), new[] {1u, 3u, 6u, 1u, 4u, 1u, 18u, 2u, 3u, 14u, number + 1u, 1u}));
            GeneralParameters.Add(new Parameter("pVlanID", typeof(int), new[] {1u, 3u, 6u, 1u, 4u, 1u, 18u, 2u, 3u, 7u, number + 1u, 1u}));
            GeneralParameters.Add(new Parameter("pVlanPriority", typeof(int), new[] {1u, 3u, 6u, 1u, 4u, 1u, 18u, 2u, 3u, 8u, number + 1u, 1u}));
            GeneralParameters.Add(new Parameter("pTos", typeof(int), new[] {1u, 3u, 6u, 1u, 4u, 1u, 18u, 2u, 3u, 9u, number + 1u, 1u}));
            GeneralParameters.Add(new Parameter("pJitter", typeof(int), new[] {1u, 3u, 6u, 1u, 4u, 1u, 18u, 2u, 3u, 4u, number + 1u, 1u}));
            GeneralParameters.Add(new Parameter("pGap", typeof(int), new[] {1u, 3u, 6u, 1u, 4u, 1u, 18u, 2u, 3u, 5u, number + 1u, 1u}));
            GeneralParameters.Add(new Parameter("pPayload", typeof(int), new[] {1u, 3u, 6u, 1u, 4u, 1u, 18u, 2u, 3u, 3u, number + 1u, 1u}));
            GeneralParameters.Add(new Parameter("pAvgTime", typeof(int), new[] {1u, 3u, 6u, 1u, 4u, 1u, 18u, 2u, 3u, 19u, number + 1u, 1u}));
            GeneralParameters.Add(new Parameter("pSynchroSource", typeof(int), new[] {1u, 3u, 6u, 1u, 4u, 1u, 18u, 2u, 3u, 33u, number + 1u, 1u}));
            GeneralParameters.Add(new Parameter("pProtocol", typeof(int), new[] {1u, 3u, 6u, 1u, 4u, 1u, 18u, 2u, 3u, 6u, number + 1u, 1u}));
            GeneralParameters.Add(new Parameter("pCompressed", typeof(bool), new[] {1u, 3u, 6u, 1u, 4u, 1u, 18u, 2u, 3u, 29u, number + 1u, 1u}));
            GeneralParameters.Add(new Parameter("pKeyFrame", typeof(int), new[] {1u, 3u, 6u, 1u, 4u, 1u, 18u, 2u, 3u, 30u, number + 1u, 1u}));
            GeneralParameters.Add(new Parameter("pGatewayBypass", typeof(bool), new[] {1u, 3u, 6u, 1u, 4u, 1u, 18u, 2u, 3u, 32u, number + 1u, 1u}));
            GeneralParameters.Add(new Parameter("pRecoveryLostPackets", typeof(bool), new[] {1u, 3u, 6u, 1u, 4u, 1u, 18u, 2u, 3u, 50u, number + 1u, 1u}));
            // These three identifiers use a different layout: the port index sits earlier and two
            // more components follow it.
            GeneralParameters.Add(new Parameter("pTransportType", typeof(int), new[] {1u, 3u, 6u, 1u, 4u, 1u, 18u, 2u, 5u, number + 1u, 1u, 2u, 6u}));
            GeneralParameters.Add(new Parameter("pSpeedRegulatorMode", typeof(int), new[] {1u, 3u, 6u, 1u, 4u, 1u, 18u, 2u, 5u, number + 1u, 1u, 3u, 22u}));
            GeneralParameters.Add(new Parameter("pSpeedRegulatorQueueSize", typeof(int), new[] {1u, 3u, 6u, 1u, 4u, 1u, 18u, 2u, 5u, number + 1u, 1u, 3u, 23u}));

            // Reuses the instances already placed in the monitoring and general lists, so a write
            // here changes the values those lists show.
            ConnectionParameters = new List<Parameter> {pMode, pDestinationIP, pDestinationPort};
        }

        /// <summary>
        /// Only acts when the target is also an E1 port; any other port type is ignored without
        /// error. The target's IP and port number become this port's destination, and the three
        /// values go to the device in a single write.
        /// </summary>
        public override void ConnectTo(Port port)
        {
            if (port.Type == PortType.E1)
            {
                pMode.NewValue = 1;
                pDestinationIP.NewValue = port.IP;
                pDestinationPort.NewValue = (int)port.Number;
                SnmpController.SNMPReadWrite(Device.IP, ConnectionParameters, Rights.Write);
            }
        }

        /// <summary>
        /// Builds the link state from the E1 flag plus one condition. A disabled device always
        /// gives E1|LinkDown whatever the status word says. Otherwise, if the ERROR bit is set in
        /// the status value, the result is E1|Errors; if not, it is E1|NoErrors.
        /// </summary>
        protected override void OnStatusChanged()
        {
            LinkStatus ls = QUASAREN.LinkStatus.E1;
            if (Device.Status == DeviceStatus.DISABLE)
                ls |= QUASAREN.LinkStatus.LinkDown;
            else if (Convert.ToBoolean((E1Status)pStatus.CurrentValue & E1Status.ERROR))
                ls |= QUASAREN.LinkStatus.Errors;
            else
                ls |= QUASAREN.LinkStatus.NoErrors;
            LinkStatus = ls;
        }

        /// <summary>
        /// Called from the constructor and again after deserialization, because event subscriptions
        /// and the counter fields are not part of the serialized data.
        /// </summary>
        void InitializeEvents()
        {
            // A change to any connection value raises OnStateChanged; a change to the status word
            // recomputes LinkStatus.
            pMode.ValueChanged += (sender, e) => OnStateChanged();
            pDestinationIP.ValueChanged += (sender, e) => OnStateChanged();
            pDestinationPort.ValueChanged += (sender, e) => OnStateChanged();
            pStatus.ValueChanged += (sender, e) => OnStatusChanged();

            pLiuCounters = new Parameter("pLiuCounters", typeof(string), new[] {1u, 3u, 6u, 1u, 4u, 1u, 18u, 2u, 3u, 39u, this.Number + 1u, 1u});
            pPktCounters = new Parameter("pPktCounters", typeof(string), new[] {1u, 3u, 6u, 1u, 4u, 1u, 18u, 2u, 3u, 40u, this.Number + 1u, 1u});
            pTimeCounters = new Parameter("pTimeCounters", typeof(string), new[] {1u, 3u, 6u, 1u, 4u, 1u, 18u, 2u, 3u, 42u, this.Number + 1u, 1u});
            pStateCounters = new Parameter("pStateCounters", typeof(string), new[] {1u, 3u, 6u, 1u, 4u, 1u, 18u, 2u, 3u, 41u, this.Number + 1u, 1u});

            liuCounters   = new ArrayList();
            pktCounters   = new ArrayList();
            timeCounters  = new ArrayList();
            stateCounters = new ArrayList();
        }

        #region Counters

        /// <summary>
        /// Backing delegate for PropertyChanged; subscribers are added and removed under the
        /// instance lock.
        /// </summary>
        PropertyChangedEventHandler propertyChanged;

        Parameter pLiuCounters;
        Parameter pPktCounters;
        Parameter pTimeCounters;
        Parameter pStateCounters;

        ArrayList liuCounters;
        ArrayList pktCounters;
        ArrayList timeCounters;
        ArrayList stateCounters;

        public event PropertyChangedEventHandler PropertyChanged {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add {
                propertyChanged += value;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            remove {
                propertyChanged -= value;
            }
        }

        /// <summary>
        /// Returns a copy of the list, so a caller enumerating it is unaffected when UpdateStats
        /// clears and refills the list.
        /// </summary>
        public IEnumerable LiuCounters {
            get {
                return liuCounters.ToArray();
            }
        }

        public IEnumerable PktCounters {
            get {
                return pktCounters.ToArray();
            }
        }

        public IEnumerable TimeCounters {
            get {
                return timeCounters.ToArray();
            }
        }

        public IEnumerable StateCounters {
            get {
                return stateCounters.ToArray();
            }
        }

        /// <summary>
        /// Performs several blocking SNMP exchanges and replaces all four counter lists. The old
        /// contents are cleared first, so any row that fails to parse is simply missing from the
        /// new lists.
        /// </summary>
        public void UpdateStats()
        {
            liuCounters.  Clear();
            pktCounters.  Clear();
            timeCounters. Clear();
            stateCounters.Clear();

            // Runs i = 3, 2, 1, 0, -1, giving five requests per table. The last pass is mapped to
            // interval 103.
            for (var i = 3; i >= -1; i--)
            {
                var interval = (i == -1) ? 103 : i;
                // The interval string is written into the three parameters and read back in the
                // same ReadWrite request, so the device receives the requested interval and
                // returns that row.
                pLiuCounters.NewValue = pPktCounters.NewValue = pTimeCounters.NewValue = interval.ToString();
                SnmpController.SNMPReadWrite(IP, new List<Parameter> {pLiuCounters, pPktCounters, pTimeCounters}, Rights.ReadWrite);

                // Each reply is split on single spaces, and a row is kept only when the field
                // count matches exactly: 11 for LIU, 10 for packet and 5 for time counters. A
                // reply with fewer fields is dropped silently.
                var s = ((string)pLiuCounters.CurrentValue).Split(' ');
                if (s.Length == 11)
                {
                    // Rows fetched with interval 103 get "since " put in front of their first
                    // field.
                    if (interval == 103)
                        s[0] = "since " + s[0];
                    // Anonymous objects are used, so bindings reach the fields only by property
                    // name. "--" in the index field becomes a space.
                    liuCounters.Add(new {Index = s[0].Replace("--", " "), ES = s[1], BES = s[2], SES = s[3], LOSS = s[4], AIS = s[5], RAI = s[6], RBLUE = s[7], GAP = s[8], LBO = s[9], SIGNAL = s[10]});
                }
                s = ((string)pPktCounters.CurrentValue).Split(' ');
                if (s.Length == 10)
                {
                    if (interval == 103)
                        s[0] = "since " + s[0];
                    pktCounters.Add(new {Index = s[0].Replace("--", " "), LOST = s[1], GAP = s[2], BREAK = s[3], PROBLEM = s[4], PL = s[5], TX = s[6], RX = s[7], OUT = s[8], IN = s[9]});
                }
                s = ((string)pTimeCounters.CurrentValue).Split(' ');
                if (s.Length == 5)
                {
                    if (interval == 103)
                        s[0] = "since " + s[0];
                    timeCounters.Add(new {Index = s[0].Replace("--", " "), NORMAL = s[1], EARLY = s[2], LATE = s[3], DECR = s[4]});
                }
            }

            // The state counters are read once with no interval and kept only when the reply has
            // exactly nine fields.
            SnmpController.SNMPReadWrite(IP, new List<Parameter> {pStateCounters}, Rights.Read);
            var ss = ((string)pStateCounters.CurrentValue).Split(' ');
            if (ss.Length == 9)
                stateCounters.Add(new {AIS = ss[0], RAI = ss[1], RBLUE = ss[2], GAP = ss[3], LBO = ss[4], SIGNAL = ss[5], DETECT = ss[6], NO = ss[7], SHORT = ss[8]});

            // Raised after all lists are rebuilt so listeners never see a half-filled set.
            this.OnPropertyChanged("LiuCounters");
            this.OnPropertyChanged("PktCounters");
            this.OnPropertyChanged("TimeCounters");
            this.OnPropertyChanged("StateCounters");
        }

        protected void OnPropertyChanged(string name)
        {
            // Copies the delegate first, so an unsubscribe between the null check and the call
            // cannot leave a null to invoke.
            var handler = propertyChanged;
            if (handler != null)
                handler(this, new PropertyChangedEventArgs(name));
        }

        #endregion

        #region Serialization

        /// <summary>
        /// Rebuilds the fields this class owns from the keys written by GetObjectData. Event
        /// handlers and counters are restored later by the OnDeserialized callback.
        /// </summary>
        [SecurityPermission(SecurityAction.Demand, SerializationFormatter = true)]
        protected E1Port(SerializationInfo info, StreamingContext context) : base(info, context)
        {
            ConnectionParameters = (List<Parameter>)info.GetValue("ConnectionParameters", typeof(List<Parameter>));
            pDestinationIP = (Parameter)info.GetValue("pDestinationIP", typeof(Parameter));
            pDestinationPort = (Parameter)info.GetValue("pDestinationPort", typeof(Parameter));
        }

        /// <summary>
        /// Key names must match the ones read in the deserialization constructor. Counter
        /// parameters and lists are not written.
        /// </summary>
        [SecurityPermission(SecurityAction.Demand, SerializationFormatter = true)]
        public override void GetObjectData(SerializationInfo info, StreamingContext context)
        {
            base.GetObjectData(info, context);
            info.AddValue("ConnectionParameters", ConnectionParameters);
            info.AddValue("pDestinationIP", pDestinationIP);
            info.AddValue("pDestinationPort", pDestinationPort);
        }

        /// <summary>
        /// Runs after the object graph is deserialized and repeats the event wiring and counter
        /// setup done by the constructor.
        /// </summary>
        [OnDeserialized]
        void InitializeEvents(StreamingContext context)
        {
            InitializeEvents();
        }

        #endregion
    }
}
