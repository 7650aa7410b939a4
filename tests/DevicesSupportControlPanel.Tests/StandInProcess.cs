using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace DevicesSupportControlPanel.Tests
{
    /// <summary>
    /// The stand-in panel (stubs/PanelStandIn) run as its own process on loopback ports that were
    /// free a moment before, with the settings a test gives. Dispose stops it.
    /// </summary>
    public sealed class StandInProcess : IDisposable
    {
        private static readonly TimeSpan READY_TIMEOUT = TimeSpan.FromSeconds(30);

        private readonly Process m_Process;
        private readonly StringBuilder m_Log = new StringBuilder();
        private readonly ManualResetEvent m_Ready = new ManualResetEvent(false);
        /// <summary>
        /// Written only by the output handler, once, just before m_Ready is set, so it is stable
        /// once waitReady returns.
        /// </summary>
        private string m_ReadyLine;

        /// <summary>
        /// Set by startWithRetry only after the ready line has been seen and checked.
        /// </summary>
        public string Address { get; private set; }
        public int AuthPort { get; private set; }
        public int CommandPort { get; private set; }
        public int ConfigPort { get; private set; }
        public int MonitorPort { get; private set; }

        /// <summary>The address ControlPanelSession takes: the panel's address and authentication port.</summary>
        public string Endpoint { get { return Address + ":" + AuthPort; } }

        /// <summary>What the stand-in logged so far, for the message of a failed assertion.</summary>
        public string Log
        {
            get
            {
                lock (m_Log)
                {
                    return m_Log.ToString();
                }
            }
        }

        /// <summary>Whether the stand-in logs this text within the time given (its log arrives a little after it acts).</summary>
        public bool WaitForLog(string text, TimeSpan timeout)
        {
            DateTime deadline = DateTime.Now + timeout;
            // The log has no change signal, so this polls every 50 ms, and each check copies the
            // whole log under its lock.
            while (!Log.Contains(text))
            {
                if (DateTime.Now > deadline)
                {
                    return false;
                }
                Thread.Sleep(50);
            }
            return true;
        }

        /// <summary>Starts the stand-in with its address and four free ports on the command line, then the given settings.</summary>
        public static StandInProcess Start(params string[] settings)
        {
            // Ports go in the order auth, command, config, monitor, and the test's settings are
            // appended after the port options.
            return startWithRetry(ports => new[]
            {
                "--address", "127.0.0.1",
                "--auth-port", ports[0].ToString(),
                "--command-port", ports[1].ToString(),
                "--config-port", ports[2].ToString(),
                "--monitor-port", ports[3].ToString(),
            }.Concat(settings).ToArray());
        }

        private static StandInProcess startWithRetry(Func<int[], string[]> arguments)
        {
            // A port found free may be taken before the stand-in opens it: then it exits, and is
            // started again on other ports.
            Exception last = null;
            // Each attempt picks fresh ports. If all three fail, the last exception is rethrown.
            for (int attempt = 0; attempt < 3; attempt++)
            {
                int[] ports = FreePorts(4);
                StandInProcess standIn = new StandInProcess(arguments(ports));
                try
                {
                    standIn.waitReady();
                    standIn.Address = "127.0.0.1";
                    standIn.AuthPort = ports[0];
                    standIn.CommandPort = ports[1];
                    standIn.ConfigPort = ports[2];
                    standIn.MonitorPort = ports[3];
                    string expected = "PanelStandIn ready address=127.0.0.1 auth=" + ports[0] + " command=" + ports[1]
                        + " config=" + ports[2] + " monitor=" + ports[3];
                    if (standIn.m_ReadyLine != expected)
                    {
                        throw new InvalidOperationException("Unexpected ready line: " + standIn.m_ReadyLine);
                    }
                    return standIn;
                }
                catch (Exception e)
                {
                    last = e;
                    // Stops the failed process before the next attempt starts another one.
                    standIn.Dispose();
                }
            }
            throw last;
        }

        /// <summary>Loopback ports that no one listens on, each different.</summary>
        public static int[] FreePorts(int count)
        {
            List<TcpListener> listeners = new List<TcpListener>();
            try
            {
                for (int i = 0; i < count; i++)
                {
                    TcpListener listener = new TcpListener(IPAddress.Loopback, 0);
                    listener.Start();
                    listeners.Add(listener);
                }
                // After Start, LocalEndpoint carries the port the system actually assigned.
                return listeners.Select(l => ((IPEndPoint)l.LocalEndpoint).Port).ToArray();
            }
            finally
            {
                foreach (TcpListener listener in listeners)
                {
                    listener.Stop();
                }
            }
        }

        private StandInProcess(string[] arguments)
        {
            string exe = Path.Combine(testDirectory(), "PanelStandIn.exe");
            if (!File.Exists(exe))
            {
                throw new FileNotFoundException("The stand-in is not beside the tests", exe);
            }
            string args = String.Join(" ", arguments.Select(quote));

            ProcessStartInfo info = new ProcessStartInfo();
            // Type.GetType("Mono.Runtime") is non-null only under Mono. There the executable is
            // launched through the mono host, with the quoted path as its first argument.
            if (Type.GetType("Mono.Runtime") != null)
            {
                info.FileName = "mono";
                info.Arguments = quote(exe) + " " + args;
            }
            else
            {
                info.FileName = exe;
                info.Arguments = args;
            }
            info.UseShellExecute = false;
            // Standard input is redirected so Dispose can send the quit line.
            info.RedirectStandardInput = true;
            info.RedirectStandardOutput = true;
            info.RedirectStandardError = true;
            info.CreateNoWindow = true;

            m_Process = new Process();
            m_Process.StartInfo = info;
            m_Process.OutputDataReceived += (sender, e) =>
            {
                if (e.Data == null) return;
                append("out: " + e.Data);
                // Only the first ready line counts; later ones are just logged. Standard output
                // lines are logged with an "out: " prefix, error lines without one.
                if (e.Data.StartsWith("PanelStandIn ready") && m_ReadyLine == null)
                {
                    m_ReadyLine = e.Data;
                    m_Ready.Set();
                }
            };
            m_Process.ErrorDataReceived += (sender, e) =>
            {
                if (e.Data != null) append(e.Data);
            };
            m_Process.Start();
            // The handlers are attached before Start and asynchronous reading begins right after
            // it, so no early line is lost.
            m_Process.BeginOutputReadLine();
            m_Process.BeginErrorReadLine();
        }

        private void append(string line)
        {
            lock (m_Log)
            {
                m_Log.AppendLine(line);
            }
        }

        private void waitReady()
        {
            DateTime deadline = DateTime.Now + READY_TIMEOUT;
            // Waits in 100 ms slices so an early exit is noticed without waiting out the full 30
            // seconds.
            while (!m_Ready.WaitOne(100))
            {
                if (m_Process.HasExited)
                {
                    // The untimed WaitForExit lets the asynchronous readers drain the remaining
                    // output into the log before the log goes into the message.
                    m_Process.WaitForExit();
                    throw new InvalidOperationException("The stand-in exited with " + m_Process.ExitCode + ":" + Environment.NewLine + Log);
                }
                if (DateTime.Now > deadline)
                {
                    throw new TimeoutException("The stand-in did not get ready:" + Environment.NewLine + Log);
                }
            }
        }

        private static string testDirectory()
        {
            // The tests may run from a shadow copy: the stand-in is beside the original.
            string codeBase = typeof(StandInProcess).Assembly.CodeBase;
            // CodeBase is a file URI; LocalPath turns it into a file-system path.
            return Path.GetDirectoryName(new Uri(codeBase).LocalPath);
        }

        private static string quote(string arg)
        {
            // Backslashes are doubled before quotes are escaped, so the escaping backslashes are
            // not doubled again; C:\a"b becomes "C:\\a\"b".
            return "\"" + arg.Replace("\\", "\\\\").Replace("\"", "\\\"") + "\"";
        }

        public void Dispose()
        {
            try
            {
                if (!m_Process.HasExited)
                {
                    m_Process.StandardInput.WriteLine("quit");
                    m_Process.StandardInput.Flush();
                    if (!m_Process.WaitForExit(5000))
                    {
                        m_Process.Kill();
                        m_Process.WaitForExit(5000);
                    }
                }
            }
            catch (Exception)
            {
                // Already gone.
            }
            // Runs whether or not stopping succeeded, releasing the Process handle and its
            // streams.
            m_Process.Dispose();
        }
    }
}
