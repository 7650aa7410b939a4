// The alarm panel's stand-in: one listening port, serving each connection on its own thread.

using System;
using System.Collections.Generic;
using System.Net;
using System.Net.Sockets;
using System.Threading;

namespace PanelStandIn
{
    /// <summary>
    /// One listening port of the panel: accepts connections and serves each on its own thread.
    /// </summary>
    public abstract class TcpService
    {
        private readonly string m_Name;
        private readonly IPAddress m_Address;
        private readonly int m_RequestedPort;
        private TcpListener m_Listener;
        private readonly List<TcpClient> m_Clients = new List<TcpClient>();
        private volatile bool m_Stopping;

        protected TcpService(string name, string address, int port)
        {
            m_Name = name;
            m_Address = IPAddress.Parse(address);
            m_RequestedPort = port;
        }

        public string Name { get { return m_Name; } }

        /// <summary>The port in use, known once started (the system's choice when 0 was asked).</summary>
        public int Port { get; private set; }

        public void Start()
        {
            m_Listener = new TcpListener(m_Address, m_RequestedPort);
            m_Listener.Start();
            Port = ((IPEndPoint)m_Listener.LocalEndpoint).Port;
            Thread thread = new Thread(acceptLoop);
            thread.IsBackground = true;
            thread.Name = m_Name + " accept";
            thread.Start();
        }

        public void Stop()
        {
            m_Stopping = true;
            if (m_Listener != null)
            {
                m_Listener.Stop();
            }
            lock (m_Clients)
            {
                foreach (TcpClient client in m_Clients)
                {
                    client.Close();
                }
                m_Clients.Clear();
            }
        }

        private void acceptLoop()
        {
            while (!m_Stopping)
            {
                TcpClient client;
                try
                {
                    client = m_Listener.AcceptTcpClient();
                }
                catch (Exception e)
                {
                    if (!m_Stopping)
                    {
                        Log.Write(m_Name + ": accept failed: " + e.Message);
                    }
                    return;
                }
                lock (m_Clients)
                {
                    m_Clients.Add(client);
                }
                Thread thread = new Thread(() => serveClient(client));
                thread.IsBackground = true;
                thread.Name = m_Name + " client";
                thread.Start();
            }
        }

        private void serveClient(TcpClient client)
        {
            string peer = "?";
            try
            {
                peer = client.Client.RemoteEndPoint.ToString();
                Log.Write(m_Name + ": connection from " + peer);
                Serve(client);
            }
            catch (Exception e)
            {
                if (!m_Stopping)
                {
                    Log.Write(m_Name + ": connection from " + peer + " ended: " + e.GetType().Name + ": " + e.Message);
                }
            }
            finally
            {
                client.Close();
                lock (m_Clients)
                {
                    m_Clients.Remove(client);
                }
                Log.Write(m_Name + ": connection from " + peer + " closed");
            }
        }

        /// <summary>Serves one connection; the connection is closed when this returns.</summary>
        protected abstract void Serve(TcpClient client);
    }
}
