namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    public partial class FAULT {

        /// <summary>
        /// A fault trigger of an output (OUTPUTCONFIGEVENT.FAULT).
        /// No members are declared here, so an instance round-trips as an empty element.
        /// </summary>
        public FAULT () {
        }
    }
}
