/*
 * Plain mutable holder for proxy settings: address, mode number, credentials, whether to
 * authenticate and whether to bypass local addresses.
 */
namespace brateRo.Common.Sharp.Model
{
    using brateRo.Common.Interfaces;

    public class ProxySettings : IProxySettings
    {
        public string ProxyAddress { get; set; }

        public bool ProxyUseAuth { get; set; }

        public int ProxyMode { get; set; }

        public string ProxyUsername { get; set; }

        public string ProxyPassword { get; set; }

        public bool BypassLocal { get; set; }
    }
}
