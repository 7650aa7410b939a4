/*
 * Lists which of three services a SESSION asks for, MONITOR, COMMAND and CONFIG, each a string
 * written as a child element of the same name.
 */
namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    public partial class SERVICES {
        
        /// <summary>
        /// "1" to ask for the service, "0" otherwise; all "0" on logout.
        /// </summary>
        private string mONITORField;
        
        private string cOMMANDField;
        
        private string cONFIGField;
        
        /// <summary>
        /// Nothing here checks the value, so any string is accepted, and null leaves the element
        /// out.
        /// </summary>
        public string MONITOR {
            get {
                return this.mONITORField;
            }
            set {
                this.mONITORField = value;
            }
        }
        
        public string COMMAND {
            get {
                return this.cOMMANDField;
            }
            set {
                this.cOMMANDField = value;
            }
        }
        
        public string CONFIG {
            get {
                return this.cONFIGField;
            }
            set {
                this.cONFIGField = value;
            }
        }
        
        public SERVICES () {
        }
    }
}
