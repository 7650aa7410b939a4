/*
 * Describes one requested connection inside a SESSION, with TYPE, TIME, SEC and NET written as
 * child elements; a property left null is omitted from the XML.
 */
namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    public partial class CONNECTION {
        
        private TYPE tYPEField;
        
        private TIME tIMEField;
        
        /// <summary>
        /// SEC is kept as a plain string and goes out exactly as given.
        /// </summary>
        private string sECField;
        
        /// <summary>
        /// The caller's address and the panel port the connection is for.
        /// </summary>
        private NET nETField;
        
        public TYPE TYPE {
            get {
                return this.tYPEField;
            }
            set {
                this.tYPEField = value;
            }
        }
        
        public TIME TIME {
            get {
                return this.tIMEField;
            }
            set {
                this.tIMEField = value;
            }
        }
        
        public string SEC {
            get {
                return this.sECField;
            }
            set {
                this.sECField = value;
            }
        }
        
        /// <summary>
        /// NET stores ADDR and PORT_NUM as strings, so the port is never checked as a number here.
        /// </summary>
        public NET NET {
            get {
                return this.nETField;
            }
            set {
                this.nETField = value;
            }
        }
        
        /// <summary>
        /// XmlSerializer needs this public parameterless constructor when reading.
        /// </summary>
        public CONNECTION () {
        }
    }
}
