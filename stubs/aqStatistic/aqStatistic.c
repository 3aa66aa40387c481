/*
 * Stand-in for the usage-statistics library aqStatistic.dll (and for kernel32's SetDllDirectory,
 * which Mono does not have), for running brateRo.Statistics on Linux. Mono maps both DLL names to
 * this library through brateRo.Statistics.dll.config. It collects and sends nothing: every call
 * answers success (S_OK, or TRUE for SetDllDirectory).
 */
#include <stdint.h>

#define S_OK 0

int InitStatistic(const uint16_t *targetUrl, const uint16_t *productId,
                  uint32_t major, uint32_t minor, uint32_t release, uint32_t build,
                  uint32_t startAppEvents, uint32_t crashEvents)
{
    return S_OK;
}

int RegisterCounter(void *key, const uint16_t *name)
{
    return S_OK;
}

int IncCounter(void *key, uint32_t value)
{
    return S_OK;
}

int EnableCounters(int isEnabled)
{
    return S_OK;
}

int SendCounterInfo(void)
{
    return S_OK;
}

int SetLastRunParameter(const uint16_t *name, const uint16_t *value)
{
    return S_OK;
}

int SetDllDirectory(const void *pathName)
{
    return 1;
}
