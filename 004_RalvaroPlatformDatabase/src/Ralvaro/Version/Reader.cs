using System.IO;

namespace Ralvaro.Version
{
    /// <summary>
    /// Reads the program's version file, which holds "major.minor" (e.g. "1.5"; "2" is 2.0).
    /// A missing or malformed file throws.
    /// </summary>
    public class Reader
    {
        public Version Read(string path)
        {
            string[] parts = File.ReadAllText(path).Trim().Split('.');
            return new Version(int.Parse(parts[0]), parts.Length > 1 ? int.Parse(parts[1]) : 0);
        }
    }
}
