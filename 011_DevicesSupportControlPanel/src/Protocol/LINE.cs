/*
 * Describes a line by its NAME and a list of _STATUS states, and XmlSerializer maps NAME to one
 * element and each list item to its own STATUS element.
 */
namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    public partial class LINE {
        
        private string nAMEField;
        
        /// <summary>
        /// Each state is a repeated STATUS element directly under LINE, with no wrapping list element.
        /// </summary>
        private System.Collections.Generic.List<_STATUS> sTATUSField;
        
        public string NAME {
            get {
                return this.nAMEField;
            }
            set {
                this.nAMEField = value;
            }
        }
        
        /// <summary>
        /// The getter creates the list on first read, so callers can Add to it without a null
        /// check.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("STATUS")]
        public System.Collections.Generic.List<_STATUS> STATUS {
            get {
                if ((this.sTATUSField == null)) {
                    this.sTATUSField = new System.Collections.Generic.List<_STATUS>();
                }
                return this.sTATUSField;
            }
            // Setting null is allowed, and the next get replaces it with a new empty list.
            set {
                this.sTATUSField = value;
            }
        }

        /// <summary>
        /// XmlSerializer calls ShouldSerializeSTATUS by name and writes no STATUS when it returns
        /// false, so a LINE with zero states is written as just its NAME.
        /// </summary>
        public bool ShouldSerializeSTATUS() {
            return ((this.sTATUSField != null) 
                        && (this.sTATUSField.Count > 0));
        }
        
        public LINE () {
        }
    }
}
