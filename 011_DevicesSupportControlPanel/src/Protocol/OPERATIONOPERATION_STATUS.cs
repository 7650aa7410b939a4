namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    /// <remarks/>
    public enum OPERATIONOPERATION_STATUS {

        /// <remarks/>
        ON,

        /// <remarks/>
        OFF,
    }
}
