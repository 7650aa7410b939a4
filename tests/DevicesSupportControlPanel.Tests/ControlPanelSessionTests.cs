/*
 * Runs ControlPanelSession against a panel process that StandInProcess starts with command-line
 * options, and checks what the panel answers and pushes back. Each test starts its own panel
 * inside a using block, so no panel state carries from one test to the next. A RecordingMonitor
 * collects the events from the monitor session. Tests save monitor.Count as a mark before an
 * operation and wait only for events recorded after it. A few checks skip the session class and
 * talk to the panel's command or configuration port over a raw TcpClient, to see how the panel
 * treats a given AUTH value.
 */
using System;
using System.Linq;
using System.Net.Sockets;
using System.Text;
using DevicesSupport.ControlPanel;
using DevicesSupport.ControlPanel.Monitor;
using DevicesSupport.ControlPanel.Protocol;
using DevicesSupport.ControlPanel.Security;
using PanelStandIn;
using Xunit;

namespace DevicesSupportControlPanel.Tests
{
    /// <summary>
    /// ControlPanelSession against the stand-in panel: login with the panel code, the monitor session
    /// and its events, arming and disarming, logout, and a refused code.
    /// </summary>
    public class ControlPanelSessionTests
    {
        /// <summary>
        /// Upper bound for every wait on monitor events and on the panel log; a wait that runs out
        /// yields null and fails its assert.
        /// </summary>
        private static readonly TimeSpan WAIT = TimeSpan.FromSeconds(15);

        // Two partitions in area 1, a line in each; code 123456 holds partition 1 only, 999999 both.
        private static readonly string[] PANEL = {
            "--partition", "1:1", "--partition", "2:1",
            "--line", "Door:1", "--line", "Window:2",
            "--code", "123456:1", "--code", "999999",
        };

        /// <summary>
        /// Wraps the panel code as the single parameter in the collection, under the key that
        /// ControlPanelSession reads when it logs in.
        /// </summary>
        private static SecurityParamCollection Code(string panelCode)
        {
            return new SecurityParamCollection(new[] { new SecurityParam(ControlPanelSession.CONTROL_PANEL_CODE_KEY_TAG, panelCode) });
        }

        /// <summary>
        /// A missing line gives false instead of throwing, so this can sit inside a wait predicate
        /// while statuses are still arriving.
        /// </summary>
        private static bool LineHas(STATUS status, string line, _STATUS state)
        {
            LINE found = status.LINE.FirstOrDefault(l => l.NAME == line);
            return found != null && found.STATUS.Contains(state);
        }

        /// <summary>The panel's whole STATUS pushed after position 'from' that matches.</summary>
        private static STATUS WaitForStatus(RecordingMonitor monitor, int from, Func<STATUS, bool> match, StandInProcess panel)
        {
            // Only events at index 'from' or later count, so an earlier STATUS, such as the one
            // pushed at login, cannot satisfy a wait that starts at a later mark.
            IEvent ev = monitor.WaitFor(e => e.Data is STATUS && match((STATUS)e.Data), from, WAIT);
            // On failure the message lists every recorded event as type/status/data-type, plus the
            // panel's log, so a timeout shows what did arrive.
            Assert.True(ev != null, "No such STATUS from the panel. Events: " + String.Join(" | ", monitor.Events.Select(e => e.Type + "/" + e.Status + "/" + e.Data.GetType().Name))
                + Environment.NewLine + panel.Log);
            return (STATUS)ev.Data;
        }

        /// <summary>A COMMAND sent straight to the panel's command port, and its answer.</summary>
        private static STATUS RawCommand(StandInProcess panel, string auth, OPERATIONTYPE type)
        {
            // Uses its own connection instead of the session, so any AUTH value can be sent,
            // including an id the session has already given up.
            using (TcpClient client = new TcpClient())
            {
                client.Connect(panel.Address, panel.CommandPort);
                // Ten seconds bounds the read, so a panel that never answers fails the test
                // instead of hanging it.
                client.ReceiveTimeout = 10000;
                NetworkStream stream = client.GetStream();
                COMMAND command = new COMMAND();
                command.AUTH = auth;
                command.OPERATION = new OPERATION();
                command.OPERATION.TYPE = type;
                // The XML goes out as UTF-8 with no framing, and XmlMessageReader reads back
                // exactly one message as the answer.
                byte[] bytes = Encoding.UTF8.GetBytes(command.Serialize());
                stream.Write(bytes, 0, bytes.Length);
                return STATUS.Deserialize(new XmlMessageReader(stream).ReadMessage());
            }
        }

        [Fact]
        public void LogsInMonitorsArmsAndLogsOut()
        {
            using (StandInProcess panel = StandInProcess.Start(PANEL))
            {
                ControlPanelSession session = new ControlPanelSession(panel.Endpoint, Code("123456"));
                RecordingMonitor monitor = new RecordingMonitor();

                // Login for the monitor: a session id, and the panel's status as the first event.
                Assert.True(session.StartMonitorSession(monitor, null));
                // A successful login still leaves a text in ErrorString, and that text contains
                // the monitor session id.
                Assert.True(session.MonitorActive, session.ErrorString + Environment.NewLine + panel.Log);
                Assert.NotNull(session.MonitorSessionID);
                Assert.Contains(session.MonitorSessionID, session.ErrorString);

                // Besides the whole STATUS, the first push also produces one event per line, with
                // Text set to the line name and Data set to the LINE.
                IEvent doorEvent = monitor.WaitFor(e => e.Text == "Door", 0, WAIT);
                Assert.NotNull(doorEvent);
                Assert.Equal(EventType.Status, doorEvent.Type);
                Assert.Contains(_STATUS.UNARMED, ((LINE)doorEvent.Data).STATUS);
                // A predicate that accepts everything, starting from index 0, returns the first
                // STATUS the panel pushed.
                STATUS initial = WaitForStatus(monitor, 0, s => true, panel);
                Assert.True(LineHas(initial, "Window", _STATUS.UNARMED));

                // Login for commands, on the port the panel announced.
                Assert.True(session.StartCommandSession(null));
                Assert.True(session.CommandActive, session.ErrorString + Environment.NewLine + panel.Log);
                Assert.NotNull(session.CommandSessionID);
                // Each login gets its own id from the panel, so the monitor and command sessions
                // are separate on the panel side.
                Assert.NotEqual(session.MonitorSessionID, session.CommandSessionID);

                // Partial arm: the code's partition 1 (Door) is armed, partition 2 (Window) is not.
                int mark = monitor.Count;
                // Code 123456 holds only partition 1, so a partial arm arms Door and leaves
                // Window, in partition 2, unarmed.
                Assert.True(session.ControlPanelArm(false, true), session.ErrorString);
                // The arm is reported as an EVENT with Status true, ON, and the mode name
                // PARTIAL_USE in Text.
                IEvent armEvent = monitor.WaitFor(e => e.Data is EVENT, mark, WAIT);
                Assert.NotNull(armEvent);
                Assert.True(armEvent.Status);
                Assert.Equal("PARTIAL_USE", armEvent.Text);
                Assert.Equal(OPERATIONOPERATION_STATUS.ON, ((EVENT)armEvent.Data).EVENT_TYPE.OPERATION_STATUS);
                // Other pushes may come first, so this waits for a STATUS in which Door is armed
                // instead of taking the next one.
                STATUS armed = WaitForStatus(monitor, mark, s => LineHas(s, "Door", _STATUS.ARMED), panel);
                Assert.True(LineHas(armed, "Window", _STATUS.UNARMED));
                Assert.Contains("PARTIAL ARMED", armed.ST_TXT);

                // A total arm needs a code that holds every partition: refused, and nothing changes.
                mark = monitor.Count;
                // The mark is taken before this refused arm, so the disarm wait below starts
                // before it; a refusal that pushed an EVENT would be caught there.
                Assert.False(session.ControlPanelArm(true, true));
                Assert.False(String.IsNullOrEmpty(session.ErrorString));

                // Disarm.
                Assert.True(session.ControlPanelArm(false, false), session.ErrorString);
                IEvent disarmEvent = monitor.WaitFor(e => e.Data is EVENT, mark, WAIT);
                Assert.NotNull(disarmEvent);
                // Disarming is the same kind of EVENT, with Status false and OFF.
                Assert.False(disarmEvent.Status);
                Assert.Equal(OPERATIONOPERATION_STATUS.OFF, ((EVENT)disarmEvent.Data).EVENT_TYPE.OPERATION_STATUS);
                STATUS disarmed = WaitForStatus(monitor, mark, s => LineHas(s, "Door", _STATUS.UNARMED), panel);
                Assert.Contains("UNARMED", disarmed.ST_TXT);

                // Logout of both sessions; the panel no longer knows the command session.
                string commandSessionId = session.CommandSessionID;
                // Stopping a session clears its id, which is why the command id was saved above
                // for the raw check.
                Assert.True(session.StopCommandSession(null));
                Assert.False(session.CommandActive);
                Assert.Null(session.CommandSessionID);
                Assert.True(session.StopMonitorSession(null));
                Assert.False(session.MonitorActive);
                Assert.Null(session.MonitorSessionID);

                // After logout the panel answers the old id with UNKNOWN_SESSION and repeats the
                // id in ST_TXT.
                STATUS refused = RawCommand(panel, commandSessionId, OPERATIONTYPE.REFRESH);
                Assert.Equal(StatusCodes.UNKNOWN_SESSION, refused.ST_CODE);
                Assert.Contains(commandSessionId, refused.ST_TXT);
            }
        }

        [Fact]
        public void TotalArmWithACodeHoldingEveryPartition()
        {
            using (StandInProcess panel = StandInProcess.Start(PANEL))
            {
                ControlPanelSession session = new ControlPanelSession(panel.Endpoint, Code("999999"));
                RecordingMonitor monitor = new RecordingMonitor();
                // The finally block makes Dispose run even when an assert fails, and the checks
                // after it confirm that Dispose ends both sessions.
                try
                {
                    Assert.True(session.StartMonitorSession(monitor, null));
                    Assert.True(session.MonitorActive, session.ErrorString + Environment.NewLine + panel.Log);
                    Assert.True(session.StartCommandSession(null));
                    Assert.True(session.CommandActive, session.ErrorString);

                    // Waiting for the initial status before taking the mark keeps the login pushes
                    // out of the arm wait.
                    WaitForStatus(monitor, 0, s => true, panel);
                    int mark = monitor.Count;
                    // Code 999999 holds both partitions, so a total arm is accepted and both lines
                    // end up armed.
                    Assert.True(session.ControlPanelArm(true, true), session.ErrorString);
                    IEvent armEvent = monitor.WaitFor(e => e.Data is EVENT, mark, WAIT);
                    Assert.NotNull(armEvent);
                    Assert.Equal("TOTAL_USE", armEvent.Text);
                    STATUS armed = WaitForStatus(monitor, mark, s => LineHas(s, "Door", _STATUS.ARMED), panel);
                    Assert.True(LineHas(armed, "Window", _STATUS.ARMED));
                    Assert.Contains("TOTAL ARMED", armed.ST_TXT);

                    // Arming again changes nothing: accepted, and said so.
                    Assert.True(session.ControlPanelArm(true, true), session.ErrorString);
                    Assert.Contains("already armed", session.ErrorString);
                }
                finally
                {
                    session.Dispose();
                }
                Assert.False(session.MonitorActive);
                Assert.False(session.CommandActive);
            }
        }

        [Fact]
        public void AWrongPanelCodeIsRefusedWithThePanelsText()
        {
            using (StandInProcess panel = StandInProcess.Start(PANEL))
            {
                ControlPanelSession session = new ControlPanelSession(panel.Endpoint, Code("111111"));
                RecordingMonitor monitor = new RecordingMonitor();

                // The return value is not checked; the outcome is read from ErrorString, the
                // session id and the monitor instead.
                session.StartMonitorSession(monitor, null);

                // ErrorString carries the panel's wrong-code text exactly, and the monitor gets no
                // event when the login fails.
                Assert.Equal(StatusCodes.WRONG_CODE_TEXT, session.ErrorString);
                Assert.Null(session.MonitorSessionID);
                Assert.False(session.MonitorActive);
                Assert.Equal(0, monitor.Count);

                // The same panel takes the right code.
                ControlPanelSession good = new ControlPanelSession(panel.Endpoint, Code("123456"));
                // A command session alone, without a monitor session, logs in on the same panel
                // once the code is right.
                Assert.True(good.StartCommandSession(null));
                Assert.NotNull(good.CommandSessionID);
                good.Dispose();
            }
        }

        [Fact]
        public void WithNoSecurityCollectionTheDefaultCodeLogsIn()
        {
            // This panel is started with a single code and no partitions or lines.
            using (StandInProcess panel = StandInProcess.Start("--code", "000000"))
            {
                // Null in place of a security collection; the login must still succeed, so the
                // session has to supply a code of its own.
                ControlPanelSession session = new ControlPanelSession(panel.Endpoint, null);
                Assert.True(session.StartCommandSession(null), session.ErrorString + Environment.NewLine + panel.Log);
                Assert.NotNull(session.CommandSessionID);
                session.Dispose();
            }
        }

        [Fact]
        public void TheConfigurationSessionHandsOverItsConnection()
        {
            using (StandInProcess panel = StandInProcess.Start(PANEL))
            {
                ControlPanelSession session = new ControlPanelSession(panel.Endpoint, Code("999999"));
                // A configuration session leaves its TcpClient and stream open and exposes them to
                // the caller after login.
                Assert.True(session.StartConfigurationSession(null));
                Assert.True(session.ConfigurationActive, session.ErrorString + Environment.NewLine + panel.Log);
                Assert.NotNull(session.ConfigurationSessionID);
                Assert.NotNull(session.ConfigurationStream);
                Assert.True(session.ConfigurationClient.Connected);

                // Stopping the session clears the stream and the id.
                Assert.True(session.StopConfigurationSession(null));
                Assert.False(session.ConfigurationActive);
                Assert.Null(session.ConfigurationStream);
                Assert.Null(session.ConfigurationSessionID);

                // A configuration connection whose SESSION names no open session is closed at once.
                using (TcpClient client = new TcpClient())
                {
                    // A raw connection to the configuration port, sending a SESSION whose AUTH
                    // names no open session.
                    client.Connect(panel.Address, panel.ConfigPort);
                    client.ReceiveTimeout = 10000;
                    NetworkStream stream = client.GetStream();
                    SESSION auth = new SESSION();
                    auth.AUTH = "NOSUCHID";
                    byte[] bytes = Encoding.UTF8.GetBytes(auth.Serialize());
                    stream.Write(bytes, 0, bytes.Length);
                    // Read returns 0 only when the panel closes the connection, so it sent nothing
                    // back; ReceiveTimeout keeps this read bounded.
                    Assert.Equal(0, stream.Read(new byte[16], 0, 16));
                }
                // The panel's log gives the reason it closed the connection, naming the unknown
                // id.
                Assert.True(panel.WaitForLog("no configuration session NOSUCHID", WAIT), panel.Log);
            }
        }
    }
}
