// The alarm panel's stand-in: its monitor port, which pushes the panel's status and events.

using System;
using System.Collections.Generic;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using DevicesSupport.ControlPanel.Protocol;

namespace PanelStandIn
{
    /// <summary>
    /// The monitor port. A connection starts with a SESSION whose AUTH is a session opened for
    /// MONITOR; the panel then sends its STATUS at once, and after each change of its state the EVENT
    /// of the operation (when an arm or disarm made the change) and the new STATUS. The connection
    /// stays open until the caller closes it or its session is logged out.
    /// </summary>
    public class MonitorService : TcpService
    {
        private const int FIRST_MESSAGE_TIMEOUT_MS = 10000;
        private const int SEND_TIMEOUT_MS = 5000;

        private readonly PanelServer m_Server;
        private readonly List<MonitorConnection> m_Connections = new List<MonitorConnection>();

        private class MonitorConnection : IDisposable
        {
            public TcpClient Client;
            public NetworkStream Stream;
            public PanelSession Session;

            public void Dispose()
            {
                Client.Close();
            }
        }

        public MonitorService(PanelServer server, string address, int port)
            : base("monitor", address, port)
        {
            m_Server = server;
            m_Server.State.Changed += onStateChanged;
        }

        protected override void Serve(TcpClient client)
        {
            client.ReceiveTimeout = FIRST_MESSAGE_TIMEOUT_MS;
            client.SendTimeout = SEND_TIMEOUT_MS;
            NetworkStream stream = client.GetStream();
            XmlMessageReader reader = new XmlMessageReader(stream);

            string xml = reader.ReadMessage();
            if (xml == null)
            {
                return;
            }
            SESSION auth = null;
            try
            {
                auth = SESSION.Deserialize(xml);
            }
            catch (Exception)
            {
            }
            PanelSession session = auth == null ? null : m_Server.Sessions.Find(auth.AUTH);
            if (session == null || !session.Monitor)
            {
                string text = auth == null ? "Expected a SESSION document" : "No monitor session " + auth.AUTH;
                Log.Write("monitor: refused: " + text);
                Wire.Send(stream, PanelDocuments.Result(new PanelResult(StatusCodes.UNKNOWN_SESSION, text), null).Serialize());
                return;
            }

            MonitorConnection connection = new MonitorConnection { Client = client, Stream = stream, Session = session };
            session.Attach(connection);
            PanelState state = m_Server.State;
            try
            {
                // Registered and first served under the state's lock, so that no change is pushed
                // before this first STATUS, nor lost between them.
                lock (state.SyncRoot)
                {
                    lock (m_Connections)
                    {
                        m_Connections.Add(connection);
                    }
                    Log.Write("monitor: session " + session.Id + " monitoring");
                    send(connection, PanelDocuments.Status(state, m_Server.Address).Serialize());
                }

                // The caller sends nothing more: wait for it to close.
                client.ReceiveTimeout = 0;
                while ((xml = reader.ReadMessage()) != null)
                {
                    Log.Write("monitor: ignored a " + XmlMessageReader.RootName(xml) + " document");
                }
            }
            finally
            {
                lock (m_Connections)
                {
                    m_Connections.Remove(connection);
                }
                session.Detach(connection);
            }
        }

        /// <summary>Sends the STATUS to every monitor connection (the REFRESH command). Returns how many.</summary>
        public int PushStatus()
        {
            PanelState state = m_Server.State;
            lock (state.SyncRoot)
            {
                return pushToAll(new[] { PanelDocuments.Status(state, m_Server.Address).Serialize() });
            }
        }

        // Called holding state.SyncRoot.
        private void onStateChanged(object sender, PanelChangedEventArgs change)
        {
            List<string> documents = new List<string>();
            if (change.Operation != null)
            {
                documents.Add(PanelDocuments.Event(change.Operation).Serialize());
            }
            documents.Add(PanelDocuments.Status(m_Server.State, m_Server.Address).Serialize());
            int count = pushToAll(documents);
            Log.Write("monitor: pushed " + documents.Count + " document(s) to " + count + " connection(s)");
        }

        private int pushToAll(IEnumerable<string> documents)
        {
            List<MonitorConnection> connections;
            lock (m_Connections)
            {
                connections = m_Connections.ToList();
            }
            int sent = 0;
            foreach (MonitorConnection connection in connections)
            {
                bool ok = true;
                foreach (string document in documents)
                {
                    ok = ok && send(connection, document);
                }
                if (ok) sent++;
            }
            return sent;
        }

        private bool send(MonitorConnection connection, string document)
        {
            try
            {
                Wire.Send(connection.Stream, document);
                return true;
            }
            catch (Exception e)
            {
                Log.Write("monitor: session " + connection.Session.Id + ": cannot send: " + e.Message);
                connection.Dispose();
                return false;
            }
        }
    }
}
