namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    public partial class PARTITION {

        /// <summary>
        /// The partition an alarm refers to (ALARM.PARTITION).
        /// No members are declared here, so an instance round-trips as an empty element.
        /// </summary>
        public PARTITION () {
        }
    }
}
