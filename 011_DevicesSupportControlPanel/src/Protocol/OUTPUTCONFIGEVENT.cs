/*
 * Groups the conditions an output event can refer to: alarm, entry time, exit time, fault,
 * operation and access control. Each is written as a child element named after its property, and
 * the ALARM part stays null, and so is left out, until it is set.
 */
namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    public partial class OUTPUTCONFIGEVENT {
        
        private ALARM aLARMField;
        
        private ENTRY_TIME eNTRY_TIMEField;
        
        private EXIT_TIME eXIT_TIMEField;
        
        private FAULT fAULTField;
        
        private OPERATION oPERATIONField;
        
        private ACCESS_CONTROL aCCESS_CONTROLField;

        /// <summary>
        /// XmlSerializer needs this public parameterless constructor to create instances while
        /// reading XML.
        /// </summary>
        public OUTPUTCONFIGEVENT () {
        }
        
        /// <summary>
        /// Holds a full ALARM with its type, area, line, partition and module, so the event's XML
        /// nests that whole structure.
        /// </summary>
        public ALARM ALARM {
            get {
                return this.aLARMField;
            }
            set {
                this.aLARMField = value;
            }
        }
        
        public ENTRY_TIME ENTRY_TIME {
            get {
                return this.eNTRY_TIMEField;
            }
            set {
                this.eNTRY_TIMEField = value;
            }
        }
        
        public EXIT_TIME EXIT_TIME {
            get {
                return this.eXIT_TIMEField;
            }
            set {
                this.eXIT_TIMEField = value;
            }
        }
        
        public FAULT FAULT {
            get {
                return this.fAULTField;
            }
            set {
                this.fAULTField = value;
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
        
        public ACCESS_CONTROL ACCESS_CONTROL {
            get {
                return this.aCCESS_CONTROLField;
            }
            set {
                this.aCCESS_CONTROLField = value;
            }
        }
    }
}
