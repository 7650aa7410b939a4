namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    /// <summary>
    /// An event pushed on the monitor connection.
    /// </summary>
    public partial class EVENT {
        
        /// <summary>
        /// Value type, so it is always written, using its default when unset.
        /// </summary>
        private EVENTEVENT_STATUS eVENT_STATUSField;
        
        /// <summary>
        /// What happened: the operation, with its TYPE, its ON/OFF status and the area.
        /// </summary>
        private OPERATION eVENT_TYPEField;
        
        public EVENTEVENT_STATUS EVENT_STATUS {
            get {
                return this.eVENT_STATUSField;
            }
            set {
                this.eVENT_STATUSField = value;
            }
        }
        
        public OPERATION EVENT_TYPE {
            get {
                return this.eVENT_TYPEField;
            }
            set {
                this.eVENT_TYPEField = value;
            }
        }
        
        public EVENT () {
        }
    }
}
