/*
 * Represents one network device on the map: its address, position, region, optional background
 * image, Ethernet and E1 ports and monitoring parameters, with change notification for Name and
 * Status. Name follows the pName parameter through its ValueChanged event, which is wired after
 * normal construction and again after deserialization. Monitoring pings the address and writes a
 * matching status into each Ethernet port's status parameter. Key-based serialization writes and
 * reads each field by name, and equality depends only on the IP address.
 */
using System;
using System.IO;
using System.Net;
using System.Net.NetworkInformation;
using System.Windows;
using System.ComponentModel;
using System.Runtime.Serialization;
using System.Collections.Generic;
using System.Text;
using System.Runtime.CompilerServices;
using System.Windows.Markup;

namespace QUASAREN
{
    /// <summary>
    /// With ISerializable the layout is set by hand: the keys written in GetObjectData must match
    /// those read by the protected serialization constructor.
    /// </summary>
    [Serializable]
    public class Device:INotifyPropertyChanged,ISerializable
    {
        /// <summary>
        /// These are public fields, so assigning them raises no PropertyChanged, though
        /// serialization still saves and restores them.
        /// </summary>
        public Point Position;
        public MemoryStream BackgroundImageStream;
        public string RegionName;
        /// <summary>
        /// Name is set only in pName_ValueChanged, from pName's current value.
        /// </summary>
        public string Name { get; private set; }

        public IPAddress IP { get; protected set; }
       
        public uint IPBytes
        {
            get
            {
                Byte[] ipByte = IP.GetAddressBytes();
                return (uint)ipByte[0] << 24 | (uint)ipByte[1] << 16 | (uint)ipByte[2] << 8 | (uint)ipByte[3];
            }
        }

        /// <summary>
        /// Bit i set in EthMask means Ethernet port i exists; the public constructor builds the
        /// port list from it.
        /// </summary>
        public long EthMask { get; private set; }
        public List<EthernetPort> EthernetPorts { get; private set; }

        public int E1Num { get; private set; }
        public List<E1Port> E1Ports { get; private set; }

        public List<Parameter> MonitoringParameters { get; private set; }

        protected readonly Parameter pName;


        DeviceStatus status;
        
        public DeviceStatus Status
        {
            get { return status; }
            set
            {
                // PropertyChanged is raised only on a real change, so repeated pings with the same
                // result stay silent.
                if (status != value)
                {
                    status = value;
                    OnPropertyChanged("Status");
                }
            }
        }

        public event PropertyChangedEventHandler PropertyChanged;
        protected void OnPropertyChanged(string name)
        {
            // Copying the delegate before the null test keeps a handler that unsubscribes between
            // test and call from causing a null invocation.
            PropertyChangedEventHandler handler = PropertyChanged;
            if (handler != null)
            {
                handler(this, new PropertyChangedEventArgs(name));
            }
        }

        /// <summary>
        /// Creates pName and empty port and parameter lists and wires the name event; filling the
        /// port lists is left to the caller.
        /// </summary>
        protected Device(IPAddress ip,long ethMask,int e1Num)
        {
            IP = ip;
            EthMask = ethMask;
            E1Num = e1Num;

            // The numeric array passed here is the identifier pName is created with; its current
            // value becomes Name.
            pName = new Parameter("pName",typeof(string), new uint[] { 1, 3, 6, 1, 2, 1, 1, 5 });
            
            EthernetPorts = new List<EthernetPort>();
            E1Ports = new List<E1Port>();

            MonitoringParameters = new List<Parameter>();

            // Must come after pName is created, since it subscribes to pName and copies its value
            // into Name.
            InitializeEvents();
        }

        public Device(IPAddress ip,long ethMask)
            : this(ip,ethMask,0)
        {
            // Scans all 64 mask bits and adds one port per set bit, numbered by bit index; mask 11
            // (binary 1011) gives ports 0, 1 and 3. The long cast keeps shifts of 32 and above
            // correct.
            for (int i = 0;i<64 ;i++ )
            {
                if ((EthMask & ((long)1 << i)) != 0)
                    EthernetPorts.Add(new EthernetPort(this,(uint)i));
            }
        }

        void InitializeEvents()
        {
            // The handler ignores its arguments, so calling it once with nulls sets Name from
            // pName right away.
            pName.ValueChanged +=new EventHandler(pName_ValueChanged);

            pName_ValueChanged(null, null);
        }

        /// <summary>
        /// The serialization constructor wires no events, so this callback, run once the object
        /// graph is restored, subscribes to pName again and refreshes Name.
        /// </summary>
        [OnDeserialized()]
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
            // With online work turned off in the settings, the device is marked Offline and no
            // packet is sent.
            if (!Properties.Settings.Default.WorkOnline)
            {
                Status = DeviceStatus.Offline;
                return;
            }
            // The pinger holds native resources: it is released after each ping.
            using (Ping pingSender = new Ping())
            {
                PingOptions options = new PingOptions() { DontFragment = true };

                // Create a buffer of 32 bytes of data to be transmitted. 
                string data = "01234567890123456789012345678901";
                byte[] buffer = Encoding.ASCII.GetBytes(data);
                // Send blocks the calling thread for up to this many milliseconds.
                int timeout = 500;

                PingReply reply = pingSender.Send(IP, timeout, buffer, options);

                // Any reply other than Success, including a timeout, counts as Disconnected.
                Status = (reply.Status == IPStatus.Success) ? DeviceStatus.Connected : DeviceStatus.Disconnected;
            }
        }


        /// <summary>
        /// Ping sets Status first; the switch then maps it onto each Ethernet port: Offline gives
        /// PowerDown, Connected gives LinkUp with PowerUp, and Disconnected gives LinkDown with
        /// PowerUp. E1 ports are not touched, and any other status leaves the ports as they were.
        /// </summary>
        public virtual void Monitoring()
        {
            Ping();
            switch(Status)
            {
                case DeviceStatus.Offline:
                    foreach(var port in EthernetPorts)
                        port.pStatus.CurrentValue = EthernetStatus.PowerDown;
                    return;

                case DeviceStatus.Connected:
                    foreach (var port in EthernetPorts)
                        port.pStatus.CurrentValue = EthernetStatus.LinkUp | EthernetStatus.PowerUp;
                    return;

                case DeviceStatus.Disconnected:
                    foreach (var port in EthernetPorts)
                        port.pStatus.CurrentValue = EthernetStatus.LinkDown | EthernetStatus.PowerUp;
                    return;
            }
        }
        /// <summary>
        /// Devices are equal when their IP addresses are equal, whatever their names or ports.
        /// Equality and hashing use only the IP, so two devices with the same address count as one
        /// in sets and dictionaries. Keep both methods in step.
        /// </summary>
        public override bool Equals(object obj)
        {
            Device d = obj as Device;
            return (d == null) ? false : IP.Equals(d.IP);
        }
        public override int GetHashCode()
        {
            return IP.GetHashCode();
        }

        #region Serialization
        [System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.Demand, SerializationFormatter = true)]
        protected Device(SerializationInfo info, StreamingContext context)
        {
            // Reads each value under the key GetObjectData writes; Name and Status are not stored,
            // so Name comes back through the OnDeserialized callback and Status starts at its
            // default.
            Position = (Point)info.GetValue("Position", typeof(Point));
            BackgroundImageStream = (MemoryStream)info.GetValue("BackgroundImageStream", typeof(MemoryStream));
            IP = (IPAddress)info.GetValue("IP", typeof(IPAddress));

            pName = (Parameter)info.GetValue("pName", typeof(Parameter));

            RegionName = (string)info.GetValue("RegionName", typeof(string));

            // Typed getters match the long and int written; the port lists are restored as saved,
            // not rebuilt from the mask.
            EthMask = info.GetInt64("EthMask");
            E1Num = info.GetInt32("E1Num");


            EthernetPorts = (List<EthernetPort>)info.GetValue("EthernetPorts", typeof(List<EthernetPort>));
            E1Ports = (List<E1Port>)info.GetValue("E1Ports", typeof(List<E1Port>));

            MonitoringParameters = (List<Parameter>)info.GetValue("MonitoringParameters", typeof(List<Parameter>));
        }

        [System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.Demand, SerializationFormatter = true)]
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
        #endregion
    } 
}
