using System;
using Microsoft.Win32;

namespace BRIRODOR.Utility
{
    /// <summary>
    /// The operating system, as the data files report it to the carrier.
    /// </summary>
    public static class OSVersionInfo
    {
        public static string FullVersionString =>
            Environment.OSVersion.VersionString + (Environment.Is64BitOperatingSystem ? " 64-bit" : " 32-bit");
    }

    /// <summary>
    /// The installed .NET Framework 4.x (the Release value of its setup key), read once until Clear.
    /// Mono has no such key; it runs the 4.8 profile the program is built for.
    /// </summary>
    public static class DotNetVersionInfo
    {
        private const int NET48_RELEASE = 528040;
        private static int? release;

        private static int Release
        {
            get
            {
                if (release == null)
                {
                    if (Type.GetType("Mono.Runtime") != null)
                        release = NET48_RELEASE;
                    else
                        using (RegistryKey key = Registry.LocalMachine.OpenSubKey(@"SOFTWARE\Microsoft\NET Framework Setup\NDP\v4\Full"))
                            release = Convert.ToInt32(key?.GetValue("Release") ?? 0);
                }
                return release.Value;
            }
        }

        public static bool IsProperlyVersion => Release >= NET48_RELEASE;

        public static string FullVersionString =>
            System.Runtime.InteropServices.RuntimeInformation.FrameworkDescription + " (release " + Release + ")";

        /// <summary>
        /// Reads the version again on the next use, e.g. after the user was sent to install .NET.
        /// </summary>
        public static void Clear()
        {
            release = null;
        }
    }
}
