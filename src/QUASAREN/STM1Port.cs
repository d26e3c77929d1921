using System;
using System.Runtime.Serialization;
using System.Net;
using System.Collections.Generic;
using QUASAREN.ValueConvertors;
using System.Security.Permissions;

namespace QUASAREN
{
    /// <summary>
    /// Класс STM-1 порта.
    /// </summary>
    [Serializable()]
    public class STM1Port : Port
    {
        /// <summary>
        /// Соотношение порт - блок - объединитель для формата структуры STM-1.
        /// </summary>
        public const int STM1Struct_AU = 3;
        /// <summary>
        /// Соотношение порт - блок - объединитель для формата структуры STM-1.
        /// </summary>
        public const int STM1Struct_TUG = 7;
        /// <summary>
        /// Соотношение порт - блок - объединитель для формата структуры STM-1.
        /// </summary>
        public const int STM1Struct_TU = 3;
        /// <summary>
        /// Максимально возможное количество E1 портов.
        /// </summary>
        public const int MaxE1Ports = 63;

        /// <summary>
        /// IP-Адрес устройства к которому подключен порт, либо 0.0.0.0 в случае, если порт не подключен.
        /// </summary>
        protected IPAddress destinationIp;
        /// <summary>
        /// Номер порта устройства к которому подключен порт, либо -1 в случае, если порт не подключен.
        /// </summary>
        protected int destinationPort;

        /// <summary>
        /// Получить список параметров статуса.
        /// </summary>
        public List<Parameter> StatusParameters { get; private set; }
        /// <summary>
        /// Получить список E1 портов.
        /// </summary>
        public List<E1Port> Ports { get; private set; }

        /// <summary>
        /// IP-Адрес устройства к которому подключен порт.
        /// </summary>
        public override IPAddress DestinationIP
        {
            get { return destinationIp; }
        }

        /// <summary>
        /// Номер порта устройства к которому подключен порт.
        /// </summary>
        public override int DestinationPort
        {
            get { return destinationPort; }
        }

        /// <summary>
        /// Default-конструктор.
        /// </summary>
        public STM1Port(Mux device, uint number, List<E1Port> E1Ports)
            : base(device, PortType.STM1, number)
        {
            this.Ports = new List<E1Port>();

            uint[] oid = new uint[] { 1, 3, 6, 1, 4, 1, 18, 2, 2, 1, 37, 0 };
            oid[11] = (number + 1);
            pStatus = new Parameter("pEthernetStatus", typeof(int), oid, Convertors.EthernetStatusConverter);

            this.InitializeEvents();

            foreach (E1Port port in E1Ports)
            {
                if (port.Number >= number * MaxE1Ports && port.Number < (number + 1) * MaxE1Ports)
                    this.Ports.Add(port);
            }
        }

        /// <summary>
        /// Подключение порта к порта на другом устройстве.
        /// </summary>
        public override void ConnectTo(Port port)
        {
            if (port.Type == PortType.STM1)
            {
                destinationIp = port.IP;
                destinationPort = (int)port.Number;
            }
            else
                throw new Exception("Port`s type not equivalent");
            OnStateChanged();
        }

        /// <summary>
        /// Получить состояние порта.
        /// </summary>
        protected override void OnStatusChanged()
        {
            LinkStatus ls = LinkStatus.Ethernet;

            if (Device.Status != default(DeviceStatus) && Convert.ToBoolean((EthernetStatus)pStatus.CurrentValue & EthernetStatus.PowerUp))
            {
                if (Convert.ToBoolean((EthernetStatus)pStatus.CurrentValue & EthernetStatus.LinkDown))
                    ls |= LinkStatus.Errors;
                else
                    ls |= LinkStatus.NoErrors;
            }
            else
                ls |= LinkStatus.LinkDown;

            LinkStatus = ls;
        }

        private void InitializeEvents()
        {
            pStatus.ValueChanged += (sender, e) =>
            {
                OnStatusChanged();
            };
        }

        #region ISerializable

        /// <summary>
        /// Инициализация нового экземпляра класса <see cref="STM1Port"/> с заданными параметрами.
        /// </summary>
        /// <param name="info">Информация, хранящаяся по ключу в <see cref="SerializationInfo">SerializationInfo</see>.</param>
        /// <param name="context">Контекст.</param>
        [SecurityPermission(SecurityAction.Demand, SerializationFormatter = true)]
        protected STM1Port(SerializationInfo info, StreamingContext context)
            : base(info, context)
        {
            destinationIp = (IPAddress)info.GetValue("destinationIp", typeof(IPAddress));
            destinationPort = info.GetInt32("destinationPort");
            StatusParameters = (List<Parameter>)info.GetValue("StatusParameters", typeof(List<Parameter>));
            Ports = (List<E1Port>)info.GetValue("Ports", typeof(List<E1Port>));
        }

        /// <summary>
        /// Запись данных о <see cref="STM1Port"/>, необходимых для этого объекта <see cref="SerializationInfo">SerializationInfo</see>.
        /// </summary>
        /// <param name="info">Информация, хранящаяся по ключу в <see cref="SerializationInfo">SerializationInfo</see>.</param>
        /// <param name="context">Контекст.</param>
        [SecurityPermission(SecurityAction.Demand, SerializationFormatter = true)]
        public override void GetObjectData(SerializationInfo info, StreamingContext context)
        {
            base.GetObjectData(info, context);
            info.AddValue("destinationIp", destinationIp);
            info.AddValue("destinationPort", destinationPort);
            info.AddValue("StatusParameters", StatusParameters);
            info.AddValue("Ports", Ports);
        }

        [OnDeserialized()]
        private void InitializeEvents(StreamingContext context)
        {
            InitializeEvents();
        }
        #endregion
    }
}
