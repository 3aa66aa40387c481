/*
 * Builds a web proxy from a settings manager, or returns the global proxy.
 */
using System.Net;

namespace brateRo.Common.Interfaces
{
    public interface IProxyManager
    {
        IWebProxy GetProxy(ISettingsManager settingsManager);
        IWebProxy GetGlobalProxy();
    }
}
