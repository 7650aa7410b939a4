namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    /// <summary>
    /// The kind of an ALARM (ALARM.TYPE).
    /// No file names its values, so it has no members yet. XmlSerializer refuses an enum without
    /// members, so the classes that hold this type cannot be serialized until the members a caller
    /// needs are added here. No SESSION, COMMAND, STATUS or EVENT document holds it.
    /// </summary>
    public enum ALARMTYPE {
    }
}
