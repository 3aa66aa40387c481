/*
 * Normalizes schedule periods held as 12-hour clock strings. SplitByNoon replaces each period
 * whose parsed start and end fall on different days with two periods, one ending at 11:59 PM and
 * one starting at 12:00 AM. CorrectSettingTimeFormat pads hours and minutes and upper-cases AM/PM
 * in place.
 */
namespace brateRo.Common.Sharp.Extensions
{
    using System.Collections.Generic;
    using System.Globalization;
    using System.Linq;
    using System.Text.RegularExpressions;
    using Common.Interfaces;
    using Model;

    public static class ServiceSettingsInfoExtensions
    {
        public static void SplitByNoon(this IServiceSettingsInfo settingsInfo)
        {
            settingsInfo.Times = settingsInfo.Times.SelectMany(GetPeriodSplitted);
        }

        private const string MidnightString = "12:00 AM";
        private const string LastTimeString = "11:59 PM";

        private static IEnumerable<IPeriod> GetPeriodSplitted(IPeriod period)
        {
            // With Period, the days differ when the start clock time is later than the end. For
            // example, 10:00 PM–2:00 AM yields 10:00 PM–11:59 PM and 12:00 AM–2:00 AM.
            if (period.PeriodStartTime.Day != period.PeriodEndTime.Day)
            {
                yield return new Period
                {
                    StartTime = period.StartTime,
                    EndTime = LastTimeString
                };
                yield return new Period
                {
                    StartTime = MidnightString,
                    EndTime = period.EndTime
                };
            }
            else
            {
                yield return period;
            }
        }

        /// <summary>
        /// Rewrites each start and end in place to a two-digit hour and minute form, whatever the
        /// case of AM or PM, e.g. "9:5 pm" becomes "09:05 PM".
        /// </summary>
        public static void CorrectSettingTimeFormat(this IEnumerable<IPeriod> times)
        {
            foreach (IPeriod time in times)
            {
                time.StartTime = ChangeTimeFormat(time.StartTime);
                time.EndTime = ChangeTimeFormat(time.EndTime);
            }
        }

        private static string ChangeTimeFormat(string time)
        {
            // Group 1 holds the hour (0–12), group 4 the minute (0–59) and group 7 the AM/PM
            // marker. The nested alternatives make the group numbers skip.
            Regex regex = new Regex(@"^((0?\d)|(1[0-2])):((0?\d)|([1-5]\d))\s([AP]M)$", RegexOptions.IgnoreCase);

            Match match = regex.Match(time);
            if (match.Success)
            {
                return string.Format(CultureInfo.InvariantCulture, "{0:00}:{1:00} {2}", int.Parse(match.Groups[1].Value), int.Parse(match.Groups[4].Value), match.Groups[7].Value.ToUpperInvariant());
            }

            // Strings that don't match, such as 24-hour times or times with extra spaces, are
            // returned unchanged.
            return time;
        }
    }
}
