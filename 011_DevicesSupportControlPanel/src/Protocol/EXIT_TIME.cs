namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    public partial class EXIT_TIME {

        /// <summary>
        /// An exit-time trigger of an output (OUTPUTCONFIGEVENT.EXIT_TIME).
        /// No members are declared here, so an instance round-trips as an empty element.
        /// </summary>
        public EXIT_TIME () {
        }
    }
}
