/*
 * An XML-serializable record of an exception's type, message and stack trace, with inner
 * exceptions nested recursively.
 */
using System;
using System.Xml.Serialization;

namespace Ralvaro.Platform.Logging
{
    [XmlRoot]
    public class ExceptionMessage
    {
        public string Type { get; set; }

        public string Message { get; set; }

        public string StackTrace { get; set; }

        public ExceptionMessage InnerException { get; set; }
    }
}
