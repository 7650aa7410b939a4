namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    /// <summary>
    /// A login or logout on the authentication port, the panel's reply, and the first message on a
    /// monitor or configuration connection.
    /// </summary>
    public partial class SESSION {
        
        /// <summary>
        /// The panel code, as ControlPanelSession.EncryptDecrypt gives it. Sent on login and logout.
        /// </summary>
        private string cODEField;
        
        /// <summary>
        /// The session id being used: null on login, the id to close on logout, and the id that
        /// authorizes a monitor or configuration connection.
        /// </summary>
        private string aUTHField;
        
        private string kEYField;
        
        /// <summary>
        /// The id the panel gives in its reply to a login.
        /// </summary>
        private string sESSION_IDField;
        
        /// <summary>
        /// The connection the caller asks for, with its address and port. Repeated CONNECTION elements, no
        /// wrapping list element.
        /// </summary>
        private System.Collections.Generic.List<CONNECTION> cONNECTIONField;
        
        private SERVICES sERVICESField;
        
        /// <summary>
        /// The panel's monitor, command and configuration ports, in its reply to a login.
        /// </summary>
        private SESSIONPORT pORTField;
        
        /// <summary>
        /// The partitions that the logged-in code may arm.
        /// </summary>
        private SESSIONPART_ARM pART_ARMField;
        
        /// <summary>
        /// The partitions that the logged-in code may disarm.
        /// </summary>
        private SESSIONPART_UNARM pART_UNARMField;
        
        /// <summary>
        /// Whether the code may arm all partitions at once. Written only when TOT_ARMSpecified is true.
        /// </summary>
        private bool tOT_ARMField;
        
        private bool tOT_ARMSpecifiedField;
        
        private bool tOT_UNARMField;
        
        private bool tOT_UNARMSpecifiedField;
        
        /// <summary>
        /// The outputs that the logged-in code may set.
        /// </summary>
        private SESSIONOUTPUT oUTPUTField;
        
        /// <summary>
        /// The outcome of the request: ST_CODE 0 is success, ST_TXT says why not.
        /// </summary>
        private System.Collections.Generic.List<STATUS> sTATUSField;
        
        public string CODE {
            get {
                return this.cODEField;
            }
            set {
                this.cODEField = value;
            }
        }
        
        public string AUTH {
            get {
                return this.aUTHField;
            }
            set {
                this.aUTHField = value;
            }
        }
        
        public string KEY {
            get {
                return this.kEYField;
            }
            set {
                this.kEYField = value;
            }
        }
        
        public string SESSION_ID {
            get {
                return this.sESSION_IDField;
            }
            set {
                this.sESSION_IDField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("CONNECTION")]
        public System.Collections.Generic.List<CONNECTION> CONNECTION {
            get {
                if ((this.cONNECTIONField == null)) {
                    this.cONNECTIONField = new System.Collections.Generic.List<CONNECTION>();
                }
                return this.cONNECTIONField;
            }
            set {
                this.cONNECTIONField = value;
            }
        }

        public bool ShouldSerializeCONNECTION() {
            return ((this.cONNECTIONField != null) 
                        && (this.cONNECTIONField.Count > 0));
        }
        
        public SERVICES SERVICES {
            get {
                return this.sERVICESField;
            }
            set {
                this.sERVICESField = value;
            }
        }
        
        public SESSIONPORT PORT {
            get {
                return this.pORTField;
            }
            set {
                this.pORTField = value;
            }
        }
        
        public SESSIONPART_ARM PART_ARM {
            get {
                return this.pART_ARMField;
            }
            set {
                this.pART_ARMField = value;
            }
        }
        
        public SESSIONPART_UNARM PART_UNARM {
            get {
                return this.pART_UNARMField;
            }
            set {
                this.pART_UNARMField = value;
            }
        }
        
        public bool TOT_ARM {
            get {
                return this.tOT_ARMField;
            }
            set {
                this.tOT_ARMField = value;
            }
        }
        
        /// <summary>
        /// XmlSerializer writes TOT_ARM only when this is true, and sets it when TOT_ARM was read.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool TOT_ARMSpecified {
            get {
                return this.tOT_ARMSpecifiedField;
            }
            set {
                this.tOT_ARMSpecifiedField = value;
            }
        }
        
        public bool TOT_UNARM {
            get {
                return this.tOT_UNARMField;
            }
            set {
                this.tOT_UNARMField = value;
            }
        }
        
        /// <summary>
        /// XmlSerializer writes TOT_UNARM only when this is true, and sets it when TOT_UNARM was read.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool TOT_UNARMSpecified {
            get {
                return this.tOT_UNARMSpecifiedField;
            }
            set {
                this.tOT_UNARMSpecifiedField = value;
            }
        }
        
        public SESSIONOUTPUT OUTPUT {
            get {
                return this.oUTPUTField;
            }
            set {
                this.oUTPUTField = value;
            }
        }
        
        [System.Xml.Serialization.XmlElementAttribute("STATUS")]
        public System.Collections.Generic.List<STATUS> STATUS {
            get {
                if ((this.sTATUSField == null)) {
                    this.sTATUSField = new System.Collections.Generic.List<STATUS>();
                }
                return this.sTATUSField;
            }
            set {
                this.sTATUSField = value;
            }
        }

        public bool ShouldSerializeSTATUS() {
            return ((this.sTATUSField != null) 
                        && (this.sTATUSField.Count > 0));
        }
        
        public SESSION () {
        }
    }
}
