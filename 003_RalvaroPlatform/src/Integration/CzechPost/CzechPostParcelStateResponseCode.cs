/*
 * One response-code table entry, matched by responseCode to describe parcel states.
 */
namespace Ralvaro.Platform.Integration.CzechPost
{
    public class CzechPostParcelStateResponseCode
    {
        public string responseCode { get; set; }
        public string responseString { get; set; }
        public string responseText { get; set; }
    }
}
