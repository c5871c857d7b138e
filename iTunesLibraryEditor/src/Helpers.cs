using System;
using System.IO;
using System.Linq;

namespace iTunesLibraryEditor
{
    internal static class Helpers
    {
        /// <summary>
        /// Library dates are seconds since the start of 1904 (the Mac epoch), in local time.
        /// </summary>
        private static readonly DateTime Epoch = new DateTime(1904, 1, 1);

        /// <summary>
        /// True when the two files hold the same bytes. The second (a temporary copy written for
        /// the comparison) is deleted afterwards.
        /// </summary>
        public static bool TestCompatibility(string dbFilePath, string tempFilePath)
        {
            bool same = File.ReadAllBytes(dbFilePath).SequenceEqual(File.ReadAllBytes(tempFilePath));
            File.Delete(tempFilePath);
            return same;
        }

        public static DateTime GetDateTimeFromTimeStamp(uint timeStamp)
        {
            return Epoch.AddSeconds(timeStamp);
        }

        /// <summary>
        /// Whole seconds; dates outside what the stored number can hold are clamped to its range.
        /// </summary>
        public static uint GetTimeStampFromDate(DateTime date)
        {
            double seconds = Math.Floor((date - Epoch).TotalSeconds);
            return (uint)Math.Max(0, Math.Min(uint.MaxValue, seconds));
        }

        /// <summary>
        /// "m:ss", or "h:mm:ss" from an hour up.
        /// </summary>
        public static string GetTimeString(uint seconds)
        {
            uint hours = seconds / 3600, minutes = seconds / 60 % 60, secs = seconds % 60;
            return hours > 0 ? string.Format("{0}:{1:00}:{2:00}", hours, minutes, secs) : string.Format("{0}:{1:00}", minutes, secs);
        }
    }
}
