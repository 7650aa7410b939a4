/*
 * Holds a duration as a signed count and a unit, serialized as Time and Unit child elements.
 */
namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    public partial class TIME {
        
        /// <summary>
        /// As an sbyte, the count ranges from -128 to 127.
        /// </summary>
        private sbyte timeField;
        
        private TIMEUnit unitField;
        
        public sbyte Time {
            get {
                return this.timeField;
            }
            set {
                this.timeField = value;
            }
        }
        
        public TIMEUnit Unit {
            get {
                return this.unitField;
            }
            set {
                this.unitField = value;
            }
        }

        public TIME () {
        }
    }
}
