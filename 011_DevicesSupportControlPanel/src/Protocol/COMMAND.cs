/*
 * Models a command document as plain properties that XmlSerializer maps to child elements, while
 * the serializer half of this partial class turns an instance into XML and back. A property left
 * null is not written at all.
 */
namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    /// <summary>
    /// A command sent on the command connection. The panel answers with a STATUS document.
    /// </summary>
    public partial class COMMAND {
        
        /// <summary>
        /// The command session id.
        /// </summary>
        private string aUTHField;
        
        private OPERATION oPERATIONField;
        
        private FROM fROMField;
        
        private FROM tOField;
        
        public string AUTH {
            get {
                return this.aUTHField;
            }
            set {
                this.aUTHField = value;
            }
        }
        
        public OPERATION OPERATION {
            get {
                return this.oPERATIONField;
            }
            set {
                this.oPERATIONField = value;
            }
        }
        
        public FROM FROM {
            get {
                return this.fROMField;
            }
            set {
                this.fROMField = value;
            }
        }
        
        /// <summary>
        /// TO reuses the FROM type, so its element carries the same ADDRESS and DEVICE_TYPE
        /// children as FROM.
        /// </summary>
        public FROM TO {
            get {
                return this.tOField;
            }
            set {
                this.tOField = value;
            }
        }
        
        /// <summary>
        /// XmlSerializer needs this public parameterless constructor to build the object while
        /// reading.
        /// </summary>
        public COMMAND () {
        }
    }
}
