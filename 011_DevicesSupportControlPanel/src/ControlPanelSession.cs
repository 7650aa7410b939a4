/*
 * Manages a client's sessions with a control panel device over TCP. A login on the authentication
 * port returns a session ID, and a separate data connection is then opened for monitoring,
 * commands or configuration. The public Start and Stop methods flag a session type and run
 * startSession or stopSession, either inline or on a new thread, and report completion through a
 * one-shot callback. m_SessionMutex serialises these operations against each other and against the
 * monitor thread's periodic refresh. The monitor thread reads pushed XML documents and passes each
 * to a chain of handlers that turn EVENT and STATUS documents into IEvent notifications, while
 * commands such as arming wait for a STATUS reply on the command connection.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Net.Sockets;
using System.Threading;
using DevicesSupport.ControlPanel.Security;
using System.Net;
using DevicesSupport.ControlPanel.Logging;
using DevicesSupport.ControlPanel.Protocol;
using DevicesSupport.ControlPanel.Monitor;

namespace DevicesSupport.ControlPanel
{
    public class ControlPanelSession
    {
        #region Constants
        /// <summary>
        /// Seconds between refresh commands sent from the monitor thread while the panel is quiet.
        /// After a failed refresh, the next try comes 1 second later instead.
        /// </summary>
        private const int DEFAULT_MONITOR_REFERSH_PERIOD_S = 30;
        /// <summary>
        /// Auth port used when the address has no ':port' suffix or the suffix does not parse. The
        /// command, configuration and monitor ports default to this value plus 1, 2 and 3.
        /// </summary>
        private const int DEFAULT_AUTH_PORT = 50000;
        /// <summary>
        /// Receive time-out for every TcpClient built here and for the monitor stream. On the
        /// monitor connection, this time-out is what wakes the read loop so it can check whether a
        /// refresh is due.
        /// </summary>
        private const int DEFAULT_TCP_RECEIVE_TIMEOUT_MS = 2000;
        /// <summary>
        /// How long connectTcpClientWithTimeout waits for a connect before it closes the client and
        /// throws TimeoutException.
        /// </summary>
        private const int DEFAULT_TCP_CONNECT_TIMEOUT_MS = 2000;
        /// <summary>
        /// Status code that isSessionSucceded and ControlPanelArm count as success. Any other code,
        /// or a missing code, is a failure.
        /// </summary>
        private const string ST_CODE_OK = "0";
        #endregion

        #region Security
        /// <summary>
        /// Builds a fresh list on each read, holding one parameter stored under
        /// CONTROL_PANEL_CODE_KEY_TAG with the default code. A caller can therefore change the list
        /// without affecting later reads.
        /// </summary>
        public static IList<SecurityParam> GetDefaultSecurityParams
        {
            get
            {
                IList<SecurityParam> v_params = new List<SecurityParam>();

                v_params.Insert(0, new SecurityParam(CONTROL_PANEL_CODE_KEY_TAG, DEFAULT_CONTROL_PANEL_CODE_KEY));

                return v_params;
            }
        }

        public const string CONTROL_PANEL_CODE_KEY_TAG = "322:10";
        /// <summary>
        /// Position tried by findSecurityValue when the collection holds nothing under the tag, so
        /// a collection whose first entry is the code still works.
        /// </summary>
        private const int CONTROL_PANEL_CODE_KEY_TAG_INDEX = 0;
        private const string DEFAULT_CONTROL_PANEL_CODE_KEY = "000000";
        /// <summary>
        /// Key that EncryptDecrypt XORs the user code with, one character per position, wrapping
        /// around at its end.
        /// </summary>
        private const string CRIPTA_USER_CODE = "ILOVEFR";
        #endregion

        #region Private members
        /// <summary>
        /// Address as passed to the constructor, possibly with a ':port' suffix; m_RemoteAddress
        /// holds only the host part.
        /// </summary>
        private string m_Address;
        /// <summary>
        /// Local IP of the most recent auth connection. It is sent to the panel as the address of
        /// the monitor, command and configuration connections, and as the FROM of commands, so it
        /// is only meaningful after a login attempt.
        /// </summary>
        private string m_LocalAddress;
        private string m_RemoteAddress;
        private int m_RemoteAuthPort;
        /// <summary>
        /// These ports start as the auth port plus 3, 1 and 2 (monitor, command, configuration). A
        /// login reply carrying a PORT element can override them through getExtraPorts.
        /// </summary>
        private int m_RemoteMonitorPort;
        private int m_RemoteCommandPort;
        private int m_RemoteConfigurationPort;

        /// <summary>
        /// Session IDs issued by the panel at login, one per session type. Null means no session of
        /// that type is open, and closeSockets resets them to null.
        /// </summary>
        private string m_MonitorSessionID = null;
        private string m_CommandSessionID = null;
        private string m_ConfigurationSessionID = null;

        //Stores the last connection error string.
        private String m_error_string;

        /// <summary>
        /// The public Start methods set these to true before the worker runs, so createSession
        /// includes the matching CONNECTION element. Each flag is then replaced by the login result
        /// and reset to false on stop.
        /// </summary>
        private bool m_MonitorActive = false;
        private bool m_CommandActive = false;
        private bool m_ConfigurationActive = false;

        /// <summary>
        /// Non-null only while an asynchronous start or stop is pending. The public methods refuse
        /// new requests while it is set, and notifySessionResult clears it before invoking it.
        /// </summary>
        private EventHandler<EventArgs> m_AsyncSessionResultNotify;

        /// <summary>
        /// Supplies the user code sent at login. When it is null, the default code is sent instead.
        /// </summary>
        private SecurityParamCollection m_SecurityCollection;

        /// <summary>
        /// Receiver of monitor events. StartMonitorSession sets it and StopMonitorSession clears it
        /// before the logout runs. The handlers copy it into a local first, so a concurrent clear
        /// cannot null it halfway through a notification.
        /// </summary>
        private DevicesSupport.ControlPanel.Monitor.IMonitor m_MonitorNotifier;

        private TcpClient m_MonitorClient;
        private TcpClient m_CommandClient;
        private TcpClient m_ConfigurationClient;
        private NetworkStream m_MonitorStream;
        private NetworkStream m_CommandStream;
        private NetworkStream m_ConfigurationStream;
        /// <summary>
        /// Kept for the whole life of the command connection, so bytes read past one reply stay
        /// buffered for the next. It is null while the command connection is closed, which makes
        /// sendCommandAndGetResponse return null without writing.
        /// </summary>
        private XmlMessageReader m_CommandReader;

        // One command and its reply at a time on the command connection: ControlPanelArm and the
        // monitor's refresh share it.
        private readonly Object m_CommandMutex = new Object();

        /// <summary>
        /// Filled from the login reply by getPartitionsForUser and getOutputsForUser. Each login
        /// clears the lists first, while the two bool flags keep their old value when the reply
        /// omits them.
        /// </summary>
        private IList<string> m_ArmablePartitions;
        private IList<string> m_UnarmablePartitions;
        private IList<string> m_SettableOutputs;
        private bool m_CanTotArm;
        private bool m_CanTotUnarm;

        /// <summary>
        /// Each handler returns true when it recognised and consumed the message;
        /// handleMonitorMessage stops at the first handler that does.
        /// </summary>
        private delegate bool MonitorMessageHandler(String message);
        private IList<MonitorMessageHandler> m_MonitorMessageHandlers;

        /// <summary>
        /// Guards session state across the caller, the worker thread started by startOperation and
        /// the monitor thread's refresh. Monitor locks are re-entrant, so the synchronous path can
        /// take this lock again inside startSession on the same thread.
        /// </summary>
        private Object m_SessionMutex;
        #endregion

        #region Constructor
        public ControlPanelSession(string address, SecurityParamCollection security) 
        {
            m_Address = address;

            m_RemoteAddress = m_Address;
            m_RemoteAuthPort = DEFAULT_AUTH_PORT;

            int colonPos = m_RemoteAddress.IndexOf(':');
            if (colonPos >= 0)
            {
                // TryParse writes 0 on failure, hence the reset: "host:abc" ends with host "host"
                // and port 50000.
                if (!Int32.TryParse(m_RemoteAddress.Substring(colonPos + 1), out m_RemoteAuthPort))
                {
                    m_RemoteAuthPort = DEFAULT_AUTH_PORT;
                }
                m_RemoteAddress = m_RemoteAddress.Substring(0, colonPos);
            }

            setupDefaultRemotePorts();

            m_SecurityCollection = security;

            m_SessionMutex = new Object();

            // Order matters: each message is offered to handleEventMessage first, then to
            // handleStatusMessage.
            m_MonitorMessageHandlers = new List<MonitorMessageHandler>();
            m_MonitorMessageHandlers.Add(new MonitorMessageHandler(handleEventMessage));
            m_MonitorMessageHandlers.Add(new MonitorMessageHandler(handleStatusMessage));

            m_ArmablePartitions = new List<string>();
            m_UnarmablePartitions = new List<string>();
            m_SettableOutputs = new List<string>();
        }
        #endregion

        #region Accessors
        public bool MonitorActive { get { return m_MonitorActive; } }
        public bool CommandActive { get { return m_CommandActive; } }
        public bool ConfigurationActive { get { return m_ConfigurationActive; } }

        public string MonitorSessionID { get { return m_MonitorSessionID; } }
        public string CommandSessionID { get { return m_CommandSessionID; } }
        public string ConfigurationSessionID { get { return m_ConfigurationSessionID; } }

        //Stores the last connection error string.
        public string ErrorString { get { return m_error_string; } }

        public TcpClient ConfigurationClient { get { return m_ConfigurationClient; } }
        public NetworkStream ConfigurationStream { get { return m_ConfigurationStream; } }
        #endregion

        #region Public methods
        /// <summary>
        /// Stops all three session types synchronously on the calling thread, because no callback
        /// is passed. It returns only after every logout attempt has finished.
        /// </summary>
        public void Dispose()
        {
            startOperation(stopAnything, null, null);
        }

        // True if session started using an available thread, false otherwise.
        public bool StartMonitorSession(DevicesSupport.ControlPanel.Monitor.IMonitor monitor, EventHandler<EventArgs> asyncResultNotify)
        {
            // Refused while another asynchronous operation is pending or a monitor session is
            // already active. The notifier and flag are set under the lock before the login runs,
            // so a second call cannot slip in between the check and the start.
            lock (m_SessionMutex)
            {
                if (m_AsyncSessionResultNotify != null || m_MonitorActive)
                {
                    return false;
                }

                m_MonitorNotifier = monitor;
                m_MonitorActive = true;
                // Without a callback, the login runs here on the calling thread. With one, it runs
                // on a new thread that waits for this lock to be released. Either way, the true
                // returned below means only that the request was accepted, not that the login
                // succeeded.
                startOperation(startSession, asyncResultNotify, SessionType.MonitorSession);
            }
            return true;
        }

        /// <summary>
        /// Clears the notifier before the logout, so monitor messages still arriving are no longer
        /// forwarded. The active flag goes false only when stopMonitorSession runs.
        /// </summary>
        public bool StopMonitorSession(EventHandler<EventArgs> asyncResultNotify)
        {
            lock (m_SessionMutex)
            {
                if (m_AsyncSessionResultNotify != null || !m_MonitorActive)
                {
                    return false;
                }

                m_MonitorNotifier = null;
                startOperation(stopSession, asyncResultNotify, SessionType.MonitorSession);
            }
            return true;
        }

        /// <summary>
        /// Same pattern as StartMonitorSession; a failed login leaves CommandActive false once the
        /// operation completes.
        /// </summary>
        public bool StartCommandSession(EventHandler<EventArgs> asyncResultNotify)
        {
            lock (m_SessionMutex)
            {
                if (m_AsyncSessionResultNotify != null || m_CommandActive)
                {
                    return false;
                }

                m_CommandActive = true;
                startOperation(startSession, asyncResultNotify, SessionType.CommandSession);
            }
            return true;
        }

        /// <summary>
        /// Refused unless a command session is active and nothing is pending. The logout and socket
        /// close run inline or on a new thread, depending on whether a callback is given.
        /// </summary>
        public bool StopCommandSession(EventHandler<EventArgs> asyncResultNotify)
        {
            lock (m_SessionMutex)
            {
                if (m_AsyncSessionResultNotify != null || !m_CommandActive)
                {
                    return false;
                }
                startOperation(stopSession, asyncResultNotify, SessionType.CommandSession);
            }
            return true;
        }

        /// <summary>
        /// Same pattern as the other Start methods; the configuration client and stream become
        /// available through the accessors once the login succeeds.
        /// </summary>
        public bool StartConfigurationSession(EventHandler<EventArgs> asyncResultNotify)
        {
            lock (m_SessionMutex)
            {
                if (m_AsyncSessionResultNotify != null || m_ConfigurationActive)
                {
                    return false;
                }

                m_ConfigurationActive = true;
                startOperation(startSession, asyncResultNotify, SessionType.ConfigurationSession);
            }
            return true;
        }

        /// <summary>
        /// Refused unless a configuration session is active and nothing is pending; the accessors
        /// return null once the stop has run.
        /// </summary>
        public bool StopConfigurationSession(EventHandler<EventArgs> asyncResultNotify)
        {
            lock (m_SessionMutex)
            {
                if (m_AsyncSessionResultNotify != null || !m_ConfigurationActive)
                {
                    return false;
                }

                startOperation(stopSession, asyncResultNotify, SessionType.ConfigurationSession);
            }
            return true;
        }

        /// <summary>
        /// Sends one arm or disarm command on the open command connection and waits for the panel's
        /// STATUS reply. totalArm picks the total or partial operation type, armedOnOff picks ON or
        /// OFF, and the area is always number 1. Without a command connection it returns false and
        /// leaves ErrorString unchanged. Otherwise ErrorString becomes the reply text, or a fixed
        /// message when no reply could be read.
        /// </summary>
        public bool ControlPanelArm(bool totalArm, bool armedOnOff)
        {
            if (m_CommandStream != null)
            {
                COMMAND v_Command = new COMMAND();
                // The token is the command session ID, which ties the command to the login that
                // opened this connection.
                v_Command.AUTH = getAuthenticationToken(getAuthenticationKey(), m_CommandSessionID);

                OPERATION v_Oper = new OPERATION();
                v_Oper.TYPE = totalArm ? OPERATIONTYPE.TOTAL_USE : OPERATIONTYPE.PARTIAL_USE;
                v_Oper.OPERATION_STATUS = (armedOnOff ? OPERATIONOPERATION_STATUS.ON : OPERATIONOPERATION_STATUS.OFF);
                v_Oper.OPERATION_STATUSSpecified = true;
                v_Oper.SOURCE = SOURCE.NETWORK;
                v_Oper.SOURCESpecified = true;

                AREA v_Area = new AREA();
                v_Area.NUMBER = 1;
                v_Area.NAME = "Area 1";

                v_Oper.AREA = v_Area;

                v_Command.OPERATION = v_Oper;

                // The panel answers a command with a STATUS: true only when it accepted the command.
                STATUS v_Reply = sendCommandAndGetResponse(v_Command, m_CommandStream, true);
                if (v_Reply == null)
                {
                    m_error_string = "No reply to the command";
                    return false;
                }
                m_error_string = v_Reply.ST_TXT ?? "";
                // Success needs the code "0" exactly; a reply without a code counts as a refusal.
                return v_Reply.ST_CODE != null && v_Reply.ST_CODE.Equals(ST_CODE_OK);
            }
            return false;
        }
        #endregion

        #region Thread management
        /// <summary>
        /// With a callback, the operation runs on a new foreground thread and this method returns
        /// at once; without one, it runs on the calling thread. Storing the callback first is what
        /// makes the public methods refuse further requests until notifySessionResult clears it.
        /// </summary>
        private void startOperation(ParameterizedThreadStart operation, EventHandler<EventArgs> asyncResultNotify, Object argument)
        {
            m_AsyncSessionResultNotify = asyncResultNotify;

            if (m_AsyncSessionResultNotify != null)
            {
                Thread t = new Thread(operation);
                t.Start(argument);
            }
            else
            {
                operation.Invoke(argument);
            }
        }

        /// <summary>
        /// Clears the field before invoking the callback. The callback therefore runs at most once
        /// per operation, and it may start the next operation itself without being refused.
        /// </summary>
        private void notifySessionResult()
        {
            if (m_AsyncSessionResultNotify != null)
            {
                EventHandler<EventArgs> curNotifyFunc = m_AsyncSessionResultNotify;
                m_AsyncSessionResultNotify = null;
                curNotifyFunc(this, new EventArgs());
            }
        }

        /// <summary>
        /// Runs under m_SessionMutex, so a threaded start waits until the public method that
        /// created the thread has released its lock. The callback is raised while the lock is still
        /// held.
        /// </summary>
        private void startSession(Object argument)
        {
            SessionType type = (SessionType)argument;
            lock (m_SessionMutex)
            {
                switch (type)
                {
                    case SessionType.MonitorSession:
                        startMonitorSession();
                        break;
                    case SessionType.CommandSession:
                        startCommandSession();
                        break;
                    case SessionType.ConfigurationSession:
                        startConfigurationSession();
                        break;
                }
                notifySessionResult();
            }
        }

        /// <summary>
        /// Logout counterpart of startSession; stopAnything also calls it directly while already
        /// holding the lock.
        /// </summary>
        private void stopSession(Object argument)
        {
            SessionType type = (SessionType)argument;
            lock (m_SessionMutex)
            {
                switch (type)
                {
                    case SessionType.MonitorSession:
                        stopMonitorSession();
                        break;
                    case SessionType.CommandSession:
                        stopCommandSession();
                        break;
                    case SessionType.ConfigurationSession:
                        stopConfigurationSession();
                        break;
                }
                notifySessionResult();
            }
        }

        /// <summary>
        /// Logs out every session type in enum order. Each stopSession call also runs
        /// notifySessionResult, so any pending callback fires after the first type, and the final
        /// call here then does nothing.
        /// </summary>
        private void stopAnything(Object argument)
        {
            lock (m_SessionMutex)
            {
                foreach (SessionType type in Enum.GetValues(typeof(SessionType)))
                {
                    stopSession(type);
                }
                notifySessionResult();
            }
        }
        #endregion

        #region Session management
        /// <summary>
        /// Does nothing if the flag was cleared before the worker ran. Otherwise the flag becomes
        /// the login result, so a failed login leaves the session inactive.
        /// </summary>
        private void startMonitorSession()
        {
            if (m_MonitorActive)
            {
                m_MonitorActive = performSession(true, SessionType.MonitorSession);
            }
        }

        private void startCommandSession()
        {
            if (m_CommandActive)
            {
                m_CommandActive = performSession(true, SessionType.CommandSession);
            }
        }

        private void startConfigurationSession()
        {
            if (m_ConfigurationActive)
            {
                m_ConfigurationActive = performSession(true, SessionType.ConfigurationSession);
            }
        }

        /// <summary>
        /// Logs out only when a session ID exists, but always clears the flag, so a session whose
        /// login failed can still be stopped.
        /// </summary>
        private void stopMonitorSession()
        {
            if (m_MonitorSessionID != null)
            {
                performSession(false, SessionType.MonitorSession);
            }
            m_MonitorActive = false;
        }

        private void stopCommandSession()
        {
            if (m_CommandSessionID != null)
            {
                performSession(false, SessionType.CommandSession);
            }
            m_CommandActive = false;
        }

        private void stopConfigurationSession()
        {
            if (m_ConfigurationSessionID != null)
            {
                performSession(false, SessionType.ConfigurationSession);
            }
            m_ConfigurationActive = false;
        }

        // True when the login and its connection succeeded (for a logout: when the panel accepted it).
        private bool performSession(bool isLogin, SessionType typeOfSession)
        {
            // Login path: authenticate, then open the data connection. If the open fails, the
            // session is logged out and the sockets are closed, so the panel is not left holding a
            // session without its connection. The logout uses the ID that performLogin just
            // stored, and closeSockets then clears it.
            bool done = connectAndDoAuthSession(isLogin, typeOfSession);
            if (done)
            {
                if (isLogin)
                {
                    done = openSockets(typeOfSession);
                    if (!done)
                    {
                        // Logged in but the connection could not be opened: close the session again.
                        connectAndDoAuthSession(false, typeOfSession);
                        closeSockets(typeOfSession);
                    }
                }
            }

            // Runs whether or not the panel accepted the logout, so local sockets and the session
            // ID are cleared even when the panel rejects the logout or cannot be reached.
            if (!isLogin)
            {
                // Assert !isLogin
                closeSockets(typeOfSession);
            }
            return done;
        }

        /// <summary>
        /// Opens a fresh auth connection for a single login or logout exchange and closes it
        /// afterwards; the data connections are separate. Any exception, including a connect
        /// time-out, is logged, stored in ErrorString and turned into false. A refused login or
        /// logout also gives false, with ErrorString as performLogin left it.
        /// </summary>
        private bool connectAndDoAuthSession(bool isLogin, SessionType typeOfSession)
        {
            try
            {
                Logger.lockTrace("Connecting to " + (isLogin ? "login to" : "logout from") + m_RemoteAddress + ":" + m_RemoteAuthPort);

                using (TcpClient authTcpClient = connectTcpClientWithTimeout(m_RemoteAddress, m_RemoteAuthPort, DEFAULT_TCP_CONNECT_TIMEOUT_MS))
                {
                    // Recorded on every attempt, so it follows the local interface actually used
                    // to reach the panel.
                    m_LocalAddress = ((IPEndPoint)authTcpClient.Client.LocalEndPoint).Address.ToString();

                    using (NetworkStream authClientStream = authTcpClient.GetStream())
                    {
                        if (isLogin)
                        {
                            if (!performLogin(authClientStream, typeOfSession))
                            {
                                Logger.lockTrace("Cannot login!");
                                return false;
                            }
                        }
                        else
                        {
                            if (!performLogout(authClientStream, typeOfSession))
                            {
                                Logger.lockTrace("Cannot logout!");
                                return false;
                            }
                        }
                    }
                }

                return true;
            }
            catch (Exception e)
            {
                // The connection itself failed: say why, rather than keep an older error.
                m_error_string = e.Message;
                Logger.lockTrace("Error", e);
            }

            return false;
        }
        #endregion

        #region Socket management
        /// <summary>
        /// Connects to the monitor port and sends the session ID as a SESSION message without
        /// reading a reply. It then hands the client to a reader thread. Any failure is logged and
        /// gives null, which openSockets reports as a failed open.
        /// </summary>
        private TcpClient openMonitorSocket()
        {
            try
            {
                Logger.lockTrace("Connecting to monitor " + m_RemoteAddress + ":" + m_RemoteMonitorPort);

                TcpClient v_Monitor = connectTcpClientWithTimeout(m_RemoteAddress, m_RemoteMonitorPort, DEFAULT_TCP_CONNECT_TIMEOUT_MS);
                if (v_Monitor != null)
                {
                    sendAuthSessionMessage(v_Monitor, m_MonitorSessionID);

                    // A background thread does not keep the process running on exit.
                    Thread monitorThread = new Thread(handleMonitorClientComm);
                    monitorThread.IsBackground = true;
                    monitorThread.Start(v_Monitor);
                }

                return v_Monitor;
            }
            catch (Exception e)
            {
                Logger.lockTrace("Cannot start monitor connection: " + e.Message);
            }

            return null;
        }

        /// <summary>
        /// Runs on the thread started by openMonitorSocket for as long as the connection lasts.
        /// Each read waits up to the receive time-out for a whole document. Time-outs are idle
        /// ticks on which the refresh timer is checked, and interruptions are simply retried. Any
        /// other error, or a closed connection, ends the thread. The loop never closes the client
        /// itself; closeSockets owns that.
        /// </summary>
        private void handleMonitorClientComm(object argument)
        {
            TcpClient v_Monitor = (TcpClient)argument;

            NetworkStream v_MonitorStream = v_Monitor.GetStream();
            // The first refresh comes 30 seconds after the connection opens, not immediately.
            DateTime v_NextRefreshTime = DateTime.Now.AddSeconds(DEFAULT_MONITOR_REFERSH_PERIOD_S);

            String v_RemoteAddress = v_Monitor.Client.RemoteEndPoint.ToString();
            // The panel may push two documents in one segment, or one in two: read whole documents.
            XmlMessageReader v_Reader = new XmlMessageReader(v_MonitorStream);

            v_MonitorStream.ReadTimeout = DEFAULT_TCP_RECEIVE_TIMEOUT_MS;

            Logger.lockTrace("Starting handling of messages from " + v_RemoteAddress);

            while (true)
            {
                string v_MsgString = null;
                try
                {
                    v_MsgString = v_Reader.ReadMessage();
                }
                catch (Exception e)
                {
                    // Only socket errors carried as the inner exception are told apart. Anything
                    // else, including an error with no inner exception, is logged below and ends
                    // the loop.
                    if (e.InnerException is SocketException)
                    {
                        SocketError socketError = ((SocketException)e.InnerException).SocketErrorCode;

                        if (socketError == SocketError.Interrupted)
                        {
                            // Do nothing, just try to re-read...
                            continue;
                        }
                        // A receive time-out is TimedOut on .NET Framework and WouldBlock on Mono:
                        // both are the quiet time in which the status is refreshed.
                        else if (socketError == SocketError.WouldBlock || socketError == SocketError.TimedOut)
                        {
                            // When a refresh is due, success schedules the next one 30 seconds
                            // later and failure schedules a retry 1 second later. Example: a
                            // refresh failing because the temporary command login was refused is
                            // tried again on the first idle tick after one second.
                            if (DateTime.Now > v_NextRefreshTime)
                            {
                                if (safeSendRefreshCommand())
                                {
                                    v_NextRefreshTime = DateTime.Now.AddSeconds(DEFAULT_MONITOR_REFERSH_PERIOD_S);
                                }
                                else
                                {
                                    v_NextRefreshTime = DateTime.Now.AddSeconds(1);
                                }
                            }
                            // Short pause after an idle tick before reading again.
                            Thread.Sleep(200);
                            continue;
                        }
                    }

                    Logger.lockTrace("Error reading remote data: " + e.Message);
                    break;
                }

                // A null message is taken to mean the panel closed the connection.
                if (v_MsgString == null)
                {
                    Logger.lockTrace("Client disconnected");
                    break;
                }

                Logger.lockTrace("Got data from remote (" + v_RemoteAddress + "):" + Environment.NewLine + v_MsgString);

                handleMonitorMessage(v_MsgString);
            }

            Logger.lockTrace("Exiting handling of messages from " + v_RemoteAddress);
        }

        /// <summary>
        /// Handles documents whose root is EVENT. An event with status FINISH is reported with the
        /// flag false, and any other status with true; the text is the event type's name, or ""
        /// when the type is absent. It returns false, letting the next handler try, when no
        /// notifier is set, the root differs or parsing throws.
        /// </summary>
        private bool handleEventMessage(string messageStr)
        {
            IMonitor v_MonitorNotifier = m_MonitorNotifier;
            if (v_MonitorNotifier != null && XmlMessageReader.RootName(messageStr) == "EVENT")
            {
                try
                {
                    EVENT v_MonitorEvent = EVENT.Deserialize(messageStr);

                    bool status = true;
                    switch (v_MonitorEvent.EVENT_STATUS)
                    {
                        case EVENTEVENT_STATUS.FINISH:
                            status = false;
                            break;
                    }

                    string v_Text = (v_MonitorEvent.EVENT_TYPE != null) ? v_MonitorEvent.EVENT_TYPE.TYPE.ToString() : "";
                    IEvent ev = new GenericEvent(EventType.Status, v_Text, status, v_MonitorEvent);
                    v_MonitorNotifier.NotifyEvent(ev);

                    return true;
                }
                catch (Exception e)
                {
                    Logger.lockTrace("Error", e);
                }
            }
            return false;
        }

        /// <summary>
        /// Sends one event per LINE. A line becomes an Alarm event with the flag true if any of its
        /// statuses is alarm condition, alarm memory or tamper alarm; otherwise it is a Status
        /// event with the flag false. Example: a line whose statuses are tamper alarm plus any
        /// other status still counts as an alarm.
        /// </summary>
        private void notifyLinesStatus(IMonitor localMonitor, List<LINE> lines)
        {
            foreach (LINE line in lines)
            {
                bool alarm = false;
                foreach (_STATUS status in line.STATUS)
                {
                    if (status == _STATUS.ALARMCONDITION      // Real alarm
                        || status == _STATUS.ALARMMEMORY      // Alarm memory
                        || status == _STATUS.TAMPERALARM      // Tamper alarm
                       )
                    {
                        alarm = true;
                    }
                }
                IEvent ev = new GenericEvent((alarm ? EventType.Alarm : EventType.Status), line.NAME, alarm, line);
                localMonitor.NotifyEvent(ev);
            }
        }

        /// <summary>
        /// Handles documents whose root is STATUS. Every line is reported through
        /// notifyLinesStatus. For one particular sending device type, the whole document is also
        /// sent as a single Status event. It returns false when no notifier is set, the root
        /// differs or parsing throws.
        /// </summary>
        private bool handleStatusMessage(string messageStr)
        {
            IMonitor v_MonitorNotifier = m_MonitorNotifier;
            if (v_MonitorNotifier != null && XmlMessageReader.RootName(messageStr) == "STATUS")
            {
                try
                {
                    STATUS v_MonitorStatus = STATUS.Deserialize(messageStr);

                    // The top level structure
                    notifyLinesStatus(v_MonitorNotifier, v_MonitorStatus.LINE);

                    // Send the full text as a status with empty bool
                    if (v_MonitorStatus.FROM != null && v_MonitorStatus.FROM.DEVICE_TYPE == FROMDEVICE_TYPE.FR_CE_A1_L64_Defender64T)
                    {
                        // The text is the re-serialised object, not the exact bytes that were
                        // received.
                        IEvent ev = new GenericEvent(EventType.Status, v_MonitorStatus.Serialize(), false, v_MonitorStatus);
                        v_MonitorNotifier.NotifyEvent(ev);
                    }

                    return true;
                }
                catch (Exception e)
                {
                    Logger.lockTrace("Error", e);
                }
            }
            return false;
        }

        /// <summary>
        /// Offers the message to each handler in list order. If none accepts it, including when no
        /// notifier is set, it is only logged and dropped.
        /// </summary>
        private void handleMonitorMessage(String messageStr)
        {
            if (messageStr != null)
            {
                foreach (MonitorMessageHandler handler in m_MonitorMessageHandlers)
                {
                    if (handler.Invoke(messageStr))
                    {
                        return;
                    }
                }

                Logger.lockTrace("Unknown message, unable to complete parsing!");
            }
        }

        /// <summary>
        /// The command connection gets no session message when it opens; instead, each command
        /// carries the session ID in its AUTH element.
        /// </summary>
        private TcpClient openCommandSocket()
        {
            try
            {
                Logger.lockTrace("Connecting to command " + m_RemoteAddress + ":" + m_RemoteCommandPort);

                return connectTcpClientWithTimeout(m_RemoteAddress, m_RemoteCommandPort, DEFAULT_TCP_CONNECT_TIMEOUT_MS);
            }
            catch (Exception e)
            {
                Logger.lockTrace("Cannot start command connection: " + e.Message);
            }

            return null;
        }

        /// <summary>
        /// Like the monitor socket but without a reader thread: the configuration client and stream
        /// are handed to callers through the public accessors.
        /// </summary>
        private TcpClient openConfigurationSocket()
        {
            try
            {
                Logger.lockTrace("Connecting to conf " + m_RemoteAddress + ":" + m_RemoteConfigurationPort);

                TcpClient v_Configuration = connectTcpClientWithTimeout(m_RemoteAddress, m_RemoteConfigurationPort, DEFAULT_TCP_CONNECT_TIMEOUT_MS);
                if (v_Configuration != null)
                {
                    sendAuthSessionMessage(v_Configuration, m_ConfigurationSessionID);
                }

                return v_Configuration;
            }
            catch (Exception e)
            {
                Logger.lockTrace("Cannot start configuration connection: " + e.Message);
            }

            return null;
        }

        /// <summary>
        /// Connects with a bounded wait: BeginConnect, then wait up to timeoutMs on the handle. On
        /// time-out the client is closed and TimeoutException is thrown. A refused or failed
        /// connect surfaces as an exception from EndConnect. Every caller catches both cases and
        /// treats them as a failed open or login.
        /// </summary>
        private TcpClient connectTcpClientWithTimeout(string host, int port, int timeoutMs)
        {
            TcpClient tcp = new TcpClient();
            // Applies to reads on this client's socket, including the single auth reply read
            // during login and logout.
            tcp.ReceiveTimeout = DEFAULT_TCP_RECEIVE_TIMEOUT_MS;
            if (tcp != null && !tcp.Connected)
            {
                var result = tcp.BeginConnect(host, port, null, null);
                var wh = result.AsyncWaitHandle;
                try
                {
                    if (!result.AsyncWaitHandle.WaitOne(TimeSpan.FromMilliseconds(timeoutMs), false))
                    {
                        tcp.Close();
                        throw new TimeoutException("Timeout connecting to " + host + ":" + port);
                    }

                    // Completes the connect and rethrows any connection error that occurred
                    // asynchronously.
                    tcp.EndConnect(result);
                }
                finally
                {
                    // The wait handle is released on every path, including the time-out throw.
                    wh.Close();
                }
            }

            return tcp;
        }

        /// <summary>
        /// Opens the data connection of one type and stores its client and stream. It returns false
        /// when the open failed, leaving the client field null.
        /// </summary>
        private bool openSockets(SessionType typeOfSession)
        {
            switch (typeOfSession)
            {
                case SessionType.MonitorSession:
                    m_MonitorClient = openMonitorSocket();
                    if (m_MonitorClient != null)
                    {
                        m_MonitorStream = m_MonitorClient.GetStream();
                    }
                    return m_MonitorClient != null;

                case SessionType.CommandSession:
                    m_CommandClient = openCommandSocket();
                    if (m_CommandClient != null)
                    {
                        m_CommandStream = m_CommandClient.GetStream();
                        // Created once together with the stream and reused for every reply on this
                        // connection.
                        m_CommandReader = new XmlMessageReader(m_CommandStream);
                    }
                    return m_CommandClient != null;

                case SessionType.ConfigurationSession:
                    m_ConfigurationClient = openConfigurationSocket();
                    if (m_ConfigurationClient != null)
                    {
                        m_ConfigurationStream = m_ConfigurationClient.GetStream();
                    }
                    return m_ConfigurationClient != null;
            }
            return false;
        }

        /// <summary>
        /// Closes the client and stream of one type, nulls the fields and clears that type's
        /// session ID, so a later Start begins from scratch. Fields that are already null are
        /// skipped.
        /// </summary>
        private void closeSockets(SessionType typeOfSession)
        {
            switch (typeOfSession)
            {
                case SessionType.MonitorSession:
                    if (m_MonitorClient != null)
                    {
                        m_MonitorClient.Close();
                        m_MonitorClient = null;
                    }
                    if (m_MonitorStream != null)
                    {
                        m_MonitorStream.Close();
                        m_MonitorStream = null;
                    }
                    break;

                case SessionType.CommandSession:
                    if (m_CommandClient != null)
                    {
                        m_CommandClient.Close();
                        m_CommandClient = null;
                    }
                    if (m_CommandStream != null)
                    {
                        m_CommandStream.Close();
                        m_CommandStream = null;
                    }
                    m_CommandReader = null;
                    break;

                case SessionType.ConfigurationSession:
                    if (m_ConfigurationClient != null)
                    {
                        m_ConfigurationClient.Close();
                        m_ConfigurationClient = null;
                    }
                    if (m_ConfigurationStream != null)
                    {
                        m_ConfigurationStream.Close();
                        m_ConfigurationStream = null;
                    }
                    break;
            }
            // Runs even when no socket was open, which is how a failed open or logout still ends
            // with no session ID.
            setCurrentSessionIdByType(typeOfSession, null);
        }
        #endregion

        #region Session extraction
        /// <summary>
        /// Ports derive from the auth port: with 50000, command is 50001, configuration 50002 and
        /// monitor 50003.
        /// </summary>
        private void setupDefaultRemotePorts()
        {
            m_RemoteCommandPort = m_RemoteAuthPort + 1;
            m_RemoteConfigurationPort = m_RemoteAuthPort + 2;
            m_RemoteMonitorPort = m_RemoteAuthPort + 3;
        }

        /// <summary>
        /// Acts only when the login reply has a PORT element. Defaults are restored first so ports
        /// from an earlier login do not linger, then each positive port replaces its default.
        /// Example: auth 50000 and a reply with monitor 6000 and the other two at 0 gives monitor
        /// 6000, command 50001 and configuration 50002.
        /// </summary>
        private void getExtraPorts(SESSION response)
        {
            if (response.PORT != null)
            {
                setupDefaultRemotePorts();

                if (response.PORT.MON_PORT > 0)
                {
                    m_RemoteMonitorPort = (int)response.PORT.MON_PORT;
                }

                if (response.PORT.CMD_PORT > 0)
                {
                    m_RemoteCommandPort = (int)response.PORT.CMD_PORT;
                }

                if (response.PORT.CONF_PORT > 0)
                {
                    m_RemoteConfigurationPort = (int)response.PORT.CONF_PORT;
                }
            }
        }

        /// <summary>
        /// Replaces the partition lists with those in the reply; a missing PART_ARM or PART_UNARM
        /// element leaves the matching list empty.
        /// </summary>
        private void getPartitionsForUser(SESSION response)
        {
            m_ArmablePartitions.Clear();
            m_UnarmablePartitions.Clear();

            if (response.PART_ARM != null)
            {
                foreach (string partId in response.PART_ARM.PART_ID)
                {
                    m_ArmablePartitions.Add(partId);
                }
            }

            if (response.PART_UNARM != null)
            {
                foreach (string partId in response.PART_UNARM.PART_ID)
                {
                    m_UnarmablePartitions.Add(partId);
                }
            }

            // When the Specified flag is absent, the earlier value is kept rather than reset to
            // false.
            if (response.TOT_ARMSpecified)
            {
                m_CanTotArm = response.TOT_ARM;
            }

            if (response.TOT_UNARMSpecified)
            {
                m_CanTotUnarm = response.TOT_UNARM;
            }
        }

        /// <summary>
        /// Replaces the list of outputs with those in the reply; a missing OUTPUT element leaves it
        /// empty.
        /// </summary>
        private void getOutputsForUser(SESSION response)
        {
            m_SettableOutputs.Clear();

            if (response.OUTPUT != null)
            {
                foreach (string outId in response.OUTPUT.OUTPUT_ID)
                {
                    m_SettableOutputs.Add(outId);
                }
            }
        }
        #endregion

        #region Internal methods
        /// <summary>
        /// Sends the login SESSION on the auth stream and reads the reply. Success needs a status
        /// with code "0"; the session ID, ports, partitions and outputs are then taken from the
        /// reply. ErrorString becomes the reply's first status text, or "" when no reply came. This
        /// type's session ID is overwritten either way, with null on failure, and the result says
        /// whether an ID was stored.
        /// </summary>
        private bool performLogin(NetworkStream authClientStream, SessionType typeOfSession)
        {
            string newSessionId = null;

            SESSION reqSession = createSession(true, typeOfSession);

            SESSION respSession = sendSessionAndGetResponse(reqSession, authClientStream, true);
            if (respSession != null && isSessionSucceded(respSession))
            {
                newSessionId = respSession.SESSION_ID;

                getExtraPorts(respSession);
                getPartitionsForUser(respSession);
                getOutputsForUser(respSession);
            }
             if (respSession != null) 
            {
                m_error_string = getConnResult(respSession); 
            }
            else 
            {
                m_error_string = ""; 
            }

            setCurrentSessionIdByType(typeOfSession, newSessionId);

            return (newSessionId != null);
        }

        /// <summary>
        /// A logout counts as accepted only when the reply has a status with code "0". A missing
        /// reply, or a missing session ID (for which createSession returns null), gives false.
        /// </summary>
        private bool performLogout(NetworkStream authClientStream, SessionType typeOfSession)
        {
            SESSION reqSession = createSession(false, typeOfSession);

            SESSION respSession = sendSessionAndGetResponse(reqSession, authClientStream, true);
            if (respSession != null && isSessionSucceded(respSession))
            {
                return true;
            }

            return false;
        }

        /// <summary>
        /// A new reader is built for each reply. That fits the auth connection, where exactly one
        /// reply is read before the connection is dropped.
        /// </summary>
        private SESSION getResponseSession(NetworkStream authClientStream)
        {
            // The reply is read up to the end of its document, however the stream splits it.
            String respStr = new XmlMessageReader(authClientStream).ReadMessage();
            if (respStr != null)
            {
                Logger.lockTrace("Got response session: " + Environment.NewLine + respStr);
                return SESSION.Deserialize(respStr);
            }

            Logger.lockTrace("Cannot read response data");

            return null;
        }

        /// <summary>
        /// Uses the command connection's long-lived reader, unlike getResponseSession.
        /// </summary>
        private STATUS getResponseStatus(XmlMessageReader commandReader)
        {
            String respStr = commandReader.ReadMessage();
            if (respStr != null)
            {
                Logger.lockTrace("Got command response: " + Environment.NewLine + respStr);
                return STATUS.Deserialize(respStr);
            }

            Logger.lockTrace("Cannot read response data");

            return null;
        }

        /// <summary>
        /// Serialises the session as UTF-8 and writes it. With getResponse false nothing is read
        /// and null is returned; the monitor and configuration connections are opened this way.
        /// Write and read errors are logged and give null, so callers see a failure rather than an
        /// exception.
        /// </summary>
        private SESSION sendSessionAndGetResponse(SESSION session, NetworkStream authClientStream, bool getResponse)
        {
            if (session == null) 
            {
                Logger.lockTrace("Skipping null session sending");
                return null;
            }

            String sessionStr = session.Serialize();
            byte[] reqBytes = Encoding.UTF8.GetBytes(sessionStr);

            try
            {
                Logger.lockTrace("Going to send session (" + reqBytes.Length + " bytes)");

                authClientStream.Write(reqBytes, 0, reqBytes.Length);

                if (getResponse)
                {
                    return getResponseSession(authClientStream);
                }
            }
            catch (Exception e)
            {
                Logger.lockTrace("Error", e);
            }

            return null;
        }

        // The panel answers a COMMAND with a STATUS document.
        private STATUS sendCommandAndGetResponse(COMMAND command, NetworkStream commandClientStream, bool getResponse)
        {
            if (command == null) 
            {
                Logger.lockTrace("Skipping null command sending");
                return null;
            }

            // The host is resolved on every command and the first address returned becomes the TO
            // address. A name that resolves to nothing stops the command before anything is
            // written.
            IPAddress[] remoteIpAddresses = Dns.GetHostAddresses(m_RemoteAddress);

            if (remoteIpAddresses == null || remoteIpAddresses.Length == 0)
            {
                Logger.lockTrace("Cannot resolve " + m_RemoteAddress);
                return null;
            }

            FROM v_From = new FROM();
            v_From.ADDRESS = m_LocalAddress;
            v_From.DEVICE_TYPE = FROMDEVICE_TYPE.FR_MAP;

            FROM v_To = new FROM();
            v_To.ADDRESS =  remoteIpAddresses[0].ToString();
            v_To.DEVICE_TYPE = FROMDEVICE_TYPE.FR_MPE_ML_BUS;

            // FROM and TO are set on the caller's object, so the COMMAND passed in is changed by
            // the call.
            command.FROM = v_From;
            command.TO = v_To;

            String commandStr = command.Serialize();
            byte[] reqBytes = Encoding.UTF8.GetBytes(commandStr);

            try
            {
                lock (m_CommandMutex)
                {
                    Logger.lockTrace("Going to send command: " + Environment.NewLine + commandStr);

                    // Read under the command lock: when the command connection has been closed the
                    // reader is null, and the method returns before writing.
                    XmlMessageReader v_Reader = m_CommandReader;
                    if (v_Reader == null)
                    {
                        return null;
                    }

                    commandClientStream.Write(reqBytes, 0, reqBytes.Length);

                    // The reply is always read, so that it cannot be taken for the reply to the
                    // next command on this connection.
                    STATUS v_Reply = getResponseStatus(v_Reader);
                    if (getResponse)
                    {
                        return v_Reply;
                    }
                }
            }
            catch (Exception e)
            {
                Logger.lockTrace("Error", e);
            }

            return null;
        }

        /// <summary>
        /// Only a login for an active monitor session gets a CONNECTION element, carrying the local
        /// address and the monitor port. Logouts and inactive sessions get null, and createSession
        /// then leaves the element out.
        /// </summary>
        private CONNECTION createMonitorConnection(bool login)
        {
            if (!m_MonitorActive || !login) return null;

            CONNECTION v_Connection = new CONNECTION();
            v_Connection.TYPE = TYPE.MONITOR;
            v_Connection.TIME = null;
            v_Connection.SEC = null;

            NET v_Net = new NET();
            v_Net.ADDR = m_LocalAddress;
            v_Net.PORT_NUM = m_RemoteMonitorPort.ToString();

            v_Connection.NET = v_Net;

            return v_Connection;
        }

        /// <summary>
        /// Same rule as createMonitorConnection, carrying the configuration port.
        /// </summary>
        private CONNECTION createConfigurationConnection(bool login)
        {
            if (!m_ConfigurationActive || !login) return null;

            CONNECTION v_Connection = new CONNECTION();
            v_Connection.TYPE = TYPE.CONFIG;
            v_Connection.TIME = null;
            v_Connection.SEC = null;

            NET v_Net = new NET();
            v_Net.ADDR = m_LocalAddress;
            v_Net.PORT_NUM = m_RemoteConfigurationPort.ToString();

            v_Connection.NET = v_Net;

            return v_Connection;
        }

        /// <summary>
        /// Same rule as createMonitorConnection, carrying the command port; TIME is left as the
        /// CONNECTION object has it.
        /// </summary>
        private CONNECTION createCommandConnection(bool login)
        {
            if (!m_CommandActive || !login) return null;

            CONNECTION v_Connection = new CONNECTION();
            v_Connection.TYPE = TYPE.COMMAND;
            v_Connection.SEC = null;

            NET v_Net = new NET();
            v_Net.ADDR = m_LocalAddress;
            v_Net.PORT_NUM = m_RemoteCommandPort.ToString();

            v_Connection.NET = v_Net;

            return v_Connection;
        }

        private CONNECTION createConnectionForSessionType(bool login, SessionType typeOfSession)
        {
            switch (typeOfSession)
            {
                case SessionType.MonitorSession:
                    return createMonitorConnection(login);
                case SessionType.CommandSession:
                    return createCommandConnection(login);
                case SessionType.ConfigurationSession:
                    return createConfigurationConnection(login);
                default:
                    return null;
            }
        }

        /// <summary>
        /// Builds the login or logout request. A logout needs the current session ID and returns
        /// null without one. A login sends AUTH as null, because no ID exists yet at that point.
        /// CODE is the encoded user code in both cases. SERVICES marks only the requested type with
        /// "1" at login and all three with "0" at logout. PORT, OUTPUT and the partition lists are
        /// left null.
        /// </summary>
        private SESSION createSession(bool login, SessionType typeOfSession)
        {
            string curSessionId = getCurrentSessionIdByType(typeOfSession);
            if (!login && curSessionId == null)
            {
                Logger.lockTrace("Cannot create a logout session WITHOUT a SessionID, type " + typeOfSession.ToString());
                return null;
            }

            SESSION request = new SESSION();

            request.CODE = getControlPanelUserCode();
            request.AUTH = curSessionId;

            CONNECTION v_Connection = createConnectionForSessionType(login, typeOfSession);
            if (v_Connection != null)
            {
                request.CONNECTION.Add(v_Connection);
            }

            SERVICES v_Services = new SERVICES();

            if (login)
            {
                v_Services.MONITOR = (typeOfSession == SessionType.MonitorSession) ? "1" : "0";
                v_Services.COMMAND = (typeOfSession == SessionType.CommandSession) ? "1" : "0";
                v_Services.CONFIG = (typeOfSession == SessionType.ConfigurationSession) ? "1" : "0";
            }
            else
            {
                v_Services.MONITOR = "0";
                v_Services.COMMAND = "0";
                v_Services.CONFIG = "0";
            }

            request.SERVICES = v_Services;
            request.PORT = null;
            request.OUTPUT = null;
            request.PART_ARM = null;
            request.PART_UNARM = null;

            return request;
        }

        /// <summary>
        /// Any type outside the three known ones maps to null.
        /// </summary>
        private string getCurrentSessionIdByType(SessionType typeOfSession)
        {
            switch (typeOfSession)
            {
                case SessionType.MonitorSession:
                    return m_MonitorSessionID;
                case SessionType.CommandSession:
                    return m_CommandSessionID;
                case SessionType.ConfigurationSession:
                    return m_ConfigurationSessionID;
                default:
                    return null;
            }
        }

        /// <summary>
        /// Any type outside the three known ones is ignored.
        /// </summary>
        private void setCurrentSessionIdByType(SessionType typeOfSession, string sessionId)
        {
            switch (typeOfSession)
            {
                case SessionType.MonitorSession:
                    m_MonitorSessionID = sessionId;
                    break;
                case SessionType.CommandSession:
                    m_CommandSessionID = sessionId;
                    break;
                case SessionType.ConfigurationSession:
                    m_ConfigurationSessionID = sessionId;
                    break;
            }
        }

        /// <summary>
        /// Looks up by tag first and falls back to the position index when the tag lookup gives
        /// null; a null collection gives null.
        /// </summary>
        private SecurityParam findSecurityValue(String key, int index)
        {
            if (m_SecurityCollection != null)
            {
                SecurityParam toRet = (m_SecurityCollection[key]);
                if (toRet == null)
                {
                    toRet = m_SecurityCollection[index];
                }

                return toRet;
            }

            return null;
        }

        /// <summary>
        /// The code comes from the security collection, or the default when no parameter is found.
        /// Both paths pass it through EncryptDecrypt before it goes into the request.
        /// </summary>
        private string getControlPanelUserCode()
        {
            SecurityParam v_PanelCode = findSecurityValue(CONTROL_PANEL_CODE_KEY_TAG, CONTROL_PANEL_CODE_KEY_TAG_INDEX);
            if (v_PanelCode != null)
            {
                return EncryptDecrypt(v_PanelCode.Value);
            }

            return EncryptDecrypt(DEFAULT_CONTROL_PANEL_CODE_KEY);
        }

        /// <summary>
        /// XORs each input character with the key character at the same position modulo the key
        /// length. Each result is then written as uppercase hex of at least two digits, so a
        /// 6-character code whose results are all below 256 becomes 12 hex digits. A null input
        /// throws, since its Length is read straight away.
        /// </summary>
        public static string EncryptDecrypt(string textToEncrypt)
        {
            char[] cArray = CRIPTA_USER_CODE.ToCharArray();
            StringBuilder Code = new StringBuilder(textToEncrypt);
            StringBuilder TextToEncrypt = new StringBuilder(textToEncrypt.Length);
            char newSource;
            for (int i = 0; i < textToEncrypt.Length; i++)
            {
                newSource = Code[i];
                // The key repeats, so a code longer than the key does not run past its end.
                newSource ^= cArray[i % cArray.Length];
                TextToEncrypt.Append(newSource);
            }

            string result = TextToEncrypt.ToString();
            string s = "";
            char[] values = result.ToCharArray();

            foreach (char letter in values)
            {
                // Example: a character whose XOR result is 10 becomes "0A", and one of 300 becomes
                // "12C".
                int value = Convert.ToInt32(letter);

                // Two digits at least, so that the text can be read back two digits at a time.
                s += String.Format("{0:X2}", value);
            }

            return s;
        }

        private string getAuthenticationKey()
        {
            return null;
        }

        private string getAuthenticationToken(string key, string sessionId)
        {
            return sessionId;
        }

        /// <summary>
        /// Sent once, right after the monitor or configuration socket connects, with no reply read.
        /// It ties the new connection to the session ID from the login.
        /// </summary>
        private void sendAuthSessionMessage(TcpClient client, String sessionId)
        {
            NetworkStream v_TcpStream = client.GetStream();

            SESSION v_LoginSession = new SESSION();
            v_LoginSession.KEY = getAuthenticationKey();
            v_LoginSession.AUTH = getAuthenticationToken(v_LoginSession.KEY, sessionId);

            v_LoginSession.SERVICES = null;
            v_LoginSession.PORT = null;
            v_LoginSession.OUTPUT = null;
            v_LoginSession.PART_ARM = null;
            v_LoginSession.PART_UNARM = null;

            sendSessionAndGetResponse(v_LoginSession, v_TcpStream, false);
        }

        /// <summary>
        /// One status with code "0" is enough, even if other statuses in the same reply carry
        /// errors; a reply with no statuses fails.
        /// </summary>
        private bool isSessionSucceded(SESSION response)
        {
            foreach (STATUS status in response.STATUS)
            {
                if (status.ST_CODE != null && status.ST_CODE.Equals(ST_CODE_OK))
                {
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Takes the text of the first status that has one, or "" when none has; this may be a
        /// different status from the one that decided success.
        /// </summary>
        private String getConnResult(SESSION response) 
        {
            String connResult = "";
            foreach (STATUS status in response.STATUS)
            {
                if (status.ST_TXT != null)
                {
                    connResult = status.ST_TXT;
                    break;
                }
            }
            return connResult;
        }

        /// <summary>
        /// Called from the monitor thread to refresh the panel status. Holding m_SessionMutex keeps
        /// start and stop operations out while it runs. If a command session is open, the refresh
        /// goes on it and succeeds when any reply is read. Otherwise a command session is logged in
        /// just for this refresh and logged out again afterwards.
        /// </summary>
        private bool safeSendRefreshCommand()
        {
            lock (m_SessionMutex)
            {
                // Returns false once the monitor session has been stopped, so the monitor thread's
                // next attempt comes one second later.
                if (!m_MonitorActive)
                {
                    return false;
                }

                if (m_CommandStream != null)
                {
                    // A command session is open: refresh on it.
                    COMMAND refreshCommand = new COMMAND();
                    refreshCommand.AUTH = getAuthenticationToken(getAuthenticationKey(), m_CommandSessionID);
                    refreshCommand.OPERATION = new OPERATION();
                    refreshCommand.OPERATION.TYPE = OPERATIONTYPE.REFRESH;

                    return sendCommandAndGetResponse(refreshCommand, m_CommandStream, true) != null;
                }
                else
                {
                    // The flag must be true for startCommandSession to attempt a login and for the
                    // request to carry a CONNECTION element.
                    m_CommandActive = true;
                    startCommandSession();

                    // A null ID means the temporary login failed. In that case startCommandSession
                    // has already reset the flag to false, and false is returned.
                    if (m_CommandSessionID != null)
                    {
                        COMMAND refreshCommand = new COMMAND();
                        refreshCommand.AUTH = getAuthenticationToken(getAuthenticationKey(), m_CommandSessionID);
                        refreshCommand.OPERATION = new OPERATION();
                        refreshCommand.OPERATION.TYPE = OPERATIONTYPE.REFRESH;

                        sendCommandAndGetResponse(refreshCommand, m_CommandStream, false);

                        // Resets the command flag and logs out, closing the temporary connection.
                        // This happens even when the refresh got no reply, and the result is still
                        // true.
                        m_CommandActive = false;
                        stopCommandSession();

                        return true;
                    }
                }
                return false;
            }
        }
        #endregion
    }
}
