// The alarm panel's stand-in: the handler that serves one configuration connection.

namespace PanelStandIn
{
    /// <summary>
    /// The panel's side of the configuration exchange with the panel driver: it reads the driver's
    /// requests from the connection's Stream and writes the panel's replies, from and to the panel's
    /// state. One handler serves one connection; Serve returns when the connection ends.
    ///
    /// The driver's exchange is in ConfigurationExchange.cs.
    /// </summary>
    public partial class ConfigurationHandler
    {
        private readonly PanelState m_State;
        private readonly PanelSettings m_Settings;

        public ConfigurationHandler(PanelState state, PanelSettings settings)
        {
            m_State = state;
            m_Settings = settings;
        }

        public void Serve(ConfigurationConnection connection)
        {
            Exchange(connection);
        }
    }
}
