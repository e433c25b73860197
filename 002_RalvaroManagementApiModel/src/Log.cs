/*
 * Carries an installation identifier and a version, both as plain strings.
 */
namespace Ralvaro.Management.Api.Model;

public class Log
{
    public string IdInstallation { get; set; }
    public string Version { get; set; }
}
