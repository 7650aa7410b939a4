/*
 * Describes one module for XML: its bus position, area, config, name, type and a list of status
 * entries. XmlSerializer maps each property to a child element, and null references are omitted.
 */
namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    public partial class MODULE {
        
        private BUS_POSITION bUSField;
        
        private AREA aREAField;
        
        private MODULE_CONFIG cONFIGField;
        
        private System.Collections.Generic.List<_STATUS> sTATUSField;
        
        private string nAMEField;
        
        private MODULETYPE tYPEField;
        
        public BUS_POSITION BUS {
            get {
                return this.bUSField;
            }
            set {
                this.bUSField = value;
            }
        }
        
        public AREA AREA {
            get {
                return this.aREAField;
            }
            set {
                this.aREAField = value;
            }
        }
        
        public MODULE_CONFIG CONFIG {
            get {
                return this.cONFIGField;
            }
            set {
                this.cONFIGField = value;
            }
        }
        
        /// <summary>
        /// XmlElement flattens the list: each item is written as its own STATUS element directly
        /// inside MODULE, with no wrapping element. The getter creates an empty list on first read
        /// so callers can Add without a null check.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("STATUS")]
        public System.Collections.Generic.List<_STATUS> STATUS {
            get {
                if ((this.sTATUSField == null)) {
                    this.sTATUSField = new System.Collections.Generic.List<_STATUS>();
                }
                return this.sTATUSField;
            }
            set {
                this.sTATUSField = value;
            }
        }

        /// <summary>
        /// XmlSerializer calls this by naming convention and suppresses STATUS output when the list
        /// is null or empty. It reads the field rather than the property, so the check does not
        /// allocate a list.
        /// </summary>
        public bool ShouldSerializeSTATUS() {
            return ((this.sTATUSField != null) 
                        && (this.sTATUSField.Count > 0));
        }
        
        public string NAME {
            get {
                return this.nAMEField;
            }
            set {
                this.nAMEField = value;
            }
        }
        
        public MODULETYPE TYPE {
            get {
                return this.tYPEField;
            }
            set {
                this.tYPEField = value;
            }
        }

        public MODULE () {
        }
    }
}
