using System;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Threading;

namespace QUASAREN.Snmp
{
    /// <summary>
    /// SNMPv1 manager: requests to UDP 161 of one agent, or the trap listener on UDP 162.
    /// </summary>
    public class ManagerSession
    {
        /// <summary>Community of every request</summary>
        public const string Community = "public";

        /// <summary>Wait for a reply, in milliseconds</summary>
        public const int Timeout = 1000;

        private static int requestId;

        private readonly UDPClient udp;
        private readonly IPEndPoint agent;

        /// <summary>Session for requests to the agent's UDP port 161.</summary>
        public ManagerSession(IPAddress agent)
        {
            this.agent = new IPEndPoint(agent, 161);
            udp = new UDPClient();
            // Scanning sends to the broadcast address.
            udp.EnableBroadcast = true;
            udp.ReceiveTimeout = Timeout;
        }

        /// <summary>Session that receives traps on UDP port 162.</summary>
        public ManagerSession()
        {
            try
            {
                udp = new UDPClient(162);
            }
            catch (SocketException)
            {
                throw new Exception("UDP port busy") { Source = "Snmp Manager session" };
            }
        }

        public Universal VarBind(uint[] oid, Universal value)
        {
            return new Universal(new Universal[] { new Universal(oid, typeof(uint[])), value }, typeof(Universal[]));
        }

        /// <summary>
        /// Sends the varbinds in a GetRequest (Read) or a SetRequest (Write, ReadWrite) and returns
        /// the reply PDU's fields: request-id, error-status, error-index, varbinds. Null when no
        /// reply comes in time or the reply can't be read.
        /// </summary>
        public Universal[] SetGetPDU(Universal[] varbinds, Rights rights)
        {
            int id = Interlocked.Increment(ref requestId);
            Universal pdu = new Universal(rights == Rights.Read ? SnmpType.GetRequestPDU : SnmpType.SetRequestPDU,
                new Universal[] { new Universal(id, typeof(int)), new Universal(0, typeof(int)), new Universal(0, typeof(int)), new Universal(varbinds, typeof(Universal[])) });
            Universal message = new Universal(new Universal[] { new Universal(0, typeof(int)), new Universal(Community, typeof(string)), pdu }, typeof(Universal[]));
            try
            {
                IPEndPoint remote = null;
                byte[] reply = udp.SendReceive(message.Encode(), agent, ref remote);
                for (; ; )
                {
                    Universal r = Universal.Decode(new MemoryStream(reply))[2];
                    // A late reply to an earlier request is skipped.
                    if (r.Tag == SnmpType.GetResponsePDU && Convert.ToInt32(r[0].Value) == id)
                        return (Universal[])r.Value;
                    reply = udp.Receive(ref remote);
                }
            }
            catch (Exception)
            {
                return null;
            }
        }

        /// <summary>
        /// Waits for the next datagram on port 162; returns its Trap-PDU (enterprise, agent-addr,
        /// generic-trap, specific-trap, time-stamp, varbinds), or null when it is not one.
        /// </summary>
        public Universal GetTrap()
        {
            try
            {
                IPEndPoint remote = null;
                Universal pdu = Universal.Decode(new MemoryStream(udp.Receive(ref remote)))[2];
                return pdu.Tag == SnmpType.TrapPDU ? pdu : null;
            }
            catch (Exception)
            {
                return null;
            }
        }
    }
}
