/*
 * Holds an area as XmlSerializer reads and writes it, with NUMBER and NAME written as child
 * elements of the same names.
 */
namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    public partial class AREA {
        
        /// <summary>
        /// Signed byte, like OUTPUTCONFIG.AREA.
        /// </summary>
        private sbyte nUMBERField;
        
        private string nAMEField;
        
        /// <summary>
        /// Being sbyte, NUMBER only takes -128 to 127, and deserializing a larger value such as 200
        /// throws.
        /// </summary>
        public sbyte NUMBER {
            get {
                return this.nUMBERField;
            }
            set {
                this.nUMBERField = value;
            }
        }
        
        public string NAME {
            get {
                return this.nAMEField;
            }
            set {
                this.nAMEField = value;
            }
        }
        
        public AREA () {
        }
    }
}
