// Stand-in for the maker's licence library (LicenseLibrary.SerialNumber). It refuses every
// licence key, and its trial monitor really counts the uses and the days since the first use,
// kept in a file per licence id under the user's application data folder.
using System;
using System.Globalization;
using System.IO;

namespace Galsato.Mark.Springfield.Libraries.LicenseLibrary
{
    public class SerialNumber
    {
        public struct TrialInfoType
        {
            public int UsageCount;
            public DateTime FirstUseDate;
            public int DaysInUse;
        }

        /// <summary>No key is valid here: the stand-in has no key scheme to check against.</summary>
        public static bool isValidLicenseKey(string licenseId, string licenseKey)
        {
            return false;
        }

        /// <summary>Counts this use and returns the uses so far, the first use and the days since.</summary>
        public static TrialInfoType TrialMonitor(string licenseId)
        {
            string file = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Galsato", "LicenseLibrary", licenseId + ".trial");
            var info = new TrialInfoType { UsageCount = 0, FirstUseDate = DateTime.Today };
            if (File.Exists(file))
            {
                string[] parts = File.ReadAllText(file).Split('|');
                info.UsageCount = int.Parse(parts[0], CultureInfo.InvariantCulture);
                info.FirstUseDate = DateTime.ParseExact(parts[1], "yyyy-MM-dd", CultureInfo.InvariantCulture);
            }
            info.UsageCount += 1;
            Directory.CreateDirectory(Path.GetDirectoryName(file));
            File.WriteAllText(file, info.UsageCount.ToString(CultureInfo.InvariantCulture) + "|" + info.FirstUseDate.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture));
            info.DaysInUse = (DateTime.Today - info.FirstUseDate).Days;
            return info;
        }
    }
}
