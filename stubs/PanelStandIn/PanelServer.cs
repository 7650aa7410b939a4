// The alarm panel's stand-in: the panel on the network (its four ports, sessions and state).

using System;

namespace PanelStandIn
{
    /// <summary>
    /// The panel on the network: its four ports, its sessions and its state.
    /// </summary>
    public class PanelServer : IDisposable
    {
        public PanelServer(PanelSettings settings, PanelState state)
        {
            Settings = settings;
            State = state;
            Address = settings.Address;
            Sessions = new SessionRegistry();
            Monitor = new MonitorService(this, Address, settings.MonitorPort);
            Command = new CommandService(this, Address, settings.CommandPort);
            Configuration = new ConfigurationService(this, Address, settings.ConfigPort);
            Authentication = new AuthenticationService(this, Address, settings.AuthPort);
        }

        public PanelSettings Settings { get; private set; }
        public PanelState State { get; private set; }
        public string Address { get; private set; }
        public SessionRegistry Sessions { get; private set; }

        public AuthenticationService Authentication { get; private set; }
        public CommandService Command { get; private set; }
        public ConfigurationService Configuration { get; private set; }
        public MonitorService Monitor { get; private set; }

        /// <summary>
        /// Opens the ports: the authentication port last, so that a login is taken only when the
        /// ports it announces are open.
        /// </summary>
        public void Start()
        {
            Monitor.Start();
            Command.Start();
            Configuration.Start();
            Authentication.Start();
        }

        /// <summary>The line written on standard output once the ports are open.</summary>
        public string ReadyLine
        {
            get
            {
                return "PanelStandIn ready address=" + Address
                    + " auth=" + Authentication.Port
                    + " command=" + Command.Port
                    + " config=" + Configuration.Port
                    + " monitor=" + Monitor.Port;
            }
        }

        public void Dispose()
        {
            Authentication.Stop();
            Sessions.CloseAll();
            Command.Stop();
            Configuration.Stop();
            Monitor.Stop();
        }
    }
}
