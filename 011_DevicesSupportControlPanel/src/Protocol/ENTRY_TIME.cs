namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    public partial class ENTRY_TIME {

        /// <summary>
        /// An entry-time trigger of an output (OUTPUTCONFIGEVENT.ENTRY_TIME).
        /// No members are declared here, so an instance round-trips as an empty element.
        /// </summary>
        public ENTRY_TIME () {
        }
    }
}
