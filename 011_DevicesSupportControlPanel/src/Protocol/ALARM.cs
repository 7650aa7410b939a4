/*
 * Defines the XML shape of an ALARM with five parts: TYPE, AREA, LINE, PARTITION and MODULE.
 * XmlSerializer writes each part as a child element named after its property, and any part that is
 * a null reference is left out of the XML.
 */
namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    public partial class ALARM {
        
        private ALARMTYPE tYPEField;
        
        private AREA aREAField;
        
        private LINE lINEField;
        
        private PARTITION pARTITIONField;
        
        private MODULE mODULEField;
        
        public ALARMTYPE TYPE {
            get {
                return this.tYPEField;
            }
            set {
                this.tYPEField = value;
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
        
        public LINE LINE {
            get {
                return this.lINEField;
            }
            set {
                this.lINEField = value;
            }
        }
        
        public PARTITION PARTITION {
            get {
                return this.pARTITIONField;
            }
            set {
                this.pARTITIONField = value;
            }
        }
        
        /// <summary>
        /// Embeds a whole MODULE, so an alarm's XML also carries that module's bus position, area,
        /// config and status entries.
        /// </summary>
        public MODULE MODULE {
            get {
                return this.mODULEField;
            }
            set {
                this.mODULEField = value;
            }
        }

        public ALARM () {
        }
    }
}
