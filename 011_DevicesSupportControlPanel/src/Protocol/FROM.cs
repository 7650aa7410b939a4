namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    /// <summary>
    /// Sender or receiver of a document: its address and kind of device. COMMAND uses it for TO too.
    /// </summary>
    public partial class FROM {
        
        private string aDDRESSField;
        
        private FROMDEVICE_TYPE dEVICE_TYPEField;
        
        public string ADDRESS {
            get {
                return this.aDDRESSField;
            }
            set {
                this.aDDRESSField = value;
            }
        }
        
        public FROMDEVICE_TYPE DEVICE_TYPE {
            get {
                return this.dEVICE_TYPEField;
            }
            set {
                this.dEVICE_TYPEField = value;
            }
        }
        
        public FROM () {
        }
    }
}
