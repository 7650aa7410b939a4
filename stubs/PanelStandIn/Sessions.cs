// The alarm panel's stand-in: the sessions opened by logins, and their registry.

using System;
using System.Collections.Generic;
using System.Linq;
using System.Security.Cryptography;

namespace PanelStandIn
{
    /// <summary>
    /// A session opened by a login on the authentication port: the code that opened it, the services
    /// it asked for, and the monitor, command and configuration connections that it authorizes.
    /// </summary>
    public class PanelSession
    {
        private readonly List<IDisposable> m_Connections = new List<IDisposable>();

        public PanelSession(string id, PanelUser user, bool monitor, bool command, bool config, string clientAddress)
        {
            Id = id;
            User = user;
            Monitor = monitor;
            Command = command;
            Config = config;
            ClientAddress = clientAddress;
        }

        public string Id { get; private set; }
        public PanelUser User { get; private set; }
        public bool Monitor { get; private set; }
        public bool Command { get; private set; }
        public bool Config { get; private set; }

        /// <summary>The address the login came from.</summary>
        public string ClientAddress { get; private set; }

        public string ServicesText
        {
            get
            {
                List<string> names = new List<string>();
                if (Monitor) names.Add("MONITOR");
                if (Command) names.Add("COMMAND");
                if (Config) names.Add("CONFIG");
                return String.Join(", ", names);
            }
        }

        /// <summary>Ties a connection to the session, so that the logout closes it.</summary>
        public void Attach(IDisposable connection)
        {
            lock (m_Connections)
            {
                m_Connections.Add(connection);
            }
        }

        public void Detach(IDisposable connection)
        {
            lock (m_Connections)
            {
                m_Connections.Remove(connection);
            }
        }

        public void CloseConnections()
        {
            List<IDisposable> connections;
            lock (m_Connections)
            {
                connections = m_Connections.ToList();
                m_Connections.Clear();
            }
            foreach (IDisposable connection in connections)
            {
                try
                {
                    connection.Dispose();
                }
                catch (Exception)
                {
                    // Already closed by the other side.
                }
            }
        }
    }

    /// <summary>The open sessions, by id.</summary>
    public class SessionRegistry
    {
        private readonly Dictionary<string, PanelSession> m_Sessions = new Dictionary<string, PanelSession>();
        private readonly RandomNumberGenerator m_Random = RandomNumberGenerator.Create();

        public PanelSession Open(PanelUser user, bool monitor, bool command, bool config, string clientAddress)
        {
            lock (m_Sessions)
            {
                string id;
                do
                {
                    byte[] bytes = new byte[4];
                    m_Random.GetBytes(bytes);
                    id = BitConverter.ToString(bytes).Replace("-", "");
                }
                while (m_Sessions.ContainsKey(id));

                PanelSession session = new PanelSession(id, user, monitor, command, config, clientAddress);
                m_Sessions.Add(id, session);
                return session;
            }
        }

        /// <summary>The open session with this id, or null.</summary>
        public PanelSession Find(string id)
        {
            if (String.IsNullOrEmpty(id))
            {
                return null;
            }
            lock (m_Sessions)
            {
                PanelSession session;
                return m_Sessions.TryGetValue(id, out session) ? session : null;
            }
        }

        /// <summary>Ends a session and closes its connections. False when there was no such session.</summary>
        public bool Close(string id)
        {
            PanelSession session;
            lock (m_Sessions)
            {
                if (id == null || !m_Sessions.TryGetValue(id, out session))
                {
                    return false;
                }
                m_Sessions.Remove(id);
            }
            session.CloseConnections();
            return true;
        }

        public int Count
        {
            get
            {
                lock (m_Sessions)
                {
                    return m_Sessions.Count;
                }
            }
        }

        public void CloseAll()
        {
            List<string> ids;
            lock (m_Sessions)
            {
                ids = m_Sessions.Keys.ToList();
            }
            foreach (string id in ids)
            {
                Close(id);
            }
        }
    }
}
