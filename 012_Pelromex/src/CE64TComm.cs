// CE64TComm: the link between the driver (010, CE64TDrv) and the panel, over TCP or a serial
// port. It holds the members CE64TDrv calls, and nothing else.
//
// The wire format is in CE64TFrame.cs. Over TCP the link is the configuration session of
// DevicesSupport.ControlPanel.ControlPanelSession (011): ApriConnessione logs in on the panel's
// authentication port with the panel code (HostAuthenticationCode) as the session's security
// parameter, opens the configuration session and carries the frames on its ConfigurationStream.
// Over a serial port (RisorsaDiComunicazione, VelocitaComunicazione, the three read timeouts)
// the same frames go through System.IO.Ports.SerialPort; with flagGestioneModem set a Hayes
// modem on that port is set up and dialled first.
//
// The calls the driver makes from its timer (ScaricoDati, InvioDati, the session switches)
// only hand the work to one worker thread that owns the link and return at once; the driver
// then polls CicloDiConnessione, ResultDataReady and the rest on its next ticks.
//
// CicloDiConnessione takes the session phases that 003 names in its Session enum
// (0 waiting, 4 authentication refused, 5 connecting, 7 connected, 14/15 reading,
// 16/17 writing, 18-24 modem, 34/35 monitor status...). Risposta_CONN_ANSW takes 003's
// ConnAnswE bits (1 connected, 2 wrong code), Risposta_AUTH_ANSW the panel's answer to the
// session request (0 accepted, 1..3 refused).
using System;
using System.Collections.Concurrent;
using System.Collections.Generic;
using System.IO;
using System.IO.Ports;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using DevicesSupport.ControlPanel;
using DevicesSupport.ControlPanel.Security;

namespace Pelromex
{
    public class CE64TComm : IDisposable
    {
        public enum CONNECTION_TYPE
        {
            TCP,
            SERIAL
        }

        #region Phases and answers (003's Session, ConnAnswE and the request results)
        private const short FASE_WAITING = 0;
        private const short FASE_TIME_OUT = 1;
        private const short FASE_AUTENTICAZIONE_FALLITA = 4;
        private const short FASE_CONNECTION = 5;
        private const short FASE_CONNECT = 7;
        private const short FASE_CONNECTION_FALLITA = 8;
        private const short FASE_DISCONNECTION = 10;
        private const short FASE_SCARICO_DATI = 14;
        private const short FASE_ATTESA_SCARICO_DATI = 15;
        private const short FASE_INVIO_DATI = 16;
        private const short FASE_ATTESA_INVIO_DATI = 17;
        private const short FASE_MODEM_INIT_A = 18;
        private const short FASE_MODEM_INIT_B = 19;
        private const short FASE_MODEM_DIAL = 20;
        private const short FASE_ERR_MODEM_TIMEOUT = 25;
        private const short FASE_MODEM_HANG_UP = 23;
        private const short FASE_STATO_CENTRALE = 34;
        private const short FASE_ATTESA_STATO_CENTRALE = 35;

        private const short ANSW_NOT_CONNECTED = 0;
        private const short ANSW_OK = 1;
        private const short ANSW_WRONG_CODE = 2;

        /// <summary>ResultDataReady: nothing asked since the last reset.</summary>
        public const short RESULT_IDLE = 0;
        /// <summary>ResultDataReady: the request is on its way.</summary>
        public const short RESULT_BUSY = 1;
        /// <summary>ResultDataReady: the reply is in the file (003's RESULT_DATA_READY, the same value as idle).</summary>
        public const short RESULT_READY = 0;
        /// <summary>ResultDataReady: the panel took the block written (003's RESULT_DATA_ACK; its 3 is FAIL).</summary>
        public const short RESULT_ACK = 7;
        /// <summary>ResultDataReady: the file to send could not be read, or the reply file not written.</summary>
        public const short RESULT_FILE_ERROR = 4;
        /// <summary>ResultDataReady: the panel refused the request or did not answer.</summary>
        public const short RESULT_NOT_RECEIVED = 5;
        /// <summary>ResultDataReady: the link failed.</summary>
        public const short RESULT_CONNECTION = 6;

        private const byte O_STATO_KEYB = 49;
        private const int SESSION_MONITOR = 2;
        private const int MONITOR_POLL_MS = 500;
        private const int TCP_READ_TIMEOUT_MS = 5000;
        #endregion

        #region Settings
        public CONNECTION_TYPE ConnectionType { get; set; }

        public string HostAddress { get; set; }
        public long HostPort { get; set; }
        public string HostAuthenticationCode { get; set; }
        public long HostAuthenticationPort { get; set; }

        public string RisorsaDiComunicazione { get; set; }
        public int VelocitaComunicazione { get; set; }
        public int ReadIntervalTimeout { get; set; }
        public int ReadTotalTimeoutConstant { get; set; }
        public int ReadTotalTimeoutMultiplier { get; set; }

        public bool flagGestioneModem { get; set; }
        public short ModemMaxTimeCallBack { get; set; }
        public short ModemMaxTimeConnection { get; set; }
        public short ModemOperationTime { get; set; }
        public string StringaCallBack { get; set; }
        public string StringaHangUp { get; set; }
        public string StringaInizializzazioneA { get; set; }
        public string StringaInizializzazioneB { get; set; }
        public string StringaTelefono { get; set; }

        public byte IndirizzoCentrale { get; set; }
        public byte IndirizzoModulo { get; set; }
        public short KeybAddress { get; set; }
        public short KeybSet { get; set; }

        public string CodiceUtente { get; set; }
        public short TipoUtente { get; set; }
        /// <summary>The session asked for next: 0 programming, 1 keypad, 2 monitor.</summary>
        public short TipoInterfacciaCentrale { get; set; }

        /// <summary>
        /// The driver's Log.cfg. When that file exists every frame is traced to a .log file of the
        /// same name beside it; when it is empty or absent nothing is logged.
        /// </summary>
        public string PathLog { get; set; }

        public bool richInvioDaTastiera { get; set; }
        public bool forcedUpload { get; set; }
        #endregion

        #region State the driver polls
        private volatile short m_Ciclo = FASE_WAITING;
        private volatile bool m_Abilitata;
        private volatile short m_ConnAnsw = ANSW_NOT_CONNECTED;
        private volatile short m_AuthAnsw;
        private volatile short m_Result = RESULT_IDLE;
        private volatile short m_TipoUtenteAttuale;
        private volatile short m_InterfacciaAttuale;
        private volatile bool m_SessionOpen;
        private volatile short m_Modello;
        private volatile short m_Info;
        private string m_ConnResult = "";

        public short CicloDiConnessione { get { return m_Ciclo; } }
        public bool ConnessioneAbilitata { get { return m_Abilitata; } }
        public short Risposta_CONN_ANSW { get { return m_ConnAnsw; } }
        public short Risposta_AUTH_ANSW { get { return m_AuthAnsw; } }
        public short ResultDataReady { get { return m_Result; } }

        /// <summary>Clears ResultDataReady and gives the value it had.</summary>
        public short ResetResultDataReady
        {
            get
            {
                short v = m_Result;
                m_Result = RESULT_IDLE;
                return v;
            }
        }

        public short TipoUtenteAttuale { get { return m_TipoUtenteAttuale; } set { m_TipoUtenteAttuale = value; } }
        /// <summary>The session open now: 0 none or programming, 1 keypad, 2 monitor.</summary>
        public short InterfacciaCentraleAttuale { get { return m_InterfacciaAttuale; } set { m_InterfacciaAttuale = value; } }
        public short Modello { get { return m_Modello; } }
        public short InfoDaCentrale { get { return m_Info; } set { m_Info = value; } }

        public string InfoDriver
        {
            get
            {
                return "CE64TComm " + typeof(CE64TComm).Assembly.GetName().Version + " - " +
                       (ConnectionType == CONNECTION_TYPE.TCP
                           ? "TCP " + HostAddress + ":" + HostAuthenticationPort
                           : "SERIAL " + RisorsaDiComunicazione + " " + VelocitaComunicazione);
            }
        }

        /// <summary>The panel's text for the last TCP login (its status text when it refused).</summary>
        public string GetConnResult()
        {
            return m_ConnResult ?? "";
        }
        #endregion

        #region Keypad and monitor values
        public short KeybLed { get; private set; }
        public short KeybLedFunzione { get; private set; }
        public short KeybSound { get; private set; }
        /// <summary>Two characters a cell: Chr(128) and a blank for an empty cell, else Chr(0) and the character.</summary>
        public string KeybLcd1 { get; private set; }
        public string KeybLcd2 { get; private set; }
        public short PersistenzaMsg1 { get; private set; }
        public short PersistenzaMsg2 { get; private set; }

        private readonly Dictionary<string, byte[]> m_Monitor = new Dictionary<string, byte[]>();

        /// <summary>A status as 003 reads it: for every byte the panel sent, Chr(1) then the byte.</summary>
        private string MonitorString(string name)
        {
            byte[] data;
            lock (m_Monitor)
            {
                if (!m_Monitor.TryGetValue(name, out data)) return "";
            }
            StringBuilder sb = new StringBuilder(data.Length * 2);
            foreach (byte b in data)
            {
                sb.Append((char)1);
                sb.Append((char)b);
            }
            return sb.ToString();
        }

        private short MonitorValue(string name)
        {
            lock (m_Monitor)
            {
                byte[] data;
                return (short)(m_Monitor.TryGetValue(name, out data) && data.Length > 0 ? data[0] : 0);
            }
        }

        public short MonitorCentraleAllarmeChiavi { get { return MonitorValue("CentraleAllarmeChiavi"); } }
        public short MonitorCentraleGuasti { get { return MonitorValue("CentraleGuasti"); } }
        public short MonitorCentraleSovraccarico { get { return MonitorValue("CentraleSovraccarico"); } }
        public string MonitorCentraleStatoAree { get { return MonitorString("CentraleStatoAree"); } }

        public string MonitorLineeAllarmeAntiIntrusione { get { return MonitorString("LineeAllarmeAntiIntrusione"); } }
        public string MonitorLineeAllarmeAntirapina { get { return MonitorString("LineeAllarmeAntirapina"); } }
        public string MonitorLineeAllarmeEmergenza { get { return MonitorString("LineeAllarmeEmergenza"); } }
        public string MonitorLineeAllarmeMedico { get { return MonitorString("LineeAllarmeMedico"); } }
        public string MonitorLineeAllarmeTecnologico { get { return MonitorString("LineeAllarmeTecnologico"); } }
        public string MonitorLineeLineeAperte { get { return MonitorString("LineeLineeAperte"); } }
        public string MonitorLineeLineeInAllarme { get { return MonitorString("LineeLineeInAllarme"); } }
        public string MonitorLineeTamper { get { return MonitorString("LineeTamper"); } }
        public string MonitorLineeTempoIngresso { get { return MonitorString("LineeTempoIngresso"); } }
        public string MonitorLineeTempoUscita { get { return MonitorString("LineeTempoUscita"); } }
        public string MonitorLineeEscluse { get { return MonitorString("LineeEscluse"); } }
        public string MonitorLineeInserite { get { return MonitorString("LineeInserite"); } }
        public string MonitorLineeInstallate { get { return MonitorString("LineeInstallate"); } }
        public string MonitorLineeTest { get { return MonitorString("LineeTest"); } }

        public string MonitorUsciteAttive { get { return MonitorString("UsciteAttive"); } }
        public string MonitorUsciteAttiveM { get { return MonitorString("UsciteAttiveM"); } }
        public string MonitorUsciteEscluse { get { return MonitorString("UsciteEscluse"); } }
        public string MonitorUsciteInstallate { get { return MonitorString("UsciteInstallate"); } }
        public string MonitorUsciteManuali { get { return MonitorString("UsciteManuali"); } }

        public string MonitorModuloInseritoriAnomalie { get { return MonitorString("ModuloInseritoriAnomalie"); } }
        public string MonitorModuloInseritoriBatteryLow { get { return MonitorString("ModuloInseritoriBatteryLow"); } }
        public string MonitorModuloInseritoriSovraccarico { get { return MonitorString("ModuloInseritoriSovraccarico"); } }
        public string MonitorModuloInseritoriInstallato { get { return MonitorString("ModuloInseritoriInstallato"); } }
        public string MonitorModuloInseritoriEscluso { get { return MonitorString("ModuloInseritoriEscluso"); } }
        public string MonitorModuloInseritoriSupervisione { get { return MonitorString("ModuloInseritoriSupervisione"); } }
        public string MonitorModuloInseritoriTamper { get { return MonitorString("ModuloInseritoriTamper"); } }

        public string MonitorModuloLineeAnomalie { get { return MonitorString("ModuloLineeAnomalie"); } }
        public string MonitorModuloLineeBatteryLow { get { return MonitorString("ModuloLineeBatteryLow"); } }
        public string MonitorModuloLineeSovraccarico { get { return MonitorString("ModuloLineeSovraccarico"); } }
        public string MonitorModuloLineeInstallato { get { return MonitorString("ModuloLineeInstallato"); } }
        public string MonitorModuloLineeEscluso { get { return MonitorString("ModuloLineeEscluso"); } }
        public string MonitorModuloLineeSupervisione { get { return MonitorString("ModuloLineeSupervisione"); } }
        public string MonitorModuloLineeTamper { get { return MonitorString("ModuloLineeTamper"); } }

        public string MonitorModuloTastiereAnomalie { get { return MonitorString("ModuloTastiereAnomalie"); } }
        public string MonitorModuloTastiereBatteryLow { get { return MonitorString("ModuloTastiereBatteryLow"); } }
        public string MonitorModuloTastiereSovraccarico { get { return MonitorString("ModuloTastiereSovraccarico"); } }
        public string MonitorModuloTastiereInstallato { get { return MonitorString("ModuloTastiereInstallato"); } }
        public string MonitorModuloTastiereEscluso { get { return MonitorString("ModuloTastiereEscluso"); } }
        public string MonitorModuloTastiereSupervisione { get { return MonitorString("ModuloTastiereSupervisione"); } }
        public string MonitorModuloTastiereTamper { get { return MonitorString("ModuloTastiereTamper"); } }

        public string MonitorModuloUsciteAnomalie { get { return MonitorString("ModuloUsciteAnomalie"); } }
        public string MonitorModuloUsciteBatteryLow { get { return MonitorString("ModuloUsciteBatteryLow"); } }
        public string MonitorModuloUsciteSovraccarico { get { return MonitorString("ModuloUsciteSovraccarico"); } }
        public string MonitorModuloUsciteInstallato { get { return MonitorString("ModuloUsciteInstallato"); } }
        public string MonitorModuloUsciteEscluso { get { return MonitorString("ModuloUsciteEscluso"); } }
        public string MonitorModuloUsciteSupervisione { get { return MonitorString("ModuloUsciteSupervisione"); } }
        public string MonitorModuloUsciteTamper { get { return MonitorString("ModuloUsciteTamper"); } }

        public string MonitorModuloAusiliariAnomalie { get { return MonitorString("ModuloAusiliariAnomalie"); } }
        public string MonitorModuloAusiliariBatteryLow { get { return MonitorString("ModuloAusiliariBatteryLow"); } }
        public string MonitorModuloAusiliariSovraccarico { get { return MonitorString("ModuloAusiliariSovraccarico"); } }
        public string MonitorModuloAusiliariInstallato { get { return MonitorString("ModuloAusiliariInstallato"); } }
        public string MonitorModuloAusiliariEscluso { get { return MonitorString("ModuloAusiliariEscluso"); } }
        public string MonitorModuloAusiliariSupervisione { get { return MonitorString("ModuloAusiliariSupervisione"); } }
        public string MonitorModuloAusiliariTamper { get { return MonitorString("ModuloAusiliariTamper"); } }
        #endregion

        #region Cipher
        // The panel's cipher is not in the project's files. These are the plainest pairs that undo
        // each other: Cripta adds CIPHER_KEY to a byte (modulo 256) and DeCripta takes it away.
        // CifraturaFile does the same modulo 255 on the values 0 to 254, so its result is never
        // 255 (the filler byte 003 leaves out of its codes), and leaves 255 and up as they are;
        // DeCifraturaFile undoes it. The panel stores what it is sent, so nothing on the wire
        // depends on the cipher: it only has to give back, through the pair, what 003 put in.
        private const int CIPHER_KEY = 0x5A;

        public short Cripta(byte dato)
        {
            return (short)((dato + CIPHER_KEY) & 0xFF);
        }

        public short DeCripta(byte dato)
        {
            return (short)((dato - CIPHER_KEY + 256) & 0xFF);
        }

        /// <summary>Ciphers dato in place and gives the result.</summary>
        public short CifraturaFile(ref short dato)
        {
            if (dato >= 0 && dato < 255) dato = (short)((dato + CIPHER_KEY) % 255);
            return dato;
        }

        /// <summary>Deciphers dato in place and gives the result.</summary>
        public short DeCifraturaFile(ref short dato)
        {
            if (dato >= 0 && dato < 255) dato = (short)((dato - CIPHER_KEY + 255) % 255);
            return dato;
        }
        #endregion

        #region Link
        private interface ILink : IDisposable
        {
            void Write(byte[] data);
            /// <summary>The next byte, -1 at the end; throws TimeoutException past the deadline.</summary>
            int ReadByte(DateTime deadline);
            /// <summary>Drops what arrived unasked, such as a reply that came after its timeout.</summary>
            void Discard();
        }

        private sealed class TcpLink : ILink
        {
            private readonly ControlPanelSession m_Session;
            private readonly NetworkStream m_Stream;

            public TcpLink(ControlPanelSession session)
            {
                m_Session = session;
                m_Stream = session.ConfigurationStream;
            }

            public void Write(byte[] data)
            {
                m_Stream.Write(data, 0, data.Length);
            }

            public int ReadByte(DateTime deadline)
            {
                int ms = (int)(deadline - DateTime.Now).TotalMilliseconds;
                if (ms <= 0) throw new TimeoutException("no answer from the panel");
                m_Stream.ReadTimeout = ms;
                try
                {
                    return m_Stream.ReadByte();
                }
                catch (IOException e)
                {
                    if (e.InnerException is SocketException &&
                        ((SocketException)e.InnerException).SocketErrorCode == SocketError.TimedOut)
                        throw new TimeoutException("no answer from the panel");
                    throw;
                }
            }

            public void Discard()
            {
                byte[] b = new byte[256];
                while (m_Stream.DataAvailable) m_Stream.Read(b, 0, b.Length);
            }

            public void Dispose()
            {
                try { m_Session.StopConfigurationSession(null); } catch (Exception) { }
                try { m_Session.Dispose(); } catch (Exception) { }
            }
        }

        private sealed class SerialLink : ILink
        {
            private readonly SerialPort m_Port;

            public SerialLink(SerialPort port)
            {
                m_Port = port;
            }

            public SerialPort Port { get { return m_Port; } }

            public void Write(byte[] data)
            {
                m_Port.Write(data, 0, data.Length);
            }

            public int ReadByte(DateTime deadline)
            {
                int ms = (int)(deadline - DateTime.Now).TotalMilliseconds;
                if (ms <= 0) throw new TimeoutException("no answer from the panel");
                m_Port.ReadTimeout = ms;
                return m_Port.ReadByte();
            }

            public void Discard()
            {
                m_Port.DiscardInBuffer();
            }

            public void Dispose()
            {
                try { m_Port.Close(); } catch (Exception) { }
            }
        }

        private ILink m_Link;
        private Thread m_Worker;
        private BlockingCollection<Action> m_Work;
        private readonly object m_LinkLock = new object();
        private string m_LogFile;

        private void Log(string text)
        {
            string f = m_LogFile;
            if (f == null) return;
            try
            {
                File.AppendAllText(f, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss.fff") + " " + text + Environment.NewLine);
            }
            catch (Exception) { }
        }

        private static string Hex(byte[] b, int max)
        {
            StringBuilder sb = new StringBuilder();
            for (int i = 0; i < b.Length && i < max; i++) sb.Append(b[i].ToString("X2"));
            if (b.Length > max) sb.Append("...");
            return sb.ToString();
        }

        /// <summary>Sends one frame and waits for its reply; throws on a link failure or a timeout.</summary>
        private byte[] Exchange(byte type, byte[] payload, int replyLen)
        {
            ILink link = m_Link;
            if (link == null) throw new IOException("link closed");
            if (payload == null) payload = new byte[0];
            byte[] frame = CE64TFrame.Build(type, payload);
            Log(">> " + (char)type + " " + Hex(payload, 16));
            link.Discard();
            link.Write(frame);
            DateTime deadline = DateTime.Now.AddMilliseconds(ReplyTimeoutMs(replyLen));
            byte rtype;
            byte[] reply = CE64TFrame.Read(() => link.ReadByte(deadline), out rtype);
            Log("<< " + (char)rtype + " " + Hex(reply, 16));
            if (rtype != CE64TFrame.ReplyType(type)) throw new InvalidDataException("reply of another type");
            return reply;
        }

        private int ReplyTimeoutMs(int replyLen)
        {
            if (ConnectionType == CONNECTION_TYPE.TCP) return TCP_READ_TIMEOUT_MS;
            int total = ReadTotalTimeoutConstant > 0 ? ReadTotalTimeoutConstant : 3000;
            int per = ReadTotalTimeoutMultiplier > 0 ? ReadTotalTimeoutMultiplier : 10;
            return total + per * (replyLen + 8);
        }

        private void StartWorker()
        {
            m_Work = new BlockingCollection<Action>();
            BlockingCollection<Action> work = m_Work;
            m_Worker = new Thread(() => WorkLoop(work));
            m_Worker.IsBackground = true;
            m_Worker.Name = "CE64TComm";
            m_Worker.Start();
        }

        private void WorkLoop(BlockingCollection<Action> work)
        {
            while (!work.IsCompleted)
            {
                Action a;
                bool got;
                try
                {
                    got = work.TryTake(out a, MONITOR_POLL_MS);
                }
                catch (ObjectDisposedException)
                {
                    return;
                }
                catch (InvalidOperationException)
                {
                    return;
                }
                try
                {
                    if (got) a();
                    else if (m_SessionOpen && m_InterfacciaAttuale == SESSION_MONITOR && m_Link != null) PollMonitor();
                }
                catch (Exception e)
                {
                    // A link gone ends this worker too: left polling, it would share the next connection's link.
                    if (LinkFailed(e)) work.CompleteAdding();
                }
            }
        }

        /// <summary>True when the link itself is gone.</summary>
        private bool LinkFailed(Exception e)
        {
            Log("!! " + e.GetType().Name + ": " + e.Message);
            if (e is TimeoutException || e is InvalidDataException)
            {
                m_Ciclo = m_SessionOpen ? FASE_CONNECT : FASE_TIME_OUT;
                return false;
            }
            // The link itself is gone: the connection is off until it is opened again.
            CloseLink();
            m_SessionOpen = false;
            m_Abilitata = false;
            m_ConnAnsw = ANSW_NOT_CONNECTED;
            m_InterfacciaAttuale = 0;
            m_Ciclo = FASE_CONNECTION_FALLITA;
            return true;
        }

        private bool Enqueue(Action a)
        {
            BlockingCollection<Action> work = m_Work;
            if (work == null || work.IsAddingCompleted) return false;
            try
            {
                work.Add(a);
                return true;
            }
            catch (InvalidOperationException)
            {
                return false;
            }
        }

        private void CloseLink()
        {
            lock (m_LinkLock)
            {
                ILink link = m_Link;
                m_Link = null;
                if (link != null)
                {
                    if (link is SerialLink && flagGestioneModem) HangUp(((SerialLink)link).Port);
                    link.Dispose();
                }
            }
        }
        #endregion

        #region Connection
        /// <summary>
        /// Opens the link: greater than 0 when it is open. Over TCP this logs in to the panel, so
        /// a wrong panel code gives 0, the panel's text in GetConnResult, CicloDiConnessione 4
        /// and Risposta_AUTH_ANSW 1.
        /// </summary>
        public short ApriConnessione()
        {
            if (m_Abilitata) return 1;
            string logCfg = PathLog;
            m_LogFile = !string.IsNullOrEmpty(logCfg) && File.Exists(logCfg) ? Path.ChangeExtension(logCfg, ".log") : null;
            m_ConnResult = "";
            m_AuthAnsw = 0;
            m_SessionOpen = false;
            m_InterfacciaAttuale = 0;
            m_Ciclo = FASE_CONNECTION;
            try
            {
                m_Link = ConnectionType == CONNECTION_TYPE.TCP ? OpenTcp() : OpenSerial();
            }
            catch (Exception e)
            {
                Log("!! open: " + e.Message);
                if (m_ConnResult == "") m_ConnResult = e.Message;
                m_Link = null;
            }
            if (m_Link == null)
            {
                m_Abilitata = false;
                if (m_Ciclo != FASE_AUTENTICAZIONE_FALLITA) m_Ciclo = FASE_CONNECTION_FALLITA;
                return 0;
            }
            m_ConnAnsw = ANSW_OK;
            m_Ciclo = FASE_WAITING;
            m_Abilitata = true;
            StartWorker();
            return 1;
        }

        private ILink OpenTcp()
        {
            string address = (HostAddress ?? "").Trim();
            long port = HostAuthenticationPort > 0 ? HostAuthenticationPort : HostPort;
            if (port > 0) address += ":" + port;
            List<SecurityParam> ps = new List<SecurityParam>();
            ps.Add(new SecurityParam(ControlPanelSession.CONTROL_PANEL_CODE_KEY_TAG, HostAuthenticationCode ?? ""));
            ControlPanelSession session = new ControlPanelSession(address, new SecurityParamCollection(ps));
            session.StartConfigurationSession(null);
            m_ConnResult = session.ErrorString ?? "";
            if (session.ConfigurationSessionID == null || session.ConfigurationStream == null)
            {
                // The panel answered the login and refused it: the wrong code state of 003.
                if (session.ConfigurationSessionID == null && m_ConnResult != "")
                {
                    m_Ciclo = FASE_AUTENTICAZIONE_FALLITA;
                    m_AuthAnsw = 1;
                    m_ConnAnsw = ANSW_WRONG_CODE;
                }
                else if (m_ConnResult == "")
                {
                    m_ConnResult = "no answer from " + address;
                }
                try { session.Dispose(); } catch (Exception) { }
                return null;
            }
            Log("TCP session " + session.ConfigurationSessionID + " on " + address);
            return new TcpLink(session);
        }

        private ILink OpenSerial()
        {
            SerialPort port = new SerialPort(RisorsaDiComunicazione, VelocitaComunicazione > 0 ? VelocitaComunicazione : 9600,
                                             Parity.None, 8, StopBits.One);
            port.Handshake = Handshake.None;
            port.ReadTimeout = ReadTotalTimeoutConstant > 0 ? ReadTotalTimeoutConstant : 3000;
            port.WriteTimeout = 3000;
            port.Open();
            port.DiscardInBuffer();
            if (flagGestioneModem && !Dial(port))
            {
                try { port.Close(); } catch (Exception) { }
                return null;
            }
            Log("SERIAL " + RisorsaDiComunicazione + " " + port.BaudRate);
            return new SerialLink(port);
        }

        /// <summary>Hayes dialling: the two init strings must answer OK, the number CONNECT.</summary>
        private bool Dial(SerialPort port)
        {
            int opMs = (ModemOperationTime > 0 ? ModemOperationTime : 3) * 1000;
            m_Ciclo = FASE_MODEM_INIT_A;
            if (!string.IsNullOrEmpty(StringaInizializzazioneA) && !ModemCommand(port, StringaInizializzazioneA, "OK", opMs)) return ModemFailed();
            m_Ciclo = FASE_MODEM_INIT_B;
            if (!string.IsNullOrEmpty(StringaInizializzazioneB) && !ModemCommand(port, StringaInizializzazioneB, "OK", opMs)) return ModemFailed();
            m_Ciclo = FASE_MODEM_DIAL;
            int connMs = (ModemMaxTimeConnection > 0 ? ModemMaxTimeConnection : 60) * 1000;
            if (!ModemCommand(port, "ATD" + (StringaTelefono ?? ""), "CONNECT", connMs)) return ModemFailed();
            return true;
        }

        private bool ModemFailed()
        {
            m_Ciclo = FASE_ERR_MODEM_TIMEOUT;
            m_ConnResult = "modem: no answer";
            return false;
        }

        private bool ModemCommand(SerialPort port, string command, string expect, int timeoutMs)
        {
            Log(">> modem " + command);
            port.Write(command + "\r");
            DateTime deadline = DateTime.Now.AddMilliseconds(timeoutMs);
            StringBuilder line = new StringBuilder();
            while (DateTime.Now < deadline)
            {
                int ms = Math.Max(1, (int)(deadline - DateTime.Now).TotalMilliseconds);
                port.ReadTimeout = ms;
                int b;
                try { b = port.ReadByte(); }
                catch (TimeoutException) { break; }
                if (b == '\r' || b == '\n')
                {
                    string l = line.ToString().Trim();
                    line.Length = 0;
                    if (l.Length == 0) continue;
                    Log("<< modem " + l);
                    if (l.StartsWith(expect, StringComparison.OrdinalIgnoreCase)) return true;
                    if (l == "ERROR" || l == "NO CARRIER" || l == "BUSY" || l == "NO DIALTONE") return false;
                }
                else line.Append((char)b);
            }
            return false;
        }

        private void HangUp(SerialPort port)
        {
            try
            {
                m_Ciclo = FASE_MODEM_HANG_UP;
                Thread.Sleep(1000);
                port.Write("+++");
                Thread.Sleep(1000);
                ModemCommand(port, string.IsNullOrEmpty(StringaHangUp) ? "ATH" : StringaHangUp, "OK", 3000);
            }
            catch (Exception) { }
        }

        /// <summary>Closes the session and the link; 1 when done.</summary>
        public short SignTerminaConnessione()
        {
            BlockingCollection<Action> work = m_Work;
            if (work != null)
            {
                if (m_SessionOpen && m_Link != null)
                {
                    Enqueue(() => CloseSession());
                }
                work.CompleteAdding();
                Thread w = m_Worker;
                if (w != null && w != Thread.CurrentThread) w.Join(10000);
                m_Work = null;
                m_Worker = null;
            }
            m_Ciclo = FASE_DISCONNECTION;
            CloseLink();
            m_SessionOpen = false;
            m_Abilitata = false;
            m_ConnAnsw = ANSW_NOT_CONNECTED;
            m_InterfacciaAttuale = 0;
            m_Ciclo = FASE_WAITING;
            return 1;
        }

        /// <summary>
        /// Opens a session of TipoInterfacciaCentrale with CodiceUtente and TipoUtente when none is
        /// open, else closes the one open. 0 when the request is on its way; the outcome shows in
        /// CicloDiConnessione (5 while it runs, 7 open, 4 refused, 0 closed).
        /// </summary>
        public short AbilitaDisabilitaSessione()
        {
            if (!m_Abilitata) return -1;
            if (m_SessionOpen)
            {
                m_Ciclo = FASE_DISCONNECTION;
                return (short)(Enqueue(() => CloseSession()) ? 0 : -1);
            }
            m_Ciclo = FASE_CONNECTION;
            return (short)(Enqueue(() => OpenSession()) ? 0 : -1);
        }

        /// <summary>Closes the open session and opens one of TipoInterfacciaCentrale; 0 when on its way.</summary>
        public short RiAbilitaSessione()
        {
            if (!m_Abilitata) return -1;
            m_Ciclo = FASE_CONNECTION;
            return (short)(Enqueue(() =>
            {
                if (m_SessionOpen) CloseSession();
                OpenSession();
            }) ? 0 : -1);
        }

        private void OpenSession()
        {
            m_Ciclo = FASE_CONNECTION;
            byte[] code = Encoding.ASCII.GetBytes(CodiceUtente ?? "");
            byte[] p = new byte[2 + code.Length];
            p[0] = (byte)TipoUtente;
            p[1] = (byte)TipoInterfacciaCentrale;
            Buffer.BlockCopy(code, 0, p, 2, code.Length);
            byte[] r = Exchange(CE64TFrame.OPEN, p, 3);
            m_AuthAnsw = r.Length > 0 ? r[0] : (short)1;
            if (m_AuthAnsw == 0)
            {
                if (r.Length > 1) m_Modello = r[1];
                if (r.Length > 2 && r[2] != 0) m_Info = r[2];
                m_TipoUtenteAttuale = TipoUtente;
                m_InterfacciaAttuale = TipoInterfacciaCentrale;
                m_SessionOpen = true;
                m_Ciclo = FASE_CONNECT;
                if (m_InterfacciaAttuale == SESSION_MONITOR) PollMonitor();
            }
            else
            {
                m_SessionOpen = false;
                m_InterfacciaAttuale = 0;
                m_Ciclo = FASE_AUTENTICAZIONE_FALLITA;
            }
        }

        private void CloseSession()
        {
            m_Ciclo = FASE_DISCONNECTION;
            try
            {
                Exchange(CE64TFrame.CLOSE, null, 1);
            }
            finally
            {
                m_SessionOpen = false;
                m_InterfacciaAttuale = 0;
                m_Ciclo = FASE_WAITING;
            }
        }
        #endregion

        #region Reads and writes
        /// <summary>
        /// Reads a block: sends the module address and the driver's request (opcode, Par1..Par5,
        /// 0, 0) and writes the
        /// reply into file as 003 reads it: a 2-byte length (the reply length + 1), the opcode,
        /// then the reply; so the file is the reply length + 3 bytes long, the data from byte 3.
        /// 0 when the request is on its way (ResultDataReady goes from 1 to 0 once the file is written),
        /// 1 when the link is busy or not open, so the driver asks again on its next tick.
        /// </summary>
        public short ScaricoDati(int len, int replyLen, string file, byte[] request, int requestLen)
        {
            if (!m_Abilitata || !m_SessionOpen || m_Result == RESULT_BUSY || request == null) return 1;
            int n = Math.Min(Math.Max(requestLen, 8), request.Length);
            byte[] req = new byte[9];
            req[0] = IndirizzoModulo;
            Buffer.BlockCopy(request, 0, req, 1, Math.Min(8, n));
            m_Result = RESULT_BUSY;
            if (!Enqueue(() => Upload(req, replyLen, file)))
            {
                m_Result = RESULT_IDLE;
                return 1;
            }
            return 0;
        }

        private void Upload(byte[] req, int replyLen, string file)
        {
            short back = m_Ciclo;
            try
            {
                m_Ciclo = FASE_SCARICO_DATI;
                byte[] r = Exchange(CE64TFrame.UPLOAD, req, replyLen + 2);
                m_Ciclo = FASE_ATTESA_SCARICO_DATI;
                if (r.Length < 2 || r[0] != CE64TFrame.ST_OK)
                {
                    m_Result = RESULT_NOT_RECEIVED;
                    return;
                }
                if (r[1] != 0) m_Info = r[1];
                byte[] data = new byte[r.Length - 2];
                Buffer.BlockCopy(r, 2, data, 0, data.Length);
                if (req[1] == O_STATO_KEYB) ReadKeypad(data);
                if (!string.IsNullOrEmpty(file))
                {
                    try
                    {
                        string dir = Path.GetDirectoryName(file);
                        if (!string.IsNullOrEmpty(dir) && !Directory.Exists(dir)) Directory.CreateDirectory(dir);
                        byte[] f = new byte[data.Length + 3];
                        int l = data.Length + 1;
                        f[0] = (byte)(l & 0xFF);
                        f[1] = (byte)(l >> 8);
                        f[2] = req[1];
                        Buffer.BlockCopy(data, 0, f, 3, data.Length);
                        File.WriteAllBytes(file, f);
                    }
                    catch (Exception e)
                    {
                        Log("!! file " + file + ": " + e.Message);
                        m_Result = RESULT_FILE_ERROR;
                        return;
                    }
                }
                m_Result = RESULT_READY;
            }
            catch (Exception)
            {
                m_Result = RESULT_CONNECTION;
                throw;
            }
            finally
            {
                if (m_Ciclo == FASE_SCARICO_DATI || m_Ciclo == FASE_ATTESA_SCARICO_DATI) m_Ciclo = back;
            }
        }

        /// <summary>
        /// Writes a block: sends the module address and the first len bytes of file (the opcode
        /// 003 wrote first, then the record). 0 when on its way (ResultDataReady becomes 7 when the panel took it), 1 when
        /// the link is busy or not open. A file that cannot be read is still taken (0) and ends in
        /// ResultDataReady 4, so the driver does not send it again on every tick.
        /// </summary>
        public short InvioDati(int len, string file)
        {
            if (!m_Abilitata || !m_SessionOpen || m_Result == RESULT_BUSY) return 1;
            byte[] data = null;
            try
            {
                byte[] all = File.ReadAllBytes(file);
                if (all.Length >= len && len > 0)
                {
                    data = new byte[len + 1];
                    data[0] = IndirizzoModulo;
                    Buffer.BlockCopy(all, 0, data, 1, len);
                }
            }
            catch (Exception e)
            {
                Log("!! file " + file + ": " + e.Message);
            }
            if (data == null)
            {
                m_Result = RESULT_FILE_ERROR;
                return 0;
            }
            m_Result = RESULT_BUSY;
            if (!Enqueue(() => Download(data)))
            {
                m_Result = RESULT_IDLE;
                return 1;
            }
            return 0;
        }

        private void Download(byte[] data)
        {
            short back = m_Ciclo;
            try
            {
                m_Ciclo = FASE_INVIO_DATI;
                byte[] r = Exchange(CE64TFrame.DOWNLOAD, data, 2);
                m_Ciclo = FASE_ATTESA_INVIO_DATI;
                if (r.Length > 1 && r[1] != 0) m_Info = r[1];
                m_Result = r.Length > 0 && r[0] == CE64TFrame.ST_OK ? RESULT_ACK : RESULT_NOT_RECEIVED;
            }
            catch (Exception)
            {
                m_Result = RESULT_CONNECTION;
                throw;
            }
            finally
            {
                if (m_Ciclo == FASE_INVIO_DATI || m_Ciclo == FASE_ATTESA_INVIO_DATI) m_Ciclo = back;
            }
        }

        /// <summary>The O_STATO_KEYB reply: LED, function LED, sound, the two cursor positions, then two 16-character lines.</summary>
        private void ReadKeypad(byte[] d)
        {
            if (d.Length < 5) return;
            KeybLed = d[0];
            KeybLedFunzione = d[1];
            KeybSound = d[2];
            PersistenzaMsg1 = d[3];
            PersistenzaMsg2 = d[4];
            int w = (d.Length - 5) / 2;
            KeybLcd1 = LcdLine(d, 5, w);
            KeybLcd2 = LcdLine(d, 5 + w, w);
        }

        private static string LcdLine(byte[] d, int start, int count)
        {
            StringBuilder sb = new StringBuilder(count * 2);
            for (int i = 0; i < count; i++)
            {
                byte c = d[start + i];
                if (c == 0)
                {
                    sb.Append((char)128);
                    sb.Append(' ');
                }
                else
                {
                    sb.Append((char)0);
                    sb.Append((char)c);
                }
            }
            return sb.ToString();
        }

        private void PollMonitor()
        {
            short back = m_Ciclo;
            m_Ciclo = FASE_STATO_CENTRALE;
            byte[] r = Exchange(CE64TFrame.MONITOR, null, 255);
            m_Ciclo = FASE_ATTESA_STATO_CENTRALE;
            Dictionary<string, byte[]> d = CE64TFrame.ParseMonitorEntries(r);
            lock (m_Monitor)
            {
                foreach (KeyValuePair<string, byte[]> e in d) m_Monitor[e.Key] = e.Value;
            }
            m_Ciclo = back == FASE_STATO_CENTRALE || back == FASE_ATTESA_STATO_CENTRALE ? FASE_CONNECT : back;
        }
        #endregion

        public void Dispose()
        {
            try
            {
                if (m_Abilitata || m_Work != null) SignTerminaConnessione();
            }
            catch (Exception) { }
        }
    }
}
