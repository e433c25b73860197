/*
 * Error kinds for sell actions; SendMail is the only member.
 */
namespace Ralvaro.Platform
{
    public enum SellActionErrorType
    {
        SendMail,
    }
}
