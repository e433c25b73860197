/*
 * Carries a single integer Id for an SMS response.
 */
namespace Ralvaro.Platform.Messaging
{
    public class SmsResponse
    {
        public int Id { get; set; }
    }
}
