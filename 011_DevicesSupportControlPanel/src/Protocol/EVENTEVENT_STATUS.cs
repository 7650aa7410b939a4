namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    /// <summary>
    /// START when what the event reports begins (an operation turned ON), FINISH when it ends.
    /// </summary>
    public enum EVENTEVENT_STATUS {

        /// <remarks/>
        START,

        /// <remarks/>
        FINISH,
    }
}
