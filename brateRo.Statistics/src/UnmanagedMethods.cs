/*
 * Declares P/Invoke entry points into aqStatistic.dll, each returning an HRESULT int. It also
 * declares the kernel32 call that sets the directory from which that DLL is loaded.
 */
using System;
using System.Runtime.InteropServices;

namespace brateRo.Statistics
{
    internal static class UnmanagedMethods
    {
        private const string _dllName = "aqStatistic.dll";

        /// <summary>
        /// By default bool marshals as a four-byte Win32 BOOL.
        /// </summary>
        [DllImport(_dllName)]
        public static extern int EnableCounters(
            bool isEnabled);

        /// <summary>
        /// ref Guid passes a pointer to the caller's 16-byte GUID.
        /// </summary>
        [DllImport(_dllName)]
        public static extern int IncCounter(
            ref Guid key,
            uint value);

        /// <summary>
        /// CharSet.Unicode marshals strings as UTF-16 wide strings.
        /// </summary>
        [DllImport(_dllName, CharSet = CharSet.Unicode)]
        public static extern int InitStatistic(
            string targetUrl,
            string productId,
            uint productVersionMajor,
            uint productVersionMinor,
            uint productVersionRelease,
            uint productVersionBuild,
            uint numberStartAppEventsToSend,
            uint numberCrashEventsToSend);

        [DllImport(_dllName, CharSet = CharSet.Unicode)]
        public static extern int RegisterCounter(
            ref Guid key,
            string name);

        [DllImport(_dllName)]
        public static extern int SendCounterInfo();

        [DllImport(_dllName, CharSet = CharSet.Unicode)]
        public static extern int SetLastRunParameter(
            string name,
            string value);

        /// <summary>
        /// SetLastError keeps the Win32 error, so Marshal.GetLastWin32Error can read it after a
        /// false return.
        /// </summary>
        [DllImport("kernel32.dll", CharSet = CharSet.Auto, SetLastError = true)]
        public static extern bool SetDllDirectory(string lpPathName);
    }
}
