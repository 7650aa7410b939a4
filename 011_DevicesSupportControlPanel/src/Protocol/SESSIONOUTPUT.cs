/*
 * Wraps the list of output ids in a SESSION, and each id is written as its own OUTPUT_ID element
 * directly under OUTPUT.
 */
namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    public partial class SESSIONOUTPUT {
        
        private System.Collections.Generic.List<string> oUTPUT_IDField;
        
        /// <summary>
        /// Created on first read, so the property never returns null.
        /// </summary>
        [System.Xml.Serialization.XmlElementAttribute("OUTPUT_ID")]
        public System.Collections.Generic.List<string> OUTPUT_ID {
            get {
                if ((this.oUTPUT_IDField == null)) {
                    this.oUTPUT_IDField = new System.Collections.Generic.List<string>();
                }
                return this.oUTPUT_IDField;
            }
            set {
                this.oUTPUT_IDField = value;
            }
        }

        /// <summary>
        /// Returns false for a null or empty list, so XmlSerializer then writes an empty OUTPUT
        /// element.
        /// </summary>
        public bool ShouldSerializeOUTPUT_ID() {
            return ((this.oUTPUT_IDField != null) 
                        && (this.oUTPUT_IDField.Count > 0));
        }
        
        public SESSIONOUTPUT () {
        }
    }
}
