namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    /// <remarks/>
    public enum _STATUS {

        /// <remarks/>
        ARMED,

        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("TOTAL ARMED")]
        TOTALARMED,

        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("PARTIAL ARMED")]
        PARTIALARMED,

        /// <remarks/>
        UNARMED,

        /// <remarks/>
        ACTIVATED,

        /// <remarks/>
        DEACTIVATED,

        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("ALARM CONDITION")]
        ALARMCONDITION,

        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("ALARM MEMORY")]
        ALARMMEMORY,

        /// <remarks/>
        BYPASSED,

        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("TAMPER ALARM")]
        TAMPERALARM,

        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("L24H ALARM")]
        L24HALARM,

        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("FALSE KEY ALARM")]
        FALSEKEYALARM,

        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("FAULT CONDITION")]
        FAULTCONDITION,

        /// <remarks/>
        EXCLUDED,

        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("EXIT TIME")]
        EXITTIME,

        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("ENTRY TIME")]
        ENTRYTIME,

        /// <remarks/>
        [System.Xml.Serialization.XmlEnumAttribute("OP IN PROGRESS")]
        OPINPROGRESS,

        /// <remarks/>
        OPEN,

        /// <remarks/>
        CLOSED,

        /// <remarks/>
        IDLE,
    }
}
