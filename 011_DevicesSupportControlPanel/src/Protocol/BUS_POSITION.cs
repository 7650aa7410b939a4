/*
 * Holds a bus location as a LINK number and a decimal ADDRESS, written as two child elements.
 */
namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    public partial class BUS_POSITION {
        
        /// <summary>
        /// An sbyte, so LINK is limited to -128 through 127.
        /// </summary>
        private sbyte lINKField;
        
        private decimal aDDRESSField;

        public BUS_POSITION () {
        }
        
        public sbyte LINK {
            get {
                return this.lINKField;
            }
            set {
                this.lINKField = value;
            }
        }
        
        public decimal ADDRESS {
            get {
                return this.aDDRESSField;
            }
            set {
                this.aDDRESSField = value;
            }
        }
    }
}
