/*
 * Proxy address, mode, credentials and a local bypass flag. ProxyMode is held as an int here, not
 * as the ProxyMode enum.
 */
using brateRo.Common.Interfaces.Constants;

namespace brateRo.Common.Interfaces
{
    public interface IProxySettings
    {
        string ProxyAddress { get; set; }
        bool ProxyUseAuth { get; set; }
        int ProxyMode { get; set; }
        string ProxyUsername { get; set; }
        string ProxyPassword { get; set; }
        bool BypassLocal { get; set; }
    }
}
