// The alarm panel's stand-in: its command port (arm, disarm and refresh in an area).

using System;
using System.Net.Sockets;
using DevicesSupport.ControlPanel.Protocol;

namespace PanelStandIn
{
    /// <summary>
    /// The command port. Each COMMAND carries in AUTH a session opened for COMMAND, and an
    /// OPERATION: TOTAL_USE or PARTIAL_USE with OPERATION_STATUS ON (arm) or OFF (disarm) in an
    /// AREA, or REFRESH (send the status to the monitors). Each is answered with a STATUS.
    /// </summary>
    public class CommandService : TcpService
    {
        private const int SEND_TIMEOUT_MS = 5000;

        private readonly PanelServer m_Server;

        public CommandService(PanelServer server, string address, int port)
            : base("command", address, port)
        {
            m_Server = server;
        }

        private class CommandConnection : IDisposable
        {
            public TcpClient Client;

            public void Dispose()
            {
                Client.Close();
            }
        }

        protected override void Serve(TcpClient client)
        {
            client.SendTimeout = SEND_TIMEOUT_MS;
            NetworkStream stream = client.GetStream();
            XmlMessageReader reader = new XmlMessageReader(stream);
            CommandConnection connection = new CommandConnection { Client = client };
            PanelSession attached = null;

            try
            {
                string xml;
                while ((xml = reader.ReadMessage()) != null)
                {
                    PanelSession session;
                    STATUS reply = Answer(xml, out session);
                    if (session != null && session != attached)
                    {
                        // The logout of the session closes this connection.
                        if (attached != null) attached.Detach(connection);
                        session.Attach(connection);
                        attached = session;
                    }
                    Wire.Send(stream, reply.Serialize());
                }
            }
            finally
            {
                if (attached != null) attached.Detach(connection);
            }
        }

        public STATUS Answer(string xml, out PanelSession session)
        {
            session = null;
            COMMAND command;
            try
            {
                command = COMMAND.Deserialize(xml);
            }
            catch (Exception)
            {
                return PanelDocuments.Result(new PanelResult(StatusCodes.BAD_REQUEST,
                    "Expected a COMMAND document, got " + (XmlMessageReader.RootName(xml) ?? "no document")), null);
            }

            // The answer comes from the device the command was sent to.
            FROM from = command.TO ?? new FROM { ADDRESS = m_Server.Address, DEVICE_TYPE = FROMDEVICE_TYPE.FR_MPE_ML_BUS };

            session = m_Server.Sessions.Find(command.AUTH);
            if (session == null || !session.Command)
            {
                session = null;
                return PanelDocuments.Result(new PanelResult(StatusCodes.UNKNOWN_SESSION, "No command session " + command.AUTH), from);
            }

            PanelResult result = execute(session, command.OPERATION);
            Log.Write("command: session " + session.Id + ": " + result.Code + " " + result.Text);
            return PanelDocuments.Result(result, from);
        }

        private PanelResult execute(PanelSession session, OPERATION operation)
        {
            if (operation == null)
            {
                return new PanelResult(StatusCodes.BAD_REQUEST, "The command has no OPERATION");
            }
            switch (operation.TYPE)
            {
                case OPERATIONTYPE.REFRESH:
                    int count = m_Server.Monitor.PushStatus();
                    return new PanelResult(StatusCodes.OK, "Status sent to " + count + " monitor connection(s)");

                case OPERATIONTYPE.TOTAL_USE:
                case OPERATIONTYPE.PARTIAL_USE:
                    if (!operation.OPERATION_STATUSSpecified)
                    {
                        return new PanelResult(StatusCodes.BAD_REQUEST, operation.TYPE + " needs OPERATION_STATUS ON or OFF");
                    }
                    if (operation.AREA == null)
                    {
                        return new PanelResult(StatusCodes.BAD_REQUEST, operation.TYPE + " names no AREA");
                    }
                    return m_Server.State.Arm(session.User, operation.AREA.NUMBER,
                        operation.TYPE == OPERATIONTYPE.TOTAL_USE,
                        operation.OPERATION_STATUS == OPERATIONOPERATION_STATUS.ON);

                default:
                    return new PanelResult(StatusCodes.BAD_REQUEST, "Unknown operation " + operation.TYPE);
            }
        }
    }
}
