namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    /// <remarks/>
    public enum OPERATIONTYPE {

        /// <remarks/>
        TOTAL_USE,

        /// <remarks/>
        PARTIAL_USE,

        /// <remarks/>
        REFRESH,
    }
}
