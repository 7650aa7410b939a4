namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    public partial class OPERATION {
        
        private OPERATIONTYPE tYPEField;
        
        /// <summary>
        /// ON arms, OFF disarms. Written only when OPERATION_STATUSSpecified is true.
        /// </summary>
        private OPERATIONOPERATION_STATUS oPERATION_STATUSField;
        
        private bool oPERATION_STATUSSpecifiedField;
        
        private SOURCE sOURCEField;
        
        private bool sOURCESpecifiedField;
        
        /// <summary>
        /// The area the operation applies to.
        /// </summary>
        private AREA aREAField;
        
        public OPERATIONTYPE TYPE {
            get {
                return this.tYPEField;
            }
            set {
                this.tYPEField = value;
            }
        }
        
        public OPERATIONOPERATION_STATUS OPERATION_STATUS {
            get {
                return this.oPERATION_STATUSField;
            }
            set {
                this.oPERATION_STATUSField = value;
            }
        }
        
        /// <summary>
        /// XmlSerializer writes OPERATION_STATUS only when this is true, and sets it when OPERATION_STATUS was read.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool OPERATION_STATUSSpecified {
            get {
                return this.oPERATION_STATUSSpecifiedField;
            }
            set {
                this.oPERATION_STATUSSpecifiedField = value;
            }
        }
        
        public SOURCE SOURCE {
            get {
                return this.sOURCEField;
            }
            set {
                this.sOURCEField = value;
            }
        }
        
        /// <summary>
        /// XmlSerializer writes SOURCE only when this is true, and sets it when SOURCE was read.
        /// </summary>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool SOURCESpecified {
            get {
                return this.sOURCESpecifiedField;
            }
            set {
                this.sOURCESpecifiedField = value;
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
        
        public OPERATION () {
        }
    }
}
