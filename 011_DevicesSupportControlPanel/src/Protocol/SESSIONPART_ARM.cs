/*
 * Holds the partition ids listed under PART_ARM, and each id string becomes one PART_ID element
 * with no wrapping list element.
 */
namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    public partial class SESSIONPART_ARM {
        
        private System.Collections.Generic.List<string> pART_IDField;
        
        /// <summary>
        /// The getter builds an empty list on first use, so even after a null was set the next read
        /// gives a list.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("PART_ID")]
        public System.Collections.Generic.List<string> PART_ID {
            get {
                if ((this.pART_IDField == null)) {
                    this.pART_IDField = new System.Collections.Generic.List<string>();
                }
                return this.pART_IDField;
            }
            set {
                this.pART_IDField = value;
            }
        }

        /// <summary>
        /// With two ids such as "1" and "2", two PART_ID elements are written; with none, PART_ID
        /// is skipped.
        /// </summary>
        public bool ShouldSerializePART_ID() {
            return ((this.pART_IDField != null) 
                        && (this.pART_IDField.Count > 0));
        }
        
        public SESSIONPART_ARM () {
        }
    }
}
