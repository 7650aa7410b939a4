namespace DevicesSupport.ControlPanel
{
    /// <summary>
    /// The three sessions a ControlPanelSession can open, each with its own login and connection.
    /// </summary>
    public enum SessionType
    {
        MonitorSession,
        CommandSession,
        ConfigurationSession
    }
}
