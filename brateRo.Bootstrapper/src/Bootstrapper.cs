/*
 * Registers the program's services in a Simple Injector container for two hosts, the service and
 * the configuration tool. Both public entry points build a statistics data object holding their
 * own start, success and Saas counter ids and names, then call one shared registration method,
 * which adds the direction counters and registers everything else. Database and statistics
 * singletons are built lazily by delegates, so their paths and counter data are only read when
 * first resolved. Most sync and settings types are scoped, so one instance is made per active
 * scope.
 */
using System;
using System.Configuration;
using System.Data.SqlServerCe;
using System.IO;
using brateRo.Common;
using brateRo.Common.Implementations;
using brateRo.Common.Interfaces;
using brateRo.Common.Managers;
using brateRo.Common.Sharp;
using brateRo.JIRA.Rest;
using brateRo.JIRA.Rest.Deserialization;
using brateRo.ZALNETIA;
using brateRo.Statistics;
using RestSharp.Deserializers;
using SimpleInjector;
using SimpleInjector.Lifestyles;

namespace brateRo.Bootstrapper
{
    public static class Bootstrapper
    {
        /// <summary>
        /// Entry point for the service host; needsVerify decides whether the whole graph is checked
        /// before the container is used.
        /// </summary>
        public static void InitService(Container container, bool needsVerify)
        {
            var statInitData = new StatisticsInitData
                                   {
                                       StartSyncCounterGuid = new Guid("1A88F9BB-C677-4B87-9785-B09605026109"),
                                       StartSyncCounterName = "Start Synchronization (Service)",
                                       SuccessfullSyncCounterGuid = new Guid("8A379F7C-7EB9-4373-8847-928513546417"),
                                       SuccessfullSyncCounterName = "Successful Synchronization (Service)",
                                       SaasSyncCounterGuid = new Guid("ECDECB5A-59CF-4EA3-879B-C3A8E915F456"),
                                       SaasSyncCounterName = "Start Saas Synchronization (Service)"
                                   };

            InitCommon(container, statInitData);
            // Verify builds each registration up front so wiring errors appear here; when it is
            // skipped, the same errors only surface at the first resolution of the broken type.
            if (needsVerify)
                container.Verify();
        }

        /// <summary>
        /// Called by both entry points with their own counter data; every other registration, path
        /// and counter is the same for both hosts.
        /// </summary>
        private static void InitCommon(Container container, StatisticsInitData statInitData)
        {
            // Takes the executing assembly's code base URI, unescapes it so encoded characters
            // such as %20 become spaces, and drops the file name. Database and settings files are
            // then found next to the assembly rather than in the working directory.
            var deployFolderPath = Path.GetDirectoryName(Uri.UnescapeDataString(new Uri(System.Reflection.Assembly.GetExecutingAssembly().CodeBase).AbsolutePath));
            // Strips the "Data Source=" prefix from the configured value, roots the rest under the
            // deploy folder and adds the prefix back. For example, "Data Source=Settings.sdf"
            // becomes "Data Source=" plus the deploy folder and Settings.sdf. If the configured
            // path is already absolute, Path.Combine keeps it unchanged. A missing "SettingsDB"
            // entry gives a null lookup and fails here.
            var settingsDbStr = String.Format("Data Source={0}", Path.Combine(deployFolderPath, ConfigurationManager.ConnectionStrings["SettingsDB"].ConnectionString.Replace("Data Source=", "")));
            var logDbStr = String.Format("Data Source={0}", Path.Combine(deployFolderPath, ConfigurationManager.ConnectionStrings["LogDB"].ConnectionString.Replace("Data Source=", "")));

            // One engine instance is shared by the settings and log providers through the two
            // factory delegates below.
            container.RegisterInstance(new SqlCeEngine());

            // The delegate runs on first resolution, so calling container.GetInstance inside it is
            // fine even though registration is still in progress.
            container.RegisterSingleton<ISettingsDBProvider>(() => new SettingsDBAccess(container.GetInstance<SqlCeEngine>(), settingsDbStr));
            container.RegisterSingleton<ISettingsAccess, NewSettingsAccess>();
            container.RegisterSingleton<ISyncKeysAccess, NewSyncKeysAccess>();

            container.RegisterSingleton<ILogDBProvider>(() => new LogDBAccess(container.GetInstance<SqlCeEngine>(), logDbStr));
            container.RegisterSingleton<ILogAccess, NewLogAccess>();
            container.RegisterSingleton<IConflictResolver, ConflictResolver>();

            container.RegisterSingleton<IQACSoapServiceFactory, ZALNETIASoapServiceFactory>();
            container.RegisterSingleton<IDeserializer, JiraResponseDeserializer>();
            container.RegisterSingleton<IServiceSettingManager>(() => new NewServiceSettingManager(Path.Combine(deployFolderPath, "Settings.xml")));
            container.RegisterSingleton<IProxyManager, ProxyManager>();

            // The direction counters are added after the host-specific ones, so both hosts report
            // these three under the same ids and names.
            statInitData.ToInternalCounterGuid = new Guid("4E62292D-B14D-4A8D-876C-F8D3A8C4D46E");
            statInitData.ToInternalCounterName = "JIRA->ZALNETIA";
            statInitData.ToExternalCounterGuid = new Guid("D1E35FF8-08BE-403C-99D6-D5023E763295");
            statInitData.ToExternalCounterName = "ZALNETIA->JIRA";
            statInitData.ToBothCounterGuid = new Guid("DA6D25E7-88C0-4137-BDC2-1522849B0E69");
            statInitData.ToBothCounterName = "Both";

            // The object given here is the same statInitData filled above, so all its counters
            // must be set before this singleton is first resolved.
            container.RegisterSingleton<IStatistics>(() => new Statistics.Statistics("http://www.softwarevendor.example/support/product_info.aspx", "{00000000-0000-0000-0000-000000000000}", statInitData));

            // Scoped types can only be resolved inside an active scope; resolving them outside one
            // makes Simple Injector throw.
            container.Register<IApplicationSettingsManager, ApplicationSettingsManager>(Lifestyle.Scoped);
            container.Register<IQACompleteSettingsManager, QACompleteSettingsManager>(Lifestyle.Scoped);
            container.Register<IJIRASettingsManager, JIRASettingsManager>(Lifestyle.Scoped);
            container.Register<ILogManager, LogManager>(Lifestyle.Scoped);
            container.Register<ISyncKeyManager, SyncKeyManager>(Lifestyle.Scoped);

            container.Register<IJiraConnectionFactory, JiraConnectionFactory>(Lifestyle.Scoped);
            container.Register<IQACSyncManager, NewSpSyncManager>(Lifestyle.Scoped);
            container.Register<IRestJIRASyncManager, RestJiraSyncManager>(Lifestyle.Scoped);
            container.Register<ISyncUniversal, SyncUniversal>(Lifestyle.Scoped);
            // These sync classes are registered as concrete types with no interface, so callers
            // resolve them by class.
            container.Register<SyncToBoth>(Lifestyle.Scoped);
            container.Register<SyncToInternal>(Lifestyle.Scoped);
            container.Register<SyncToExternal>(Lifestyle.Scoped);
            container.Register<SyncProcessSelector>(Lifestyle.Scoped);
            // NewMappingManager backs three interfaces through separate registrations. They share
            // one scoped instance, so the three interfaces see the same state within a scope.
            container.Register<INewMappingManager, NewMappingManager>(Lifestyle.Scoped);
            container.Register<IToExternalMappingManager, NewMappingManager>(Lifestyle.Scoped);
            container.Register<IToInternalMappingManager, NewMappingManager>(Lifestyle.Scoped);
            container.Register<INewConverter, NewConverter>(Lifestyle.Scoped);
            container.Register<ISyncObjectMerge, HistoryMerge>(Lifestyle.Scoped);
        }

        /// <summary>
        /// Same as InitService apart from the counter ids and names, so a counter value shows which
        /// host ran the sync.
        /// </summary>
        public static void InitConfigTool(Container container, bool needsVerify)
        {
            var statInitData = new StatisticsInitData
                                   {
                                       StartSyncCounterGuid = new Guid("A3388517-8952-40CF-8587-501CF791507E"),
                                       StartSyncCounterName = "Start Synchronization (Configuration Tool)",
                                       SuccessfullSyncCounterGuid = new Guid("14416737-C872-4C39-A741-E59EBEDD4F51"),
                                       SuccessfullSyncCounterName = "Successful Synchronization (Configuration Tool)",
                                       SaasSyncCounterGuid = new Guid("9042B08B-6C2D-42C3-B47A-8682FB180A26"),
                                       SaasSyncCounterName = "Start Saas Synchronization (Configuration Tool)"
                                   };

            InitCommon(container, statInitData);
            if (needsVerify)
                container.Verify();
        }
    }
}
