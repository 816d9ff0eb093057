// Stand-in for myLFLib, the licensing library of the Home Unit programs (it can't be had here).
// It reads the plain licence file (key=value lines) and keeps the check in force: it knows no
// valid authorisation code, so doAuthorize always refuses and isAuthorized stays false; the
// program runs only within the 30-day demo counted from the first SetDemo on this machine, whose
// day it records in its own file beside the Home Unit folder, not in the licence file.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;

namespace myLFLib
{
    public class LF
    {
        public class SiteInfo { public string SiteCode = ""; public string SiteName = ""; }

        public static class BitField
        {
            // Bit n counts from 1: GetFlag(v, 1) is the lowest bit.
            public static bool GetFlag(int value, int bit) { return (value & (1 << (bit - 1))) != 0; }
        }

        const int DemoDays = 30;
        static readonly string demoRecord = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "Northwind Health", "myLFLib.demo");
        string file;
        Dictionary<string, string> values;

        public bool EstablishMelbeRelLink(string path, string fileName)
        {
            file = Path.Combine(path.TrimEnd('\\', '/'), fileName);
            if (!File.Exists(file)) return false;
            values = File.ReadAllLines(file).Where(l => l.Contains("=") && !l.StartsWith("#"))
                .ToDictionary(l => l.Substring(0, l.IndexOf('=')).Trim(), l => l.Substring(l.IndexOf('=') + 1).Trim());
            return true;
        }

        string Get(string key) { string v; return values.TryGetValue(key, out v) ? v : ""; }

        void Set(string key, string value)
        {
            values[key] = value;
            File.WriteAllLines(file, values.Select(p => p.Key + "=" + p.Value));
        }

        public void SetDemo()
        {
            if (!File.Exists(demoRecord)) File.WriteAllText(demoRecord, DateTime.Today.ToString("yyyy-MM-dd"));
        }

        // Days of the demo period left; 0 once over, or when the clock stands before its start.
        public int DaysLeft()
        {
            DateTime start = DateTime.ParseExact(File.ReadAllText(demoRecord), "yyyy-MM-dd", null);
            if (DateTime.Today < start) return 0;
            return Math.Max(0, DemoDays - (DateTime.Today - start).Days);
        }

        public bool isDemoExpired() { return DaysLeft() == 0; }
        public bool isAuthorized() { return false; }
        public bool doAuthorize(int sessionCode, int code1, int code2, int code3) { return false; }
        public int GetAdditional() { return int.Parse(Get("Additional")); }

        public int EncryptSessionCode() { return new Random().Next(100000, 999999); }

        public int GetCmpID()
        {
            int id = 17;
            foreach (char c in Environment.MachineName) id = unchecked(id * 31 + c);
            return id & 0x7FFFFFFF;
        }

        public SiteInfo GetSiteInfo() { return new SiteInfo { SiteCode = Get("SiteCode"), SiteName = Get("SiteName") }; }

        public void SetSiteInfo(SiteInfo si) { Set("SiteCode", si.SiteCode); Set("SiteName", si.SiteName); }
    }

    public static class SiteCodeValidator
    {
        // A site code is 4 to 12 letters or digits.
        public static bool IsValidSiteCode(string code) { return code != null && Regex.IsMatch(code, "^[A-Za-z0-9]{4,12}$"); }
    }
}
