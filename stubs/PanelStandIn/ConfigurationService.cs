// The alarm panel's stand-in: its configuration port, which hands each session to a handler.

using System;
using System.Net.Sockets;
using DevicesSupport.ControlPanel.Protocol;

namespace PanelStandIn
{
    /// <summary>
    /// The configuration port. A connection starts with a SESSION whose AUTH is a session opened for
    /// CONFIG (ControlPanelSession sends it, then hands the socket to its caller, the panel driver).
    /// Everything after that document belongs to the driver's exchange: the connection is handed,
    /// with any bytes already received after the SESSION, to a new ConfigurationHandler.
    /// </summary>
    public class ConfigurationService : TcpService
    {
        private const int FIRST_MESSAGE_TIMEOUT_MS = 10000;

        private readonly PanelServer m_Server;

        public ConfigurationService(PanelServer server, string address, int port)
            : base("config", address, port)
        {
            m_Server = server;
        }

        protected override void Serve(TcpClient client)
        {
            client.ReceiveTimeout = FIRST_MESSAGE_TIMEOUT_MS;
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
            if (session == null || !session.Config)
            {
                // ControlPanelSession reads nothing here, and the driver's exchange must not start:
                // the connection is closed.
                Log.Write("config: refused: " + (auth == null ? "expected a SESSION document" : "no configuration session " + auth.AUTH));
                return;
            }

            client.ReceiveTimeout = 0;
            ConfigurationConnection connection = new ConfigurationConnection(
                new PrefixedStream(reader.TakeBuffered(), stream), session,
                "tcp " + client.Client.RemoteEndPoint, client);
            session.Attach(connection);
            Log.Write("config: session " + session.Id + ": exchange starts");
            try
            {
                // The hook: the configuration exchange itself is the handler's.
                new ConfigurationHandler(m_Server.State, m_Server.Settings).Serve(connection);
            }
            finally
            {
                session.Detach(connection);
                Log.Write("config: session " + session.Id + ": exchange ends");
            }
        }
    }
}
