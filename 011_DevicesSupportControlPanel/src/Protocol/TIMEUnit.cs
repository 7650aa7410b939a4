namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    /// <summary>
    /// The unit of a TIME (TIME.Unit). No file names its values; these two are the units the
    /// program's times use (seconds and minutes). It needs at least one member because a SESSION
    /// can carry a TIME (CONNECTION.TIME), and XmlSerializer refuses an enum without members.
    /// </summary>
    public enum TIMEUnit {

        /// <remarks/>
        SECONDS,

        /// <remarks/>
        MINUTES,
    }
}
