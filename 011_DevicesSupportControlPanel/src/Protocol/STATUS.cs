namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    /// <summary>
    /// The outcome of a request (in a SESSION, or alone as the reply to a COMMAND), and the panel's
    /// status pushed on a monitor connection.
    /// </summary>
    public partial class STATUS {
        
        /// <summary>
        /// 0 on success, another code otherwise.
        /// </summary>
        private string sT_CODEField;
        
        /// <summary>
        /// Text that goes with ST_CODE.
        /// </summary>
        private string sT_TXTField;
        
        /// <summary>
        /// The lines and their states, pushed on the monitor connection.
        /// </summary>
        private System.Collections.Generic.List<LINE> lINEField;
        
        /// <summary>
        /// The sender. Null when the element is absent.
        /// </summary>
        private FROM fROMField;
        
        public string ST_CODE {
            get {
                return this.sT_CODEField;
            }
            set {
                this.sT_CODEField = value;
            }
        }
        
        public string ST_TXT {
            get {
                return this.sT_TXTField;
            }
            set {
                this.sT_TXTField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("LINE")]
        public System.Collections.Generic.List<LINE> LINE {
            get {
                if ((this.lINEField == null)) {
                    this.lINEField = new System.Collections.Generic.List<LINE>();
                }
                return this.lINEField;
            }
            set {
                this.lINEField = value;
            }
        }

        public bool ShouldSerializeLINE() {
            return ((this.lINEField != null) 
                        && (this.lINEField.Count > 0));
        }
        
        public FROM FROM {
            get {
                return this.fROMField;
            }
            set {
                this.fROMField = value;
            }
        }
        
        public STATUS () {
        }
    }
}
