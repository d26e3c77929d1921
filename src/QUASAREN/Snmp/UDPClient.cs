/*
 * Extends UdpClient with a blocking send-then-receive call and with properties that read and write
 * options on the underlying Socket.
 */
using System;
using System.Net;
using System.Net.Sockets;

namespace QUASAREN.Snmp
{
    public class UDPClient : UdpClient
    {
        public UDPClient()
        {
        }

        public UDPClient(int port) : base(port)
        {
        }

        public UDPClient(IPEndPoint localEP) : base(localEP)
        {
        }

        /// <summary>
        /// Returns null without sending when either argument is null. Otherwise it sends the whole
        /// buffer and blocks in Receive until a datagram arrives or ReceiveTimeout elapses, which
        /// raises SocketException. remoteEP comes back as the sender, which is not checked against
        /// destEP.
        /// </summary>
        public byte[] SendReceive(byte[] dgram, IPEndPoint destEP, ref IPEndPoint remoteEP)
        {
            if (dgram == null || destEP == null)
                return null;
            Send(dgram, dgram.Length, destEP);
            return Receive(ref remoteEP);
        }

        public bool ReuseAddress
        {
            // The option comes back as an int, so any nonzero value reads as true. The setter
            // writes 1 or 0.
            get { return Convert.ToBoolean(Client.GetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress)); }
            set { Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, Convert.ToInt32(value)); }
        }

        public int ReceiveTimeout
        {
            get { return (int)Client.GetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReceiveTimeout); }
            set
            {
                // Negative values are raised to 0, and 0 means no timeout, so a value of -5 makes
                // receives wait indefinitely.
                if (value < 0) value = 0;
                Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReceiveTimeout, value);
            }
        }

        public int SendTimeout
        {
            get { return (int)Client.GetSocketOption(SocketOptionLevel.Socket, SocketOptionName.SendTimeout); }
            set
            {
                // Same clamp as ReceiveTimeout: a value of 0 means sends never time out.
                if (value < 0) value = 0;
                Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.SendTimeout, value);
            }
        }

        public Socket Socket
        {
            get { return Client; }
            set
            {
                if (value == null) throw new ArgumentNullException("Socket", "Socket is null.");
                Client = value;
            }
        }

        public bool Connected { get { return Socket.Connected; } }
        public bool IsActive { get { return Active; } }
        public IPEndPoint RemoteIPEndPoint { get { return (IPEndPoint)Socket.RemoteEndPoint; } }
        public IPEndPoint LocalIPEndPoint { get { return (IPEndPoint)Socket.LocalEndPoint; } }
    }
}
