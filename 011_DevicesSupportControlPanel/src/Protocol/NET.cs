/*
 * Holds a network endpoint as two strings, ADDR and PORT_NUM, which XmlSerializer writes as child
 * elements.
 */
namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    public partial class NET {
        
        private string aDDRField;
        
        private string pORT_NUMField;
        
        public string ADDR {
            get {
                return this.aDDRField;
            }
            set {
                this.aDDRField = value;
            }
        }
        
        /// <summary>
        /// PORT_NUM is text, so "8080" is sent as written and nothing here checks that it is a
        /// number.
        /// </summary>
        public string PORT_NUM {
            get {
                return this.pORT_NUMField;
            }
            set {
                this.pORT_NUMField = value;
            }
        }
        
        public NET () {
        }
    }
}
