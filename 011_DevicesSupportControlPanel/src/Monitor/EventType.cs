namespace DevicesSupport.ControlPanel.Monitor
{
    /// <summary>
    /// Whether a monitor event reports a state (lines, operations, the whole status) or an alarm.
    /// </summary>
    public enum EventType
    {
        Status,
        Alarm
    }
}
