// The alarm panel's stand-in: its console commands (status, open, close, quit).

using System;
using System.Threading;

namespace PanelStandIn
{
    /// <summary>
    /// Commands typed on standard input: status, open LINE, close LINE, quit. The end of standard
    /// input does not stop the panel (it may run in the background); quit, Ctrl+C or a signal does.
    /// Other parts add their own commands by implementing TryRun.
    /// </summary>
    public partial class ConsoleCommands
    {
        private readonly PanelServer m_Server;
        private readonly ManualResetEvent m_Quit;

        public ConsoleCommands(PanelServer server, ManualResetEvent quit)
        {
            m_Server = server;
            m_Quit = quit;
        }

        partial void TryRun(string command, string argument, ref bool handled);

        public void Run()
        {
            string input;
            while ((input = Console.In.ReadLine()) != null)
            {
                input = input.Trim();
                if (input.Length == 0)
                {
                    continue;
                }
                int space = input.IndexOf(' ');
                string command = (space < 0 ? input : input.Substring(0, space)).ToLowerInvariant();
                string argument = space < 0 ? "" : input.Substring(space + 1).Trim();
                bool handled = false;
                TryRun(command, argument, ref handled);
                if (handled)
                {
                    continue;
                }

                PanelState state = m_Server.State;
                switch (command)
                {
                    case "quit":
                        m_Quit.Set();
                        return;
                    case "status":
                        lock (state.SyncRoot)
                        {
                            Console.Out.WriteLine(state.Summary());
                            foreach (Line line in state.Lines)
                            {
                                Console.Out.WriteLine("  " + line.Name + " (partition " + line.PartitionId + "): "
                                    + (state.IsLineArmed(line) ? "ARMED" : "UNARMED") + ", " + (line.Open ? "OPEN" : "CLOSED")
                                    + (state.IsLineInAlarm(line) ? ", ALARM" : line.AlarmMemory ? ", ALARM MEMORY" : ""));
                            }
                            Console.Out.WriteLine("  sessions open: " + m_Server.Sessions.Count);
                        }
                        break;
                    case "open":
                    case "close":
                        PanelResult result = state.SetLineOpen(argument, command == "open");
                        Console.Out.WriteLine(result.Text);
                        break;
                    default:
                        Console.Out.WriteLine("Commands: status, open LINE, close LINE, quit");
                        break;
                }
                Console.Out.Flush();
            }
        }
    }
}
