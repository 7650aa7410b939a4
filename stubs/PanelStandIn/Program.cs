using System;
using System.Net.Sockets;
using System.Threading;

namespace PanelStandIn
{
    /// <summary>
    /// A stand-in for the alarm panel, on a loopback address: it takes the logins of
    /// DevicesSupport.ControlPanel.ControlPanelSession, arms and disarms its partitions on command,
    /// pushes its status to the monitor connections, and hands configuration connections to
    /// ConfigurationHandler. Settings: see PanelSettings.Usage (--help).
    /// </summary>
    public static class Program
    {
        public static int Main(string[] args)
        {
            PanelSettings settings;
            PanelState state;
            try
            {
                settings = PanelSettings.Parse(args);
                if (settings.ShowHelp)
                {
                    Console.Out.WriteLine(PanelSettings.Usage);
                    return 0;
                }
                state = PanelState.FromSettings(settings);
                state.ApplyMemorySettings(settings);
            }
            catch (SettingsException e)
            {
                Console.Error.WriteLine(e.Message);
                Console.Error.WriteLine(PanelSettings.Usage);
                return 2;
            }

            using (PanelServer server = new PanelServer(settings, state))
            {
                try
                {
                    server.Start();
                    SerialLink.Start(server);
                }
                catch (SocketException e)
                {
                    Console.Error.WriteLine("Cannot listen on " + settings.Address + ": " + e.Message);
                    return 1;
                }

                Console.Out.WriteLine(server.ReadyLine);
                Console.Out.Flush();
                Log.Write(state.Summary());

                ManualResetEvent quit = new ManualResetEvent(false);
                Console.CancelKeyPress += (sender, e) => { e.Cancel = true; quit.Set(); };
                Thread console = new Thread(new ConsoleCommands(server, quit).Run);
                console.IsBackground = true;
                console.Start();

                quit.WaitOne();
                Log.Write("stopping");
            }
            return 0;
        }
    }
}
