/*
 * SFP port of a Mux that can only be linked to another SFP port. Linking copies the peer's IP and
 * number into the destination fields and raises a state change. Serialization is left to the base
 * class, and the event-setup hook runs after deserialization.
 */
using System;
using System.Runtime.Serialization;
using System.Security.Permissions;

namespace QUASAREN
{
    [Serializable]
    class SFPPort : MuxEthernetPort
    {
        public SFPPort(Mux device, uint number) : base(device, PortType.SFP, number)
        {
        }
        private void InitializeEvents()
        {
        }
        /// <summary>
        /// A non-SFP peer is rejected with an exception before any field changes.
        /// </summary>
        public override void ConnectTo(Port port)
        {
            if (port.Type == PortType.SFP)
            {
                destinationIp = port.IP;
                destinationPort = (int)port.Number;
                OnStateChanged();
            }
            else
            {
                throw new Exception("Port`s type not equivalent");
            }
        }

        [SecurityPermissionAttribute(SecurityAction.Demand, SerializationFormatter = true)]
        protected SFPPort(SerializationInfo info, StreamingContext context) : base(info, context) { }

        [SecurityPermissionAttribute(SecurityAction.Demand, SerializationFormatter = true)]
        public override void GetObjectData(SerializationInfo info, StreamingContext context)
        {
            base.GetObjectData(info, context);
        }

        /// <summary>
        /// Runs once deserialization of the object graph completes.
        /// </summary>
        [OnDeserialized()]
        private void InitializeEvents(StreamingContext context)
        {
            InitializeEvents();
        }
    }
}
