namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    public partial class ACCESS_CONTROL {

        /// <summary>
        /// An access-control trigger of an output (OUTPUTCONFIGEVENT.ACCESS_CONTROL).
        /// No members are declared here, so an instance round-trips as an empty element.
        /// </summary>
        public ACCESS_CONTROL () {
        }
    }
}
