/*
 * Has no members, so it serializes as an element with no content.
 */
namespace DevicesSupport.ControlPanel.Protocol {
    using System.Xml.Serialization;

    public partial class MODULE_CONFIG {

        public MODULE_CONFIG () {
        }
    }
}
