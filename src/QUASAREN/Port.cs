/*
 * Base for a device port: it holds the owning Device, number and type, the SNMP parameter lists
 * for monitoring and general settings, and the current LinkStatus. Subclasses supply the peer
 * address and port, how a connection is recorded, and how status changes become a LinkStatus.
 * Setting LinkStatus raises LinkStateChanged only on a real change, while StateChanged is raised
 * on request through OnStateChanged. SwitchToMode writes the pMode parameter to the device over
 * SNMP. Custom serialization saves the identity fields, parameters and link state under fixed
 * keys, but no event subscribers.
 */
using System;
using System.Collections.Generic;
using System.Net;
using System.Net.NetworkInformation;
using QUASAREN.Snmp;

using System.Runtime.Serialization;
namespace QUASAREN
{
    [Serializable()]
    public abstract  class Port:ISerializable
    {
        #region Properties
        /// <summary>
        /// Set only in the constructors and read-only afterwards, like Number and Type.
        /// </summary>
        public Device Device
        {
            get;
            private set;
        }
        /// <summary>
        /// Номер порта для устройства
        /// </summary>
        public uint Number
        {
            get;
            private set;
        }
        public PortType Type
        {
            get;
            private set;
             
        }
        public abstract IPAddress DestinationIP
        {
            get;
         }
        public abstract int DestinationPort
        {
            get;
        }
        
        /// <summary>
        /// Список всех параметров для мониторинга
        /// </summary>
        public List<Parameter> MonitoringParameters
        {
            get;
            private set;
        }
        public List<Parameter> GeneralParameters
        {
            get;
            private set;
        }
        /// <summary>
        /// Состояние линка
        /// </summary>
        public LinkStatus LinkStatus
        {

            get
            {
                return linkStatus;
            }
            protected set
            {
                // Comparing first keeps repeated identical status updates from firing
                // LinkStateChanged, so listeners see each transition once.
                if (linkStatus != value)
                {
                    linkStatus = value;
                    OnLinkStateChanged();
                }
            }
        }
        /// <summary>
        /// Always the owning device's address; the port keeps no address of its own.
        /// </summary>
        public IPAddress IP
        {
            get
            {
                return Device.IP;
            }
        
        }
        #endregion

        #region Internal variables

        /// <summary>
        /// Neither constructor assigns this except when deserializing, so a subclass has to set it
        /// before SwitchToMode is used.
        /// </summary>
        protected Parameter pMode;

        
        /// <summary>
        /// Writing this field directly skips LinkStateChanged; only the property setter raises it.
        /// </summary>
        protected LinkStatus linkStatus;

        /// <summary>
        /// Public so other code can attach to the status parameter; EthernetPort creates it and
        /// listens to its ValueChanged.
        /// </summary>
        public Parameter pStatus;
        public Parameter pTextStatus;
        #endregion

        #region Methods
            #region Override methods
            /// <summary>
            /// Создаем соединение на удаленном порте с локальным
            /// </summary>
            /// <param name="port">Порт, с которым необходимо установить соединение</param>
            public abstract void ConnectTo(Port port);

            protected abstract void OnStatusChanged();
            #endregion

        /// <summary>
        /// Both lists start empty; subclasses add their parameters after this base constructor has
        /// run.
        /// </summary>
        protected Port(Device device, PortType type, uint number)
        {
            Device = device;
            Type = type;
            Number = number;
            //-----------------
            MonitoringParameters = new List<Parameter>();
            GeneralParameters = new List<Parameter>();
        }
        /// <summary>
        /// Переводит порт в заданный режим
        /// </summary>
        /// <param name="mode"></param>
        public void SwitchToMode(int mode)
        {
            // Sets the requested value, then sends only this one parameter to the owning device's
            // address as an SNMP write.
            pMode.NewValue=mode;
            SnmpController.SNMPReadWrite(Device.IP, new List<Parameter>() { pMode }, Rights.Write);
        }
        #endregion

        #region Events
        /// <summary>
        /// Состояние любго из параметров порта изменились
        /// </summary>
        public event EventHandler StateChanged;
        /// <summary>
        /// Public, so a subclass or outside code can signal that some port detail changed;
        /// EthernetPort calls it at the end of ConnectTo.
        /// </summary>
        public void OnStateChanged()
        {
            if (StateChanged != null)
                StateChanged(this, EventArgs.Empty);
        }
        /// <summary>
        /// Состояние линка изменилось
        /// </summary>
        public event EventHandler LinkStateChanged;
        protected void OnLinkStateChanged()
        {
            if (LinkStateChanged != null)
                LinkStateChanged(this, EventArgs.Empty);
        }
        #endregion
        #region ISerializable Members

        [System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand, SerializationFormatter = true)]
        protected Port(SerializationInfo info, StreamingContext context)
        {
            // Keys and types here must match those written in GetObjectData; a renamed or missing
            // key makes GetValue throw during deserialization.
            Device = (Device)info.GetValue("Device", typeof(Device));
            Number = info.GetUInt32("Number");
            Type = (PortType)info.GetValue("Type", typeof(PortType));
            pStatus = (Parameter)info.GetValue("pStatus", typeof(Parameter));
            pTextStatus = (Parameter)info.GetValue("pTextStatus", typeof(Parameter));
            pMode = (Parameter)info.GetValue("pMode", typeof(Parameter));
            MonitoringParameters = (List<Parameter>)info.GetValue("MonitoringParameters", typeof(List<Parameter>));
            GeneralParameters = (List<Parameter>)info.GetValue("GeneralParameters", typeof(List<Parameter>));
            linkStatus = (LinkStatus)info.GetValue("linkStatus", typeof(LinkStatus));
            
        }
        [System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand, SerializationFormatter = true)]
        public virtual void GetObjectData(SerializationInfo info, StreamingContext context)
        {
            // Device is stored as part of the object graph, so serializing a port also serializes
            // its device.
            info.AddValue("Device",Device);
            info.AddValue("Number",Number);
            info.AddValue("Type",Type);
            info.AddValue("pStatus",pStatus);
            info.AddValue("pTextStatus",pTextStatus);
            info.AddValue("pMode",pMode);
            info.AddValue("MonitoringParameters",MonitoringParameters);
            info.AddValue("GeneralParameters",GeneralParameters);
            info.AddValue("linkStatus",linkStatus);
        }

        #endregion
    }
}
