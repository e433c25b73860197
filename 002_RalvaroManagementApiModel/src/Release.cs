/*
 * Defines a release record keyed by a two-part Version, whose text form drops a zero minor and
 * pads any other to two digits, alongside a separate three-part integer SemanticVersion.
 */
using System;

namespace Ralvaro.Management.Api.Model;

public class Release
{
    public Version Version { get; set; }
    public DateTime Date { get; set; }
    public Uri URI { get; set; }
}

public class Version
{
    /// <summary>
    /// Starts at 1, so a parameterless instance prints as "1".
    /// </summary>
    public short Major { get; set; } = 1;
    public byte Minor { get; set; }

    public Version() {
    }

    public Version(short major, byte minor) {
        this.Major = major;
        this.Minor = minor;
    }

    public override string ToString() {
        if (this.Minor == 0)
            return this.Major.ToString();
        // For example, Major 2 and Minor 5 give "2.05", while Minor 0 returns just "2".
        return $"{this.Major}.{this.Minor:d2}";
    }
}

public class SemanticVersion
{
    public int Major { get; set; }
    public int Minor { get; set; }
    public int Patch { get; set; }
}
