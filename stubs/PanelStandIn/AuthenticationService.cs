// The alarm panel's stand-in: its authentication port (the logins and logouts of sessions).

using System;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using DevicesSupport.ControlPanel.Protocol;

namespace PanelStandIn
{
    /// <summary>
    /// The authentication port: a SESSION without AUTH logs in with the panel code in CODE and the
    /// services asked for in SERVICES; the answer gives the session id, the status, the ports of the
    /// other services and what the code may do. A SESSION whose AUTH names an open session and that
    /// asks for no service logs that session out.
    /// </summary>
    public class AuthenticationService : TcpService
    {
        private const int RECEIVE_TIMEOUT_MS = 10000;

        private readonly PanelServer m_Server;

        public AuthenticationService(PanelServer server, string address, int port)
            : base("auth", address, port)
        {
            m_Server = server;
        }

        protected override void Serve(TcpClient client)
        {
            client.ReceiveTimeout = RECEIVE_TIMEOUT_MS;
            client.SendTimeout = RECEIVE_TIMEOUT_MS;
            NetworkStream stream = client.GetStream();
            XmlMessageReader reader = new XmlMessageReader(stream);
            string peer = ((IPEndPoint)client.Client.RemoteEndPoint).Address.ToString();

            string xml;
            while ((xml = reader.ReadMessage()) != null)
            {
                SESSION reply = Answer(xml, peer);
                Wire.Send(stream, reply.Serialize());
            }
        }

        public SESSION Answer(string xml, string peer)
        {
            SESSION request;
            try
            {
                request = SESSION.Deserialize(xml);
            }
            catch (Exception)
            {
                return PanelDocuments.SessionResult(new PanelResult(StatusCodes.BAD_REQUEST,
                    "Expected a SESSION document, got " + (XmlMessageReader.RootName(xml) ?? "no document")));
            }

            SERVICES services = request.SERVICES;
            bool monitor = services != null && services.MONITOR == "1";
            bool command = services != null && services.COMMAND == "1";
            bool config = services != null && services.CONFIG == "1";

            if (String.IsNullOrEmpty(request.AUTH))
            {
                return login(request, monitor, command, config, peer);
            }
            return logout(request, monitor || command || config);
        }

        private SESSION login(SESSION request, bool monitor, bool command, bool config, string peer)
        {
            PanelState state = m_Server.State;
            string code = Wire.DecodePanelCode(request.CODE);
            PanelUser user;
            lock (state.SyncRoot)
            {
                user = code == null ? null : state.FindUser(code);
            }
            if (user == null)
            {
                Log.Write("auth: login from " + peer + " refused: wrong panel code");
                return PanelDocuments.SessionResult(new PanelResult(StatusCodes.WRONG_CODE, StatusCodes.WRONG_CODE_TEXT));
            }
            if (!monitor && !command && !config)
            {
                return PanelDocuments.SessionResult(new PanelResult(StatusCodes.BAD_REQUEST, "The login asks for no service"));
            }

            PanelSession session = m_Server.Sessions.Open(user, monitor, command, config, peer);
            string text = "Session " + session.Id + " opened for " + session.ServicesText;
            Log.Write("auth: " + text + " from " + peer);

            SESSION reply = PanelDocuments.SessionResult(new PanelResult(StatusCodes.OK, text));
            reply.SESSION_ID = session.Id;

            reply.PORT = new SESSIONPORT();
            reply.PORT.MON_PORT = (ushort)m_Server.Monitor.Port;
            reply.PORT.CMD_PORT = (ushort)m_Server.Command.Port;
            reply.PORT.CONF_PORT = (ushort)m_Server.Configuration.Port;

            lock (state.SyncRoot)
            {
                reply.PART_ARM = new SESSIONPART_ARM();
                reply.PART_ARM.PART_ID.AddRange(user.Partitions);
                reply.PART_UNARM = new SESSIONPART_UNARM();
                reply.PART_UNARM.PART_ID.AddRange(user.Partitions);
                reply.TOT_ARM = reply.TOT_UNARM = state.MayArmTotal(user);
                reply.TOT_ARMSpecified = reply.TOT_UNARMSpecified = true;
                reply.OUTPUT = new SESSIONOUTPUT();
                reply.OUTPUT.OUTPUT_ID.AddRange(state.Outputs.Select(o => o.Id));
            }
            return reply;
        }

        private SESSION logout(SESSION request, bool asksForService)
        {
            PanelSession session = m_Server.Sessions.Find(request.AUTH);
            if (session == null)
            {
                return PanelDocuments.SessionResult(new PanelResult(StatusCodes.UNKNOWN_SESSION, "No session " + request.AUTH));
            }
            if (asksForService)
            {
                return PanelDocuments.SessionResult(new PanelResult(StatusCodes.BAD_REQUEST,
                    "Session " + session.Id + " is open: a logout asks for no service"));
            }
            if (request.CODE != null && Wire.DecodePanelCode(request.CODE) != session.User.Code)
            {
                return PanelDocuments.SessionResult(new PanelResult(StatusCodes.WRONG_CODE, StatusCodes.WRONG_CODE_TEXT));
            }

            m_Server.Sessions.Close(session.Id);
            string text = "Session " + session.Id + " closed";
            Log.Write("auth: " + text);
            return PanelDocuments.SessionResult(new PanelResult(StatusCodes.OK, text));
        }
    }
}
