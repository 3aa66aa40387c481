/*
 * Proxy choice codes. DefaultProxy and ProxySettings are aliases of SystemProxy (1) and
 * CustomProxy (2).
 */
namespace brateRo.Common.Interfaces.Constants
{
    public enum ProxyMode
    {
        NoProxy = 0,
        SystemProxy = 1,
        CustomProxy = 2,

        DefaultProxy = SystemProxy,
        ProxySettings = CustomProxy
    }
}
