/*
 * XML notification listing log ids, each written as a repeated LogId element with no wrapper.
 */
using System.Collections.Generic;
using System.Xml.Serialization;

namespace Ralvaro.Platform.Notification
{
    [XmlRoot("SellAction")]
    public class SellAction
    {
        [XmlElement]
        public List<int> LogId { get; set; }
    }
}
