/*
 * Holds a send's outcome: Success or Failure, plus the report text.
 */
namespace Ralvaro.Platform.Integration.CzechPost
{
    public class CzechPostParcelSendResult
    {
        public enum StatusType
        {
            Success,
            Failure
        }

        public StatusType Status { get; set; }

        public string Message { get; set; }
    }
}
