/*
 * Models one Ethernet port of a multiplexer as groups of Parameter objects. Each parameter is
 * built from a name, a value type, an identifier array and sometimes a shared converter from
 * Convertors. The constructor creates every parameter and sorts it into the general, monitoring,
 * status, counters, RSTP, IGMP, DHCP and security lists. ConnectTo records the remote end of a
 * link and raises a state change. The restoring constructor reads back what GetObjectData wrote
 * and takes the remaining lists from a temporary port built with the same type and number.
 */
#region

using System;
using System.Collections.Generic;
using System.Net;
using System.Security.Permissions;
using System.Windows.Controls;
using QUASAREN.Dialogs.Settings;

#endregion

namespace QUASAREN
{
    /// <summary>
    /// Saved and restored through the custom constructor and GetObjectData below. Only the status,
    /// RSTP and counter lists and the remote link are written there; the other lists are rebuilt.
    /// </summary>
    [Serializable]
    public class MuxEthernetPort : EthernetPort
    {
        /// <summary>
        /// Remote end of the link. It stays null until ConnectTo accepts an Ethernet port or a
        /// saved object is restored.
        /// </summary>
        protected IPAddress destinationIp;
        /// <summary>
        /// Number of the remote port. It stays 0 until it is set the same way as destinationIp.
        /// </summary>
        protected int destinationPort;

        public List<Parameter> StatusParameters { get; private set; }
        public List<Parameter> RstpParameters { get; private set; }
        public List<Parameter> IgmpParameters { get; private set; }
        public List<Parameter> DhcpParameters { get; private set; }
        public List<Parameter> SecurityParameters { get; private set; }
        public List<Parameter> CountersParameters { get; private set; }

        /// <summary>
        /// Read-only for callers. Only ConnectTo and the restoring constructor write the field
        /// behind it.
        /// </summary>
        public override IPAddress DestinationIP
        {
            get { return destinationIp; }
        }

        public override int DestinationPort
        {
            get { return destinationPort; }
        }

        /// <summary>
        /// Shortcut that fixes the port type to Ethernet.
        /// </summary>
        public MuxEthernetPort(Mux mux, uint number) : this(mux, PortType.Ethernet, number)
        {
        }

        /// <summary>
        /// Every identifier array but the learnt-MAC limit ends with number + 1, so port 0 is
        /// addressed with index 1; for number 2, pTextStatus ends 10, 0, 3. The status, RSTP, IGMP
        /// and DHCP names also carry the number, such as pRstpEnabled2. The general and security
        /// names are the same on every port.
        /// </summary>
        public MuxEthernetPort(Mux mux, PortType type, uint number) : base(mux, type, number)
        {
            // Статус
            pTextStatus = new Parameter(string.Format("pTextStatus{0}", number), typeof(string),
                new uint[]
                {
                    1, 3, 6, 1, 4, 1, 18, 2, 2, 1, 10, 0,
                    number + 1
                });
            // The status value goes into the monitoring list here, into StatusParameters next, and
            // into GeneralParameters further down.
            MonitoringParameters.Add(pTextStatus);
            StatusParameters = new List<Parameter>
            {
                pTextStatus
            };

            // Counters are shown through the shared Ethernet counters converter. They go only into
            // CountersParameters and are not among the general settings.
            var pCounters = new Parameter("pCounters", typeof(string),
                new uint[]
                {
                    1, 3, 6, 1, 4, 1, 18, 2, 2, 1, 24, 0,
                    number + 1
                },
                Convertors.EthCountersConvertor);
            CountersParameters = new List<Parameter>
            {
                pCounters
            };

            // pMode is assigned to a member rather than a local. It is added to GeneralParameters
            // later, after pDuplex.
            pMode = new Parameter("pMode", typeof(int),
                new uint[]
                {
                    1, 3, 6, 1, 4, 1, 18, 2, 2, 1, 2, 0,
                    number + 1
                });
            var pDescription = new Parameter("pDescription", typeof(string),
                new uint[]
                {
                    1, 3, 6, 1, 2, 1, 2, 2, 1, 2, 0,
                    number + 1
                });
            var pDuplex = new Parameter("pDuplex", typeof(int),
                new uint[]
                {
                    1, 3, 6, 1, 4, 1, 18, 2, 2, 1, 9, 0,
                    number + 1
                });
            var pPriorityMode = new Parameter("pPriorityMode", typeof(int),
                new uint[]
                {
                    1, 3, 6, 1, 4, 1, 18, 2, 2, 1, 18, 0,
                    number + 1
                }, Convertors.PriorityModeConveter);
            var pVlanID = new Parameter("pVlanID", typeof(int),
                new uint[]
                {
                    1, 3, 6, 1, 4, 1, 18, 2, 2, 1, 7, 0,
                    number + 1
                });
            var pVlanPriority = new Parameter("pVlanPriority", typeof(int),
                new uint[]
                {
                    1, 3, 6, 1, 4, 1, 18, 2, 2, 1, 19, 0,
                    number + 1
                });
            var pSmartVlan = new Parameter("pSmartVlan", typeof(bool),
                new uint[]
                {
                    1, 3, 6, 1, 4, 1, 18, 2, 2, 1, 31, 0,
                    number + 1
                });
            var pForceVlan = new Parameter("pForceVlan", typeof(bool),
                new uint[]
                {
                    1, 3, 6, 1, 4, 1, 18, 2, 2, 1, 32, 0,
                    number + 1
                });
            var pIngress = new Parameter("pIngress", typeof(int),
                new uint[]
                {
                    1, 3, 6, 1, 4, 1, 18, 2, 2, 1, 13, 0,
                    number + 1
                });
            var pEgress = new Parameter("pEgress", typeof(int),
                new uint[]
                {
                    1, 3, 6, 1, 4, 1, 18, 2, 2, 1, 20, 0,
                    number + 1
                });
            var pLimitMode = new Parameter("pLimitMode", typeof(int),
                new uint[]
                {
                    1, 3, 6, 1, 4, 1, 18, 2, 2, 1, 21, 0,
                    number + 1
                });
            var pTrapLevel = new Parameter("pTrapLevel", typeof(int),
                new uint[]
                {
                    1, 3, 6, 1, 4, 1, 18, 2, 2, 1, 12, 0,
                    number + 1
                }, Convertors.ReportLevelConverter);
            var pLogLevel = new Parameter("pLogLevel", typeof(int),
                new uint[]
                {
                    1, 3, 6, 1, 4, 1, 18, 2, 2, 1, 11, 0,
                    number + 1
                }, Convertors.ReportLevelConverter);
            // Here the port index is not the last element: number + 1 is followed by 36, so for
            // port 2 the array ends 4, 3, 36.
            var pLearntMacsLimit = new Parameter("pLearntMacsLimit", typeof(int),
                new uint[]
                {
                    1, 3, 6, 1, 4, 1, 18, 2, 4,
                    number + 1,
                    36
                });

            // The order of these calls is the order of the entries in GeneralParameters. The list
            // is appended to, so any items already in it stay ahead of these.
            GeneralParameters.Add(pTextStatus);
            GeneralParameters.Add(pDescription);
            GeneralParameters.Add(pDuplex);
            GeneralParameters.Add(pMode);
            GeneralParameters.Add(pPriorityMode);
            GeneralParameters.Add(pVlanID);
            GeneralParameters.Add(pVlanPriority);
            GeneralParameters.Add(pSmartVlan);
            GeneralParameters.Add(pForceVlan);
            GeneralParameters.Add(pIngress);
            GeneralParameters.Add(pEgress);
            GeneralParameters.Add(pLimitMode);
            GeneralParameters.Add(pTrapLevel);
            GeneralParameters.Add(pLogLevel);
            GeneralParameters.Add(pLearntMacsLimit);

            // Параметры RSTP
            var pRstpEnabled = new Parameter(string.Format("pRstpEnabled{0}", number), typeof(int),
                new uint[]
                {
                    1, 3, 6, 1, 4, 1, 18, 2, 2, 1, 3, 0,
                    number + 1
                }, Convertors.RstpEnabledConverter);
            var pRstpPriority = new Parameter(string.Format("pRstpPriority{0}", number), typeof(int),
                new uint[]
                {
                    1, 3, 6, 1, 4, 1, 18, 2, 9, 5, 1, 1, 0,
                    number + 1
                }, Convertors.RstpPriorityConverter);
            var pRstpEdge = new Parameter(string.Format("pRstpEdge{0}", number), typeof(bool),
                new uint[]
                {
                    1, 3, 6, 1, 4, 1, 18, 2, 9, 5, 1, 2, 0,
                    number + 1
                });
            var pRstpCost = new Parameter(string.Format("pRstpCost{0}", number), typeof(int),
                new uint[]
                {
                    1, 3, 6, 1, 4, 1, 18, 2, 9, 5, 1, 3, 0,
                    number + 1
                });
            var pRstpP2P = new Parameter(string.Format("pRstpP2P{0}", number), typeof(int),
                new uint[]
                {
                    1, 3, 6, 1, 4, 1, 18, 2, 9, 5, 1, 4, 0,
                    number + 1
                });
            var pRstpRootGuard = new Parameter(string.Format("pRstpRootGuard{0}", number), typeof(bool),
                new uint[]
                {
                    1, 3, 6, 1, 4, 1, 18, 2, 9, 5, 1, 5, 0,
                    number + 1
                });
            // Of the six RSTP values, only the enabled state and the priority pass through
            // converters. The rest keep the raw int or bool type given when they were created.
            RstpParameters = new List<Parameter>
            {
                pRstpEnabled,
                pRstpPriority,
                pRstpEdge,
                pRstpCost,
                pRstpP2P,
                pRstpRootGuard
            };

            // IGMP
            var pIgmpEnabled = new Parameter(string.Format("pIgmpEnabled{0}", number), typeof(bool),
                new uint[]
                {
                    1, 3, 6, 1, 4, 1, 18, 2, 2, 1, 23, 0,
                    number + 1
                });
            var pIgmpFastLeave = new Parameter(string.Format("pIgmpFastLeave{0}", number), typeof(bool),
                new uint[]
                {
                    1, 3, 6, 1, 4, 1, 18, 2, 2, 1, 29, 0,
                    number + 1
                });
            var pMvrMode = new Parameter(string.Format("pMvrMode{0}", number), typeof(int),
                new uint[]
                {
                    1, 3, 6, 1, 4, 1, 18, 2, 2, 1, 30, 0,
                    number + 1
                });
            IgmpParameters = new List<Parameter>
            {
                pIgmpEnabled,
                pIgmpFastLeave,
                pMvrMode
            };

            // DHCP
            var pDhcpRelay = new Parameter(string.Format("pDhcpRelay{0}", number), typeof(int), new uint[]
            {
                1, 3, 6, 1, 4, 1, 18, 2, 2, 1, 27, 0,
                number + 1
            });
            var pDhcpTrusted = new Parameter(string.Format("pDhcpTrusted{0}", number), typeof(int), new uint[]
            {
                1, 3, 6, 1, 4, 1, 18, 2, 2, 1, 28, 0,
                number + 1
            });
            DhcpParameters = new List<Parameter>
            {
                pDhcpRelay,
                pDhcpTrusted
            };

            // Безопасность
            var pSecurity = new Parameter("pSecurity", typeof(int), new uint[]
            {
                1, 3, 6, 1, 4, 1, 18, 2, 2, 1, 15, 0,
                number + 1
            });
            var pMacLimit = new Parameter("pMacLimit", typeof(int), new uint[]
            {
                1, 3, 6, 1, 4, 1, 18, 2, 2, 1, 26, 0,
                number + 1
            });
            // Unlike the other grouped lists, neither of these two names carries the port number.
            SecurityParameters = new List<Parameter>
            {
                pSecurity,
                pMacLimit
            };
        }

        /// <summary>
        /// Only an Ethernet peer is accepted. Any other type is ignored silently, which keeps the
        /// old destination and raises no state change. OnStateChanged runs after both fields are
        /// set, so listeners see the new IP and port together.
        /// </summary>
        public override void ConnectTo(Port port)
        {
            if (port.Type == PortType.Ethernet)
            {
                destinationIp = port.IP;
                destinationPort = (int) port.Number;
                OnStateChanged();
            }
        }

        #region Serialization Stuff

        /// <summary>
        /// The Demand fails for callers without serialization-formatter permission before any state
        /// is read. base(info, context) runs first, so Type and Number are already restored when
        /// the temporary port below is built.
        /// </summary>
        [SecurityPermission(SecurityAction.Demand, SerializationFormatter = true)]
        protected MuxEthernetPort(
            System.Runtime.Serialization.SerializationInfo info,
            System.Runtime.Serialization.StreamingContext context)
            : base(info, context)
        {
            // Keys must match those written by GetObjectData exactly. GetValue throws
            // SerializationException when a key is absent.
            StatusParameters =
                (List<Parameter>) info.GetValue("StatusParameters", typeof (List<Parameter>));
            RstpParameters =
                (List<Parameter>) info.GetValue("RstpParameters", typeof (List<Parameter>));
            CountersParameters =
                (List<Parameter>)info.GetValue("CountersParameters", typeof(List<Parameter>));
            // c IP и портом назначения
            destinationIp = (IPAddress) info.GetValue("ethDestinationIP", typeof (IPAddress));
            destinationPort = info.GetInt32("ethDestinationPort");
            // The IGMP, DHCP and security lists are not stored: they are built anew for this port
            // number, as the constructor builds them.
            var built = new MuxEthernetPort(null, Type, Number);
            // The temporary port has a null multiplexer, and it also builds status, RSTP and
            // counter lists that are discarded. Only its IGMP, DHCP and security lists are kept.
            IgmpParameters = built.IgmpParameters;
            DhcpParameters = built.DhcpParameters;
            SecurityParameters = built.SecurityParameters;
        }

        /// <summary>
        /// Writes the base state first, then the three lists and the remote endpoint, under the
        /// same keys the restoring constructor reads. A key renamed in only one of the two places
        /// breaks restoring.
        /// </summary>
        [SecurityPermission(SecurityAction.Demand, SerializationFormatter = true)]
        public override void GetObjectData(System.Runtime.Serialization.SerializationInfo info,
            System.Runtime.Serialization.StreamingContext context)
        {
            base.GetObjectData(info, context);
            info.AddValue("StatusParameters", StatusParameters);
            info.AddValue("RstpParameters", RstpParameters);
            info.AddValue("CountersParameters", CountersParameters);
            // c IP и портом назначения
            info.AddValue("ethDestinationIP", destinationIp);
            info.AddValue("ethDestinationPort", destinationPort);
        }

        #endregion
    }
}
