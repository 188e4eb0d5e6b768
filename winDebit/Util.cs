using System;

namespace winDebit
{
    /// <summary>
    /// Helpers for the licence manager.
    /// </summary>
    public static class Util
    {
        /// <summary>
        /// Reduces a dotted version such as "1.2.3.4" to "major.minor" ("1.2"); a version with
        /// fewer parts is returned as it is.
        /// </summary>
        public static string GetMajorMinorVersion(string version)
        {
            string[] parts = (version ?? string.Empty).Split('.');
            return parts.Length < 2 ? version : parts[0] + "." + parts[1];
        }
    }
}
