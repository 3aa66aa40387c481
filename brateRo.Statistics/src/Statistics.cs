/*
 * Managed facade over the native statistics library. Both constructors add the assembly's folder
 * to the DLL search path, and the full constructor then initializes the library with the product
 * identity and creates six counters that register themselves. Each operation has an overload with
 * an out HRESULT and one without it that delegates to it. Both record the code in
 * LastActionHResult and report success when it is non-negative.
 */
using System;
using brateRo.Common.Interfaces;

namespace brateRo.Statistics
{
    public class Statistics : IStatistics, IHResultHolder
    {
        public bool EnableCounters(bool enable)
        {
            // The out value is discarded here, but LastActionHResult still holds it.
            int hResult;
            return EnableCounters(enable, out hResult);
        }
        
        public bool EnableCounters(bool enable, out int hResult)
        {
            hResult = UnmanagedMethods.EnableCounters(enable);

            LastActionHResult = hResult;
            return hResult >= 0;
        }

        public ICounter StartSyncCounter { get; private set; }

        public ICounter SuccessfulSyncCounter { get; private set; }

        public ICounter SaasSyncCounter { get; private set; }

        public ICounter ToInternalCounter { get; private set; }

        public ICounter ToExternalCounter { get; private set; }

        public ICounter ToBothCounter { get; private set; }

        public int LastActionHResult { get; private set; }

        public string LastActionResultStr
        {
            // X8 prints the raw bits as eight uppercase hex digits, so -1 shows as FFFFFFFF.
            get { return LastActionHResult.ToString("X8"); }
        }

        public Statistics()
        {
            // CodeBase is a file URI, and AbsolutePath keeps escapes such as %20, which
            // UnescapeDataString turns back into spaces.
            string assemblyFilePath = Uri.UnescapeDataString(new Uri(System.Reflection.Assembly.GetExecutingAssembly().CodeBase).AbsolutePath);
            string unmanagedCodeDirectory = System.IO.Path.GetDirectoryName(assemblyFilePath);
            // Adds the assembly's folder to the native DLL search path, so aqStatistic.dll is
            // found there on the first call.
            UnmanagedMethods.SetDllDirectory(unmanagedCodeDirectory);   
        }

        public Statistics(string targetUrl, string productId, StatisticsInitData initData)
        {
            // Assigning path to unmanaged code directory
            string assemblyFilePath = Uri.UnescapeDataString(new Uri(System.Reflection.Assembly.GetExecutingAssembly().CodeBase).AbsolutePath);
            string unmanagedCodeDirectory = System.IO.Path.GetDirectoryName(assemblyFilePath);
            UnmanagedMethods.SetDllDirectory(unmanagedCodeDirectory);

            // Runs before the counters are created, because each Counter constructor makes the
            // native registration call. Afterwards LastActionHResult holds this initialization
            // result, since each counter keeps its own.
            InitStatistics(targetUrl, productId);

            StartSyncCounter = new Counter(initData.StartSyncCounterGuid, initData.StartSyncCounterName);
            SuccessfulSyncCounter = new Counter(initData.SuccessfullSyncCounterGuid, initData.SuccessfullSyncCounterName);
            SaasSyncCounter = new Counter(initData.SaasSyncCounterGuid, initData.SaasSyncCounterName);
            ToInternalCounter = new Counter(initData.ToInternalCounterGuid, initData.ToInternalCounterName);
            ToExternalCounter = new Counter(initData.ToExternalCounterGuid, initData.ToExternalCounterName);
            ToBothCounter = new Counter(initData.ToBothCounterGuid, initData.ToBothCounterName);
        }

        public bool InitStatistics(string targetUrl, string productId)
        {
            int hResult;
            return InitStatistics(targetUrl, productId, out hResult);
        }
        
        public bool InitStatistics(string targetUrl, string productId, out int hResult)
        {
            var version = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version;
            // The version parts go in the order Major, Minor, Build, Revision onto the major,
            // minor, release and build parameters. The two trailing 1s fill the start-app and
            // crash event counts.
            hResult = UnmanagedMethods.InitStatistic(targetUrl, productId, version.Major.ToUInt(), version.Minor.ToUInt(), version.Build.ToUInt(), version.Revision.ToUInt(), 1, 1);

            LastActionHResult = hResult;
            return hResult >= 0;
        }

        public bool RegisterCounter(Guid key, string name, out int hResult)
        {
            // key is a local copy, so any native write through ref does not reach the caller.
            hResult = UnmanagedMethods.RegisterCounter(ref key, name);

            LastActionHResult = hResult;
            return hResult >= 0;
        }

        public bool RegisterCounter(Guid key, string name)
        {
            int hResult;
            return RegisterCounter(key, name, out hResult);
        }

        public bool IncCounter(Guid key, uint count, out int hResult)
        {
            hResult = UnmanagedMethods.IncCounter(ref key, count);

            LastActionHResult = hResult;
            return hResult >= 0;
        }

        public bool IncCounter(Guid key, uint count)
        {
            int hResult;
            return IncCounter(key, count, out hResult);
        }

        public bool SendCounterInfo(out int hResult)
        {
            hResult = UnmanagedMethods.SendCounterInfo();

            LastActionHResult = hResult;
            return hResult >= 0;
        }

        public bool SendCounterInfo()
        {
            int hResult;
            return SendCounterInfo(out hResult);
        }
    }
}
