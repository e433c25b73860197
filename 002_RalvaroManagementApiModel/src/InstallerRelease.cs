/*
 * Holds a release record: a three-part SemanticVersion, a date and a URI.
 */
using System;

namespace Ralvaro.Management.Api.Model;

public class InstallerRelease
{
    public SemanticVersion Version { get; set; }
    public DateTime Date { get; set; }
    public Uri URI { get; set; }
}
