namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    /// <remarks/>
    public enum SOURCE {

        /// <remarks/>
        NETWORK,
    }
}
