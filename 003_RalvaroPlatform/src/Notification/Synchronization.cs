/*
 * XML notification carrying one log id as the LogId attribute of its root.
 */
using System.Xml.Serialization;

namespace Ralvaro.Platform.Notification
{
    [XmlRoot("Synchronization")]
    public class Synchronization
    {
        [XmlAttribute("LogId")]
        public int LogId { get; set; }
    }
}
