/*
 * Tests the schedule side of service settings: how NewServiceSettingManager merges periods and
 * writes and reads a settings XML file, and the SplitByNoon and CorrectSettingTimeFormat
 * extensions. Schedule builds a ServiceSettingsInfo from start and end pairs. Texts flattens its
 * periods into "start-end" strings, so each test compares the whole list, order included. The
 * tests that touch the disk use a random file in the temp folder and delete it in finally.
 */
using System.IO;
using System.Linq;
using brateRo.Common.Interfaces;
using brateRo.Common.Interfaces.Constants;
using brateRo.Common.Sharp;
using brateRo.Common.Sharp.Extensions;
using brateRo.Common.Sharp.Model;
using Xunit;

namespace brateRo.Common.Sharp.Tests
{
    /// <summary>
    /// The service schedule rules: Settings.xml read and written, disabled periods tidied.
    /// </summary>
    public class ServiceSettingManagerTests
    {
        /// <summary>
        /// Arguments are read as start, end, start, end. An odd last value is dropped because
        /// Length / 2 truncates, so five strings give two periods. Interval is fixed at "15", which
        /// the round-trip test reads back.
        /// </summary>
        private static ServiceSettingsInfo Schedule(params string[] startsAndEnds)
        {
            var periods = Enumerable.Range(0, startsAndEnds.Length / 2)
                                    .Select(i => (IPeriod)new Period { StartTime = startsAndEnds[2 * i], EndTime = startsAndEnds[2 * i + 1] })
                                    .ToList();
            return new ServiceSettingsInfo { Interval = "15", Times = periods };
        }

        private static string[] Texts(IServiceSettingsInfo info)
        {
            // The list order is kept, so the assertions check both the periods and the order in
            // which the code under test leaves them.
            return info.Times.Select(p => p.StartTime + "-" + p.EndTime).ToArray();
        }

        [Fact]
        public void ReduceTimePeriods_MergesOverlappingAndTouchingPeriods_KeepsSeparateOnes()
        {
            var manager = new NewServiceSettingManager("unused");
            // Trace: 08:00-10:00 overlaps 09:30-11:00, giving 08:00-11:00. That touches
            // 11:00-11:15, giving 08:00-11:15. 11:30-11:45 starts after a gap and stays apart.
            // 02:15-02:30 PM lies inside 02:00-03:00 PM. The input is unsorted, so the expected
            // list also shows the result sorted by start.
            var info = Schedule("09:30 AM", "11:00 AM", "08:00 AM", "10:00 AM", "11:00 AM", "11:15 AM", "11:30 AM", "11:45 AM", "02:00 PM", "03:00 PM", "02:15 PM", "02:30 PM");

            // True means the list was changed.
            Assert.True(manager.ReduceTimePeriods(info));
            Assert.Equal(new[] { "08:00 AM-11:15 AM", "11:30 AM-11:45 AM", "02:00 PM-03:00 PM" }, Texts(info));
        }

        [Fact]
        public void ReduceTimePeriods_NothingToMerge_ReportsNoChange()
        {
            var manager = new NewServiceSettingManager("unused");
            // The periods are an hour apart and already sorted, so nothing merges and the list is
            // left as given.
            var info = Schedule("01:00 AM", "02:00 AM", "03:00 AM", "04:00 AM");

            Assert.False(manager.ReduceTimePeriods(info));
            Assert.Equal(new[] { "01:00 AM-02:00 AM", "03:00 AM-04:00 AM" }, Texts(info));
        }

        [Fact]
        public void SplitByNoon_PeriodAcrossMidnight_BecomesTwoPeriodsOfOneDay()
        {
            // 10:00 PM-02:00 AM ends before it starts, so it is taken to cross midnight. It
            // becomes 12:00 AM-02:00 AM and 10:00 PM-11:59 PM, and the whole list comes back
            // ordered by start.
            var info = Schedule("10:00 PM", "02:00 AM", "09:00 AM", "10:00 AM");

            info.SplitByNoon();

            Assert.Equal(new[] { "12:00 AM-02:00 AM", "09:00 AM-10:00 AM", "10:00 PM-11:59 PM" }, Texts(info));
        }

        [Fact]
        public void CorrectSettingTimeFormat_PadsHoursAndMinutes_LeavesOtherTextAlone()
        {
            // 9:5 PM becomes 09:05 PM and 7:45 AM becomes 07:45 AM. 12:30 AM is already padded,
            // and 25:00 has no AM or PM, so both stay as they are.
            var periods = new IPeriod[] { new Period { StartTime = "9:5 PM", EndTime = "12:30 AM" }, new Period { StartTime = "25:00", EndTime = "7:45 AM" } };

            // The extension changes the Period objects in place, which is why the same array is
            // read afterwards.
            periods.CorrectSettingTimeFormat();

            Assert.Equal(new[] { "09:05 PM", "12:30 AM", "25:00", "07:45 AM" }, periods.SelectMany(p => new[] { p.StartTime, p.EndTime }));
        }

        [Fact]
        public void SaveSetting_ThenReadSetting_RoundTripsIntervalPeriodsAndGlobalProxy()
        {
            var path = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() + ".xml");
            var manager = new NewServiceSettingManager(path);
            var info = Schedule("10:00 PM", "11:00 PM", "01:00 AM", "02:00 AM");
            // Every proxy field is set to a non-default value, so each one must survive the save
            // and the read.
            info.GlobalProxySettings = new ProxySettings { ProxyMode = (int)ProxyMode.CustomProxy, ProxyAddress = "http://127.0.0.1:3128", ProxyUseAuth = true, ProxyUsername = "user", ProxyPassword = "secret", BypassLocal = true };
            try
            {
                // The save goes to DefaultPath() and the read goes to path, so the test also
                // requires DefaultPath to be the path given to the constructor.
                manager.SaveSetting(manager.DefaultPath(), info);
                var read = manager.ReadSetting(path);

                Assert.Equal("15", read.Interval);
                // The periods were saved as 10 PM then 1 AM and come back sorted by start.
                Assert.Equal(new[] { "01:00 AM-02:00 AM", "10:00 PM-11:00 PM" }, Texts(read));
                Assert.Equal((int)ProxyMode.CustomProxy, read.GlobalProxySettings.ProxyMode);
                Assert.Equal("http://127.0.0.1:3128", read.GlobalProxySettings.ProxyAddress);
                Assert.True(read.GlobalProxySettings.ProxyUseAuth);
                Assert.Equal("user", read.GlobalProxySettings.ProxyUsername);
                Assert.Equal("secret", read.GlobalProxySettings.ProxyPassword);
                Assert.True(read.GlobalProxySettings.BypassLocal);
            }
            finally
            {
                File.Delete(path);
            }
        }

        [Fact]
        public void ReadSetting_CorruptFile_GivesEmptySchedule_MissingFileNamesThePath()
        {
            var path = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() + ".xml");
            var manager = new NewServiceSettingManager(path);
            try
            {
                // A missing file throws, and its message carries the path.
                var missing = Assert.Throws<FileNotFoundException>(() => manager.ReadSetting(path));
                Assert.Contains(path, missing.Message);

                // Truncated XML does not throw; it gives a schedule with no periods.
                File.WriteAllText(path, "<settings><interval>5");
                Assert.Empty(manager.ReadSetting(path).Times);
            }
            finally
            {
                File.Delete(path);
            }
        }
    }
}
