/*
 * Describes an output's configuration for XML: the MODULE it belongs to, numeric CLAMP and AREA
 * values, delay and activity times, polarity, type, a manual flag and a list of events. Each
 * property becomes a child element named after it, and null references are left out.
 */
namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    public partial class OUTPUTCONFIG {
        
        private MODULE mODULEField;
        
        /// <summary>
        /// CLAMP and the AREA below are sbyte numbers, limited to -128 through 127, unlike the AREA
        /// object used by ALARM and MODULE.
        /// </summary>
        private sbyte cLAMPField;
        
        private sbyte aREAField;
        
        /// <summary>
        /// DELAY_TIME and ACTIVITY_TIME are separate TIME objects, each a count paired with a unit.
        /// </summary>
        private TIME dELAY_TIMEField;
        
        private OUTPUTCONFIGPOLARITY pOLARITYField;
        
        private OUTPUTCONFIGTYPE tYPEField;
        
        private TIME aCTIVITY_TIMEField;
        
        private System.Collections.Generic.List<OUTPUTCONFIGEVENT> eVENTField;
        
        private bool mANUALField;
        
        public MODULE MODULE {
            get {
                return this.mODULEField;
            }
            set {
                this.mODULEField = value;
            }
        }
        
        public sbyte CLAMP {
            get {
                return this.cLAMPField;
            }
            set {
                this.cLAMPField = value;
            }
        }
        
        public sbyte AREA {
            get {
                return this.aREAField;
            }
            set {
                this.aREAField = value;
            }
        }
        
        public TIME DELAY_TIME {
            get {
                return this.dELAY_TIMEField;
            }
            set {
                this.dELAY_TIMEField = value;
            }
        }
        
        public OUTPUTCONFIGPOLARITY POLARITY {
            get {
                return this.pOLARITYField;
            }
            set {
                this.pOLARITYField = value;
            }
        }
        
        public OUTPUTCONFIGTYPE TYPE {
            get {
                return this.tYPEField;
            }
            set {
                this.tYPEField = value;
            }
        }
        
        public TIME ACTIVITY_TIME {
            get {
                return this.aCTIVITY_TIMEField;
            }
            set {
                this.aCTIVITY_TIMEField = value;
            }
        }
        
        /// <summary>
        /// Without an XmlElement attribute, the list is written as one EVENT element that contains
        /// an OUTPUTCONFIGEVENT element per item, unlike MODULE.STATUS. The getter creates an empty
        /// list whenever the field is null, so it never returns null.
        /// </summary>
        public System.Collections.Generic.List<OUTPUTCONFIGEVENT> EVENT {
            get {
                if ((this.eVENTField == null)) {
                    this.eVENTField = new System.Collections.Generic.List<OUTPUTCONFIGEVENT>();
                }
                return this.eVENTField;
            }
            set {
                this.eVENTField = value;
            }
        }
        
        public bool MANUAL {
            get {
                return this.mANUALField;
            }
            set {
                this.mANUALField = value;
            }
        }

        public OUTPUTCONFIG () {
        }
    }
}
