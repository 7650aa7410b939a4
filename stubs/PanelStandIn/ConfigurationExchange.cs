// The alarm panel's stand-in: its side of the panel driver's configuration exchange.

using System;
using System.IO;
using System.Linq;
using System.Text;
using System.Threading;
using Pelromex;

namespace PanelStandIn
{
    /// <summary>
    /// The panel's side of the driver's exchange, in the frames of CE64TFrame (012, the same file):
    /// a session opened with a code ('A'), reads ('U') and writes ('D') of the configuration blocks,
    /// the monitor's poll ('M'), the session's close ('C'). Every answer comes from PanelState.
    /// </summary>
    public partial class ConfigurationHandler
    {
        /// <summary>How many connections hold an open session: a second one is refused (answer 3).</summary>
        private static int s_OpenSessions;

        private PanelUser m_User;
        private byte m_SessionType;

        private void Exchange(ConfigurationConnection connection)
        {
            Stream stream = connection.Stream;
            try
            {
                while (true)
                {
                    byte type;
                    byte[] request;
                    try
                    {
                        request = CE64TFrame.Read(stream.ReadByte, out type);
                    }
                    catch (EndOfStreamException)
                    {
                        return;
                    }
                    catch (InvalidDataException e)
                    {
                        Log.Write("config: " + connection.Description + ": " + e.Message + ", frame dropped");
                        continue;
                    }
                    byte[] reply = Answer(type, request, connection);
                    byte[] frame = CE64TFrame.Build(CE64TFrame.ReplyType(type), reply);
                    stream.Write(frame, 0, frame.Length);
                    stream.Flush();
                }
            }
            catch (IOException e)
            {
                Log.Write("config: " + connection.Description + ": " + e.Message);
            }
            catch (ObjectDisposedException)
            {
            }
            finally
            {
                CloseSession();
            }
        }

        private byte[] Answer(byte type, byte[] request, ConfigurationConnection connection)
        {
            switch (type)
            {
                case CE64TFrame.OPEN:
                    return OpenSession(request, connection);
                case CE64TFrame.CLOSE:
                    CloseSession();
                    return new byte[] { 0 };
                case CE64TFrame.UPLOAD:
                    return Read(request.Skip(1).ToArray(), request.FirstOrDefault());
                case CE64TFrame.DOWNLOAD:
                    return Write(request.Skip(1).ToArray(), request.FirstOrDefault());
                case CE64TFrame.MONITOR:
                    return m_User == null ? new byte[0] : CE64TFrame.MonitorEntries(m_State.MonitorEntries());
                default:
                    Log.Write("config: unknown frame type " + type);
                    return new byte[] { CE64TFrame.ST_BAD_PARAMETER };
            }
        }

        /// <summary>
        /// [user type][session type][code]: 0 when the code is one of the panel's, 1 when it is
        /// not, 2 for a session type other than 0 to 2, 3 when another connection holds a session.
        /// The reply adds the panel's model and what it has to tell (O_CRC_REQ once opened).
        /// </summary>
        private byte[] OpenSession(byte[] request, ConfigurationConnection connection)
        {
            if (request.Length < 2) return new byte[] { 2, 0, 0 };
            string code = Encoding.ASCII.GetString(request, 2, request.Length - 2).Replace("\0", "").Trim();
            byte answer;
            PanelUser user;
            lock (m_State.SyncRoot)
            {
                user = m_State.FindUser(code);
            }
            // 003 reads a refusal one higher on a model past 2 (a wrong code 2, a session not allowed 3).
            byte shift = (byte)(m_State.Model > 2 ? 1 : 0);
            if (user == null)
            {
                answer = (byte)(1 + shift);
                m_State.AddEvent(PanelEvent.SYSTEM_AREA, PanelEvent.EV_WRONG_CODE, request[1], 0);
            }
            else if (request[1] > 2)
            {
                answer = (byte)(2 + shift);
            }
            else if (m_User == null && Interlocked.Increment(ref s_OpenSessions) > 1)
            {
                Interlocked.Decrement(ref s_OpenSessions);
                answer = 3;
            }
            else
            {
                answer = 0;
                m_User = user;
                m_SessionType = request[1];
                m_State.AddEvent(PanelEvent.SYSTEM_AREA, PanelEvent.EV_SESSION_OPENED, (byte)m_State.Users.IndexOf(user), request[0]);
                // The CRC is ready when a session opens (after a start, or a send whose link dropped
                // before its end): 003 drops the info of the session before (Login) and a CE64 send
                // with the plant open waits for this one (IniziaInvioCompleto, 3 or 114).
                m_State.Info = PanelState.O_CRC_REQ;
            }
            Log.Write("config: " + connection.Description + ": session " + (new[] { "programming", "keypad", "monitor" }.ElementAtOrDefault(request[1]) ?? request[1].ToString())
                + (answer == 0 ? " opened" : " refused (" + answer + ")"));
            return new byte[] { answer, m_State.Model, m_State.Info };
        }

        private void CloseSession()
        {
            if (m_User != null)
            {
                m_User = null;
                Interlocked.Decrement(ref s_OpenSessions);
            }
        }

        /// <summary>
        /// The driver's 8-byte request: the opcode, then Par1..Par5, for the module at address
        /// module (see PanelModules). The reply is [status][info] and the record.
        /// </summary>
        private byte[] Read(byte[] request, byte module)
        {
            if (m_User == null) return Status(CE64TFrame.ST_NO_SESSION);
            if (request.Length < 1) return Status(CE64TFrame.ST_BAD_PARAMETER);
            byte[] p = new byte[7];
            Array.Copy(request, 1, p, 0, Math.Min(7, request.Length - 1));
            byte opcode = request[0];
            byte[] data;
            switch (opcode)
            {
                case PanelState.O_MEM_EV_100:
                    data = m_State.EventPage(p[0]);
                    break;
                case PanelState.O_MEM_EV:
                    data = m_State.EventGroup(p[0]);
                    break;
                case PanelState.O_STATO_KEYB:
                    data = m_State.KeypadStatus(p[0]);
                    break;
                case PanelState.O_COM_LIN_ALL:
                    data = m_State.LineStatus();
                    break;
                case PanelState.O_CRC_REQ:
                    data = m_State.Crc(PanelState.L_CRC_REQ);
                    break;
                case PanelState.O_CRC_REQ_B:
                    // A CE64 fills no section of the new protocol's: 003's monitor compares this
                    // answer with the CRC its read of a CE64 kept (O_CRC_REQ), so that is the answer.
                    data = m_State.Crc(m_State.OldProtocol ? PanelState.L_CRC_REQ : PanelState.L_CRC_REQ_B, module);
                    break;
                case PanelState.O_SW_VERSION:
                    data = m_State.Version(2);
                    break;
                case PanelState.O_SW_VERSION_B:
                    data = m_State.Version(8);
                    break;
                default:
                    BlockKind kind = PanelState.FindBlock(opcode);
                    if (kind == null)
                    {
                        Log.Write("config: read of unknown opcode " + opcode);
                        return Status(CE64TFrame.ST_UNKNOWN_OPCODE);
                    }
                    data = m_State.ReadBlock(kind, p, module);
                    break;
            }
            byte[] reply = new byte[2 + data.Length];
            reply[0] = CE64TFrame.ST_OK;
            reply[1] = m_State.Info;
            Array.Copy(data, 0, reply, 2, data.Length);
            return reply;
        }

        /// <summary>[opcode][record], as 003 wrote the file, for the module at address module. The reply is [status][info].</summary>
        private byte[] Write(byte[] request, byte module)
        {
            if (m_User == null) return Status(CE64TFrame.ST_NO_SESSION);
            if (request.Length < 1) return Status(CE64TFrame.ST_BAD_PARAMETER);
            byte opcode = request[0];
            byte[] record = request.Skip(1).ToArray();
            switch (opcode)
            {
                case PanelState.O_END_INVIO:
                    m_State.EndOfWrite();
                    return Status(CE64TFrame.ST_OK);
                case PanelState.O_KEY_PRESSED:
                    if (record.Length < 1) return Status(CE64TFrame.ST_WRONG_LENGTH);
                    m_State.PressKeys(record[0], record.Skip(1).ToArray());
                    return Status(CE64TFrame.ST_OK);
                case PanelState.O_COM_AREA:
                    if (record.Length < 2) return Status(CE64TFrame.ST_WRONG_LENGTH);
                    PanelResult r = m_State.AreaCommand(m_User, record[0], record[1]);
                    Log.Write("config: area command: " + r.Text);
                    return Status(r.Ok ? CE64TFrame.ST_OK : CE64TFrame.ST_BAD_PARAMETER);
                case PanelState.O_COM_USC_ALL:
                    m_State.SetOutputs(record, m_User);
                    return Status(CE64TFrame.ST_OK);
                case PanelState.O_COM_LIN_ALL:
                    if (record.Length != PanelState.L_COM_LIN_ALL) return Status(CE64TFrame.ST_WRONG_LENGTH);
                    m_State.SetLineStatus(record);
                    return Status(CE64TFrame.ST_OK);
            }
            BlockKind kind = PanelState.FindBlock(opcode);
            if (kind == null || !kind.Writable)
            {
                Log.Write("config: write of unknown opcode " + opcode);
                return Status(CE64TFrame.ST_UNKNOWN_OPCODE);
            }
            if (record.Length != kind.Length)
            {
                Log.Write("config: write of " + kind.Name + ": " + record.Length + " byte(s), expected " + kind.Length);
                return Status(CE64TFrame.ST_WRONG_LENGTH);
            }
            m_State.WriteBlock(kind, record, module);
            return Status(CE64TFrame.ST_OK);
        }

        private byte[] Status(byte status)
        {
            return new byte[] { status, m_State.Info };
        }
    }
}
