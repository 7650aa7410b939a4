namespace DevicesSupport.ControlPanel.Monitor
{
    /// <summary>
    /// What the session hands to its IMonitor for each message the panel pushes on the monitor
    /// connection.
    /// </summary>
    public interface IEvent
    {
        EventType Type { get; }

        /// <summary>
        /// The line name, the operation type, or the whole STATUS document as XML.
        /// </summary>
        string Text { get; }

        /// <summary>
        /// True while what the event reports is on: a line in alarm, an operation that started.
        /// </summary>
        bool Status { get; }

        /// <summary>
        /// The protocol object the event was made from: a LINE, an EVENT or a STATUS.
        /// </summary>
        object Data { get; }
    }
}
