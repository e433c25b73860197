/*
 * Bundles four string fields: email address, customer, host name and suffix, without validation.
 */
namespace Ralvaro.Management.Api.Model;

public class PlatformCreateInstruction
{
    public string EmailAddress { get; set; }

    public string Customer { get; set; }

    public string HostName { get; set; }

    public string Suffix { get; set; }

}
