using System;
using System.Collections.Generic;
using System.Text;
using System.Windows;
using System.ComponentModel;
using System.Net;
using System.Net.NetworkInformation;
using System.Runtime.Serialization;
using System.IO;
using System.Security.Permissions;
using QUASAREN.Properties;

namespace QUASAREN
{
    [Serializable]
    public class Device :
        INotifyPropertyChanged, ISerializable
    {
        public Point Position;

        public MemoryStream BackgroundImageStream;

        public string Name { get; private set; }
        public IPAddress IP { get; protected set; }
        public UInt32 IPBytes
        {
            get
            {
                byte[] bytes = this.IP.GetAddressBytes();
                return (UInt32)bytes[0] << 24 | (UInt32)bytes[1] << 16 | (UInt32)bytes[2] << 8 | bytes[3];
            }
        }

        public Int64 EthMask { get; private set; }

        public List<EthernetPort> EthernetPorts { get; private set; }

        public Int32 E1Num { get; private set; }

        public List<E1Port> E1Ports { get; private set; }

        public string RegionName;

        public List<Parameter> MonitoringParameters { get; private set; }

        public event PropertyChangedEventHandler PropertyChanged;
        protected void OnPropertyChanged(string name)
        {
            // Copying to a local keeps an unsubscribe between the null check and the call from
            // leaving a null handler.
            PropertyChangedEventHandler handler = PropertyChanged;
            if (handler != null)
            {
                handler(this, new PropertyChangedEventArgs(name));
            }
        }

        DeviceStatus status;
        public DeviceStatus Status
        {
            get { return this.status; }
            set
            {
                // Notifies only on a real change, so repeated pings with the same result stay
                // silent.
                if (status != value)
                {
                    this.status = value;
                    OnPropertyChanged("Status");
                }
            }
        }

        protected readonly Parameter pName;

        protected Device(IPAddress ip, Int64 ethMask, Int32 e1Num)
        {
            this.IP = ip;
            this.EthMask = ethMask;
            this.E1Num = e1Num;

            pName = new Parameter("pName", typeof(string), new UInt32[] { 1, 3, 6, 1, 2, 1, 1, 5 });

            EthernetPorts = new List<EthernetPort>();
            E1Ports = new List<E1Port>();
            MonitoringParameters = new List<Parameter>();

            InitializeEvents();
        }

        public Device(IPAddress ip, Int64 ethMask)
            : this(ip, ethMask, 0)
        {
            for (int j = 0; j < 64; j++)
            {
                // Each set bit j of EthMask creates a port numbered j, so mask 0b1011 gives ports
                // 0, 1 and 3. The Int64 cast matters: an Int32 shift masks its count to five bits,
                // which would repeat bits 0–31.
                if ((this.EthMask & ((Int64)1 << j)) != 0)
                {
                    EthernetPorts.Add(new EthernetPort(this, (UInt32)j));
                }
            }
        }

        void InitializeEvents()
        {
            pName.ValueChanged += new EventHandler(pName_ValueChanged);
            // Called directly so Name takes pName's current value at once, both on construction
            // and after a restore, not only on a later change.
            pName_ValueChanged(null, null);
        }

        /// <summary>
        /// Event subscriptions are not part of the saved data, so they are rewired here once the
        /// whole graph has been restored. The serialization constructor runs before pName's
        /// contents are complete.
        /// </summary>
        [OnDeserialized]
        void InitializeEvents(StreamingContext context)
        {
            InitializeEvents();
        }

        void pName_ValueChanged(object sender, EventArgs e)
        {
            Name = (string)pName.CurrentValue;
            OnPropertyChanged("Name");
        }

        public void Ping()
        {
            if (Settings.Default.WorkOnline)
            { 
                Ping pinger = new Ping();
                PingOptions options = new PingOptions();
                options.DontFragment = true;
                byte[] buffer = Encoding.ASCII.GetBytes("01234567890123456789012345678901");
                int timeout = 500;
                PingReply reply = pinger.Send(IP, timeout, buffer, options);

                // Any non-success reply, including a timeout, counts as Disconnected.
                Status = (reply.Status == IPStatus.Success) ? DeviceStatus.Connected : DeviceStatus.Disconnected;
            }
            else
            {
                Status = DeviceStatus.Offline;
            }
        }

        public virtual void Monitoring()
        {

            // Ping first so the switch acts on fresh status. E1 ports are left unchanged.
            Ping();

            switch (Status)
            {
                case DeviceStatus.Offline:
                    {
                        foreach (EthernetPort port in EthernetPorts)
                        {
                            port.pStatus.CurrentValue = EthernetStatus.PowerDown;
                        }
                    }
                    break;
                case DeviceStatus.Connected:
                    {
                        foreach (EthernetPort port in EthernetPorts)
                        {
                            port.pStatus.CurrentValue = EthernetStatus.LinkUp | EthernetStatus.PowerUp;
                        }
                    }
                    break;
                case DeviceStatus.Disconnected:
                    {
                        foreach (EthernetPort port in EthernetPorts)
                        {
                            port.pStatus.CurrentValue = EthernetStatus.LinkDown | EthernetStatus.PowerUp;
                        }
                    }
                    break;
            }
        }

        /// <summary>
        /// Equality and hashing use only the IP, so two devices with the same address count as one
        /// in sets and dictionaries. Keep both methods in step.
        /// </summary>
        public override bool Equals(object obj)
        {
            Device device = obj as Device;
            if (device == null) return false;
            return this.IP.Equals(device.IP);
        }
        public override int GetHashCode()
        {
            return this.IP.GetHashCode();
        }

        [SecurityPermission(SecurityAction.Demand, SerializationFormatter = true)]
        protected Device(SerializationInfo info, StreamingContext context)
        {
            // Key names must match GetObjectData. Status is not saved, so a restored device keeps
            // the default status until the next Ping.
            Position = (Point)info.GetValue("Position", typeof(Point));
            BackgroundImageStream = (MemoryStream)info.GetValue("BackgroundImageStream", typeof(MemoryStream));

            IP = (IPAddress)info.GetValue("IP", typeof(IPAddress));

            pName = (Parameter)info.GetValue("pName", typeof(Parameter));

            RegionName = (string)info.GetValue("RegionName", typeof(string));

            EthMask = (Int64)info.GetInt64("EthMask");
            E1Num = (Int32)info.GetInt32("E1Num");
            EthernetPorts = (List<EthernetPort>)info.GetValue("EthernetPorts", typeof(List<EthernetPort>));
            E1Ports = (List<E1Port>)info.GetValue("E1Ports", typeof(List<E1Port>));

            MonitoringParameters = (List<Parameter>)info.GetValue("MonitoringParameters", typeof(List<Parameter>));
        }

        [SecurityPermission(SecurityAction.Demand, SerializationFormatter = true)]
        public virtual void GetObjectData(SerializationInfo info, StreamingContext context)
        {
            info.AddValue("Position", Position);
            info.AddValue("BackgroundImageStream", BackgroundImageStream);

            info.AddValue("IP", IP);

            info.AddValue("pName", pName);

            info.AddValue("RegionName", RegionName);

            info.AddValue("EthMask", EthMask);
            info.AddValue("E1Num", E1Num);
            info.AddValue("EthernetPorts", EthernetPorts);
            info.AddValue("E1Ports", E1Ports);

            info.AddValue("MonitoringParameters", MonitoringParameters);
        }
    }
}
