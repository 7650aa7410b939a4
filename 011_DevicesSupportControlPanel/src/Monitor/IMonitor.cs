namespace DevicesSupport.ControlPanel.Monitor
{
    /// <summary>
    /// Receives the panel's events while a monitor session is open. NotifyEvent is called on the
    /// session's monitor thread, so an implementation must not block it for long.
    /// </summary>
    public interface IMonitor
    {
        void NotifyEvent(IEvent ev);
    }
}
