namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    /// <remarks/>
    public enum FROMDEVICE_TYPE {

        /// <remarks/>
        FR_MAP,

        /// <remarks/>
        FR_MPE_ML_BUS,

        /// <remarks/>
        FR_CE_A1_L64_Defender64T,
    }
}
