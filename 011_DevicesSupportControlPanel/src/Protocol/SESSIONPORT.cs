/*
 * Carries three port numbers, one for each connection kind (monitor, command, configuration), as
 * ushort elements that XmlSerializer reads and writes through the public properties.
 */
namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    public partial class SESSIONPORT {
        
        /// <summary>
        /// 0 when the element is absent, and the caller keeps its default port then.
        /// </summary>
        private ushort mON_PORTField;
        
        /// <summary>
        /// Command port; stays 0 when its element is absent, as MON_PORT does.
        /// </summary>
        private ushort cMD_PORTField;
        
        /// <summary>
        /// Configuration port, with the same 0 default when its element is absent.
        /// </summary>
        private ushort cONF_PORTField;
        
        public ushort MON_PORT {
            get {
                return this.mON_PORTField;
            }
            set {
                this.mON_PORTField = value;
            }
        }
        
        public ushort CMD_PORT {
            get {
                return this.cMD_PORTField;
            }
            set {
                this.cMD_PORTField = value;
            }
        }
        
        public ushort CONF_PORT {
            get {
                return this.cONF_PORTField;
            }
            set {
                this.cONF_PORTField = value;
            }
        }
        
        public SESSIONPORT () {
        }
    }
}
