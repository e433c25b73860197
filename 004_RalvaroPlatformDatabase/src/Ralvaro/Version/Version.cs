namespace Ralvaro.Version
{
    /// <summary>
    /// A program or database version; the major number is compared first, then the minor.
    /// </summary>
    public class Version
    {
        public Version(int major, int minor)
        {
            Major = major;
            Minor = minor;
        }

        public int Major { get; }

        public int Minor { get; }

        static int Compare(Version a, Version b)
        {
            return a.Major != b.Major ? a.Major.CompareTo(b.Major) : a.Minor.CompareTo(b.Minor);
        }

        public static bool operator >(Version a, Version b) => Compare(a, b) > 0;

        public static bool operator <(Version a, Version b) => Compare(a, b) < 0;
    }
}
