using Ralvaro.Model;
using Ralvaro.Platform.Logging;
using System;
using System.IO;
using System.Xml.Serialization;

namespace Ralvaro.Platform
{
    /// <summary>
    /// Writes log rows through the model's Log entity; each call saves at once and returns the row id.
    /// </summary>
    public static class Logger
    {
        public static int Log(LogType type, string content, Context context)
        {
            var log = new Log { Type = type, Content = content };
            context.Log.Add(log);
            context.SaveChanges();
            return log.Id;
        }

        /// <summary>
        /// The exception and its whole cause chain are stored as ExceptionMessage XML.
        /// </summary>
        public static int LogException(Exception exception, Context context)
        {
            using (var writer = new StringWriter())
            {
                new XmlSerializer(typeof(ExceptionMessage)).Serialize(writer, CreateMessage(exception));
                return Log(LogType.Exception, writer.ToString(), context);
            }
        }

        private static ExceptionMessage CreateMessage(Exception exception)
        {
            return exception == null ? null : new ExceptionMessage
            {
                Type = exception.GetType().FullName,
                Message = exception.Message,
                StackTrace = exception.StackTrace,
                InnerException = CreateMessage(exception.InnerException)
            };
        }
    }
}
