/*
 * Builds an IWebProxy from proxy settings taken from one of two sources: a caller-supplied
 * ISettingsManager or the service settings read through the injected IServiceSettingManager. Each
 * public method wraps its source's values in getter delegates and passes them to
 * ParametrizedGetProxy. ParametrizedGetProxy switches on the mode and calls only the getters that
 * mode needs. The result is a WebProxy with no address, one with the default network credentials,
 * or a custom proxy with optional username and password.
 */
using System;
using System.Net;
using brateRo.Common.Interfaces;
using brateRo.Common.Interfaces.Constants;

namespace brateRo.Common.Sharp
{
    public class ProxyManager : IProxyManager
    {
        /// <summary>
        /// Used only by GetGlobalProxy to locate and read the service settings.
        /// </summary>
        private readonly IServiceSettingManager _serviceSettingManager;

        public ProxyManager(IServiceSettingManager serviceSettingManager)
        {
            _serviceSettingManager = serviceSettingManager;
        }

        public IWebProxy GetProxy(ISettingsManager settingsManager)
        {
            Func<ProxyMode> getProxyMode = () =>
            {
                // int.TryParse leaves 0 when the setting is missing or not a number, so such input
                // becomes (ProxyMode)0; a number matching no handled member reaches the default
                // branch and throws.
                var proxyMode = 0;
                int.TryParse(settingsManager.GetSettingValue("ProxyMode"), out proxyMode);
                return (ProxyMode)proxyMode;
            };

            Func<string> getProxyAddress = () => settingsManager.GetSettingValue("ProxyAddress");
            // Per-instance settings have no bypass option, so custom proxies built here always
            // bypass local addresses.
            Func<bool> getProxyBypassLocal = () => true;
            Func<bool> getProxyUseAuth = () =>
            {
                var proxyUseAuth = false;
                // Any value bool.TryParse rejects, such as "yes" or null, leaves authentication
                // off.
                bool.TryParse(settingsManager.GetSettingValue("ProxyUseAuth"), out proxyUseAuth);
                return proxyUseAuth;
            };
            Func<string> getProxyUsername = () => settingsManager.GetSettingValue("ProxyUsername");
            Func<string> getProxyPassword = () => settingsManager.GetSettingValue("ProxyPassword");

            return ParametrizedGetProxy(getProxyMode, getProxyAddress, getProxyBypassLocal, getProxyUseAuth, getProxyUsername, getProxyPassword);
        }

        public IWebProxy GetGlobalProxy()
        {
            // Settings are read once here, and all delegates below share this snapshot without
            // rereading it.
            var serviceSettings = _serviceSettingManager.ReadSetting(_serviceSettingManager.DefaultPath());

            Func<ProxyMode> getProxyMode = () => (ProxyMode) serviceSettings.GlobalProxySettings.ProxyMode;
            Func<string> getProxyAddress = () => serviceSettings.GlobalProxySettings.ProxyAddress;
            Func<bool> getProxyBypassLocal = () => serviceSettings.GlobalProxySettings.BypassLocal;
            Func<bool> getProxyUseAuth = () => serviceSettings.GlobalProxySettings.ProxyUseAuth;
            Func<string> getProxyUsername = () => serviceSettings.GlobalProxySettings.ProxyUsername;
            Func<string> getProxyPassword = () => serviceSettings.GlobalProxySettings.ProxyPassword;

            return ParametrizedGetProxy(getProxyMode, getProxyAddress, getProxyBypassLocal, getProxyUseAuth, getProxyUsername, getProxyPassword);
        }


        private IWebProxy ParametrizedGetProxy(Func<ProxyMode> getProxyMode, Func<string> getProxyAddress, Func<bool> getProxyBypassLocal, Func<bool> getProxyUseAuth, Func<string> getProxyUsername, Func<string> getProxyPassword)
        {
            // Getters run only when a branch needs them, so for NoProxy no address or credential
            // setting is fetched.
            switch (getProxyMode())
            {
                case ProxyMode.NoProxy:
                    return new WebProxy();

                case ProxyMode.DefaultProxy:
                    var proxyAddress = getProxyAddress();
                    // A null, empty or whitespace address yields an address-less WebProxy instead
                    // of one built from it.
                    if (!string.IsNullOrWhiteSpace(proxyAddress))
                    {
                        return new WebProxy(proxyAddress) { Credentials = CredentialCache.DefaultNetworkCredentials };
                    }
                    else
                    {
                        return new WebProxy();
                    }

                case ProxyMode.CustomProxy:
                    {
                        var customProxyAddress = getProxyAddress();
                        if (string.IsNullOrWhiteSpace(customProxyAddress))
                        {
                            return new WebProxy();
                        }

                        // The second argument sets whether local addresses bypass the proxy.
                        var proxy = new WebProxy(customProxyAddress, getProxyBypassLocal());

                        // When authentication is off the proxy gets no credentials, and the
                        // username and password getters are never called.
                        if (getProxyUseAuth())
                        {
                            var proxyUsername = getProxyUsername();
                            var proxyPassword = getProxyPassword();

                            proxy.Credentials = new NetworkCredential(proxyUsername, proxyPassword);
                        }

                        return proxy;
                    }

                default:
                    // Thrown for any mode value outside the three handled members, for example a
                    // stored ProxyMode of 9.
                    throw new ArgumentOutOfRangeException();
            }
        }
    }
}
