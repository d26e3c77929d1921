/*
 * Models an Ethernet port whose link state comes from one SNMP status parameter. The constructor
 * creates that parameter, adds it to the monitoring list and hooks its ValueChanged event. Each
 * change runs OnStatusChanged, which turns the status flags and the device's online state into a
 * LinkStatus; the base class raises LinkStateChanged only when that value differs. ConnectTo
 * records the peer's address and number and raises StateChanged. Serialization stores the peer
 * fields on top of the base data, and the event hook is re-attached after deserialization because
 * it is not saved.
 */
using System;
using System.Net;
using System.Net.NetworkInformation;
using QUASAREN.Snmp;
using System.Runtime.Serialization;
namespace QUASAREN
{
   [Serializable()]
   public class EthernetPort: Port,ISerializable
    {

       

        #region Internal variables
        private IPAddress destinationIP;
        private int destinationPort;
        #endregion
        #region Properties
        public override IPAddress DestinationIP
        {
            get { return destinationIP; }
        }
        public override int DestinationPort
        {
            get { return destinationPort; }
        }
        #endregion
        #region Methods
        public EthernetPort(Device device, uint number):this(device,PortType.Ethernet,number)
        {
        }
        protected EthernetPort(Device device, PortType type, uint number):base(device,type,number)
        {
            // Until ConnectTo is called, the peer is IPAddress.Any and port 0.
            destinationIP=System.Net.IPAddress.Any;
            destinationPort=0;
            // The OID's last element is number+1, so port 0 reads index 1 and port 7 reads index
            // 8.
            pStatus = new Parameter("pEthernetStatus", typeof(int), new uint[] { 1, 3, 6, 1, 4, 1, 18, 2, 2, 1, 37, number + 1 }, Convertors.EthernetStatusConverter);
            MonitoringParameters.Add(pStatus);
            InitializeEvents();
        }
        #region Override methods
        /// <summary>
        /// Создаем соединение на удаленном порте с локальным
        /// </summary>
        /// <param name="port">Порт, с которым необходимо установить соединение</param>
        public override void ConnectTo(Port port)
        {

            // Non-Ethernet peers are ignored silently: nothing is stored and no event is raised.
            if (port.Type != PortType.Ethernet)
                return;

            destinationIP=port.IP;
            destinationPort=(int)port.Number;
            OnStateChanged();  
        }
        protected override void OnStatusChanged()
        {
            LinkStatus status = LinkStatus.Ethernet;
            EthernetStatus es = (EthernetStatus)pStatus.CurrentValue;

            // An offline device or a cleared PowerUp flag gives LinkDown whatever the other flags
            // say. Only a powered port on an online device is checked for the LinkDown flag, which
            // maps to Errors, otherwise to NoErrors.
            if (Device.Status == DeviceStatus.Offline || Convert.ToBoolean(es & EthernetStatus.PowerUp) == false)
            {
                status |= LinkStatus.LinkDown;
            }
            else
            {
                if (Convert.ToBoolean(es & EthernetStatus.LinkDown))
                    status |= LinkStatus.Errors;
                else 
                    status |= LinkStatus.NoErrors;

            }
            // Goes through the base setter, which raises LinkStateChanged only when the value
            // actually changes.
            LinkStatus = status;
        }
        #endregion
        private void InitializeEvents()
        {
            // Needed on every construction path, because the anonymous handler is not part of the
            // serialized data.
            pStatus.ValueChanged += delegate { OnStatusChanged(); };
        }
        #endregion

        #region ISerializable Members
        [System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand, SerializationFormatter = true)]
        protected EthernetPort(SerializationInfo info, StreamingContext context)
            : base(info,context)
        {
            destinationIP = (IPAddress)info.GetValue("destinationIP", typeof(IPAddress));
            destinationPort = info.GetInt32("destinationPort");

        }
        [System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand, SerializationFormatter = true)]
        public override void GetObjectData(SerializationInfo info, StreamingContext context)
        {
            base.GetObjectData(info, context);
            info.AddValue("destinationIP", destinationIP);
            info.AddValue("destinationPort", destinationPort);
        }

        /// <summary>
        /// Runs after the serialization constructor, once the base has restored pStatus, and
        /// subscribes to it again.
        /// </summary>
        [OnDeserialized]
        void InitializeEvents(StreamingContext context)
        {
            InitializeEvents();
        }
        #endregion
    }
}
