/*
 * Carries one monitor event as a read-only value: the constructor stores type, text, status and
 * data once, and each getter returns its field unchanged.
 */
namespace DevicesSupport.ControlPanel.Monitor
{
    public class GenericEvent : IEvent
    {
        private readonly EventType m_Type;
        private readonly string m_Text;
        private readonly bool m_Status;
        private readonly object m_Data;

        public GenericEvent(EventType type, string text, bool status, object data)
        {
            m_Type = type;
            m_Text = text;
            m_Status = status;
            m_Data = data;
        }

        public EventType Type { get { return m_Type; } }
        public string Text { get { return m_Text; } }
        public bool Status { get { return m_Status; } }
        public object Data { get { return m_Data; } }

        public override string ToString()
        {
            // Data is left out of the string, so an alarm with Text "Z1" gives "Alarm True Z1",
            // and a null Text leaves a trailing space.
            return m_Type + " " + m_Status + " " + m_Text;
        }
    }
}
