namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    /// <summary>
    /// The kind of connection a SESSION asks for.
    /// </summary>
    public enum TYPE {

        /// <remarks/>
        MONITOR,

        /// <remarks/>
        COMMAND,

        /// <remarks/>
        CONFIG,
    }
}
