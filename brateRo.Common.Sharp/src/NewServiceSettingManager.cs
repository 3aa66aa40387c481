/*
 * Reads and writes service settings as an XML file with a "settings" root. The root holds an
 * "interval" element, repeated "period" elements with start and end attributes, and an optional
 * "globalProxy" element whose attributes carry the proxy options. ReadSetting turns a malformed
 * file into empty settings. It rethrows a missing file with its path and wraps other errors.
 * ReduceTimePeriods splits the periods at noon through SplitByNoon, then merges each period that
 * overlaps the last kept one. DefaultPath returns the path given to the constructor.
 */
#region using

using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Xml;
using System.Xml.Linq;
using brateRo.Common.Interfaces;
using brateRo.Common.Sharp.Extensions;
using brateRo.Common.Sharp.Model;

#endregion

namespace brateRo.Common.Sharp
{
    public class NewServiceSettingManager : IServiceSettingManager
    {
        /// <summary>
        /// Stored only to be returned by DefaultPath; ReadSetting and SaveSetting use the path
        /// passed to them.
        /// </summary>
        private readonly string _defaultPath;

        public NewServiceSettingManager(string defaultPath)
        {
            _defaultPath = defaultPath;
        }

        /// <summary>
        /// This function reads the configuration settings into service setting classes
        /// </summary>
        /// <param name="pathToSettingsFile">The path to the settings file.</param>
        /// <returns></returns>
        public IServiceSettingsInfo ReadSetting(string pathToSettingsFile)
        {
            FileStream objFileStream = null;

            try
            {
                var xDoc = XDocument.Load(pathToSettingsFile);
                var ssi = new ServiceSettingsInfo();

                // Checked first because Element returns null when absent; only the first interval
                // element is read.
                if (xDoc.Root.Elements("interval").Any())
                {
                    ssi.Interval = xDoc.Root.Element("interval").Value;
                }

                // Select is deferred, so each period's start and end attributes are read when
                // Times is enumerated, not inside this try block.
                ssi.Times = xDoc.Root.Elements("period").Select(GetPeriodFromXelement);
                

                var proxySettings = new ProxySettings();

                if (xDoc.Root.Elements("globalProxy").Any())
                {
                    var globalProxySettings = xDoc.Root.Element("globalProxy");
                    // Attribute names are matched exactly; unrecognized ones are skipped.
                    foreach (XAttribute attribute in globalProxySettings.Attributes())
                    {
                        switch (attribute.Name.ToString())
                        {
                            case "mode":
                                int intoutput;
                                // A mode that is not an integer leaves ProxyMode at its default.
                                // useAuth and bypassLocal likewise keep their defaults when not a
                                // boolean.
                                if (!Int32.TryParse(attribute.Value, out intoutput))
                                {
                                    break;
                                }

                                proxySettings.ProxyMode = intoutput;
                                break;
                            case "address":
                                proxySettings.ProxyAddress = attribute.Value;
                                break;
                            case "useAuth":
                                bool boolOutput;
                                if (!Boolean.TryParse(attribute.Value, out boolOutput))
                                {
                                    break;
                                }

                                proxySettings.ProxyUseAuth = boolOutput;
                                break;
                            case "username":
                                proxySettings.ProxyUsername = attribute.Value;
                                break;
                            case "password":
                                proxySettings.ProxyPassword = attribute.Value;
                                break;
                            case "bypassLocal":
                                bool bypassLocalValue;
                                if (Boolean.TryParse(attribute.Value, out bypassLocalValue))
                                {
                                    proxySettings.BypassLocal = bypassLocalValue;
                                }
                                break;
                        }
                    }
                }

                // Assigned even when no globalProxy element exists, so readers get default proxy
                // settings rather than null.
                ssi.GlobalProxySettings = proxySettings;

                return ssi;
            }
            catch (FileNotFoundException)
            {
                // Replaces the original exception with one whose message names the requested path.
                throw new FileNotFoundException(String.Format("Cannot open the file '{0}'.", pathToSettingsFile));
            }
            catch (XmlException)
            {
                //Data is corrupted, so return empty setting info
                return new ServiceSettingsInfo {Times = new List<IPeriod>()};
            }
            catch (Exception ex)
            {
                // Every other failure is rethrown as a plain Exception carrying the original
                // message and the original as inner exception.
                throw new Exception(String.Format("An error occurred while parsing configuration data: '{0}'.", ex.Message), ex);
            }
            finally
            {
                if (objFileStream != null)
                {
                    objFileStream.Close();
                }
            }
        }

        private IPeriod GetPeriodFromXelement(XElement element)
        {
            return new Period
            {
                StartTime = element.Attribute("start").Value,
                EndTime = element.Attribute("end").Value
            };
        }

        /// <summary>
        /// This function saves the configuration data into service setting classes
        /// </summary>
        /// <param name="pathToSettingsFile">The path to the settings file.</param>
        /// <param name="objSettingsInfo">The object settings info.</param>
        public void SaveSetting(string pathToSettingsFile, IServiceSettingsInfo objSettingsInfo)
        {
            FileStream objFileStream = null;

            try
            {
                // Built from scratch each time, so saving replaces the whole file and drops
                // anything not written below.
                var document = new XDocument();
                document.Add(new XElement("settings"));
                // Interval must not be null: assigning null to XElement.Value throws, and the
                // general catch below then wraps it.
                document.Root.Add(new XElement("interval") { Value = objSettingsInfo.Interval });

                foreach (IPeriod time in objSettingsInfo.Times)
                {
                    var period = new XElement("period");
                    period.SetAttributeValue("start", time.StartTime);
                    period.SetAttributeValue("end", time.EndTime);
                    document.Root.Add(period);
                }

                if (objSettingsInfo.GlobalProxySettings != null)
                {
                    var globalProxySettings = new XElement("globalProxy");
                    // A null value here leaves the attribute out. Integers and booleans are
                    // written as text that Int32.TryParse and Boolean.TryParse in ReadSetting
                    // accept, so they round-trip.
                    globalProxySettings.SetAttributeValue("mode", objSettingsInfo.GlobalProxySettings.ProxyMode);
                    globalProxySettings.SetAttributeValue("address", objSettingsInfo.GlobalProxySettings.ProxyAddress);
                    globalProxySettings.SetAttributeValue("useAuth",
                                                          objSettingsInfo.GlobalProxySettings.ProxyUseAuth);
                    globalProxySettings.SetAttributeValue("username",
                                                          objSettingsInfo.GlobalProxySettings.ProxyUsername);
                    globalProxySettings.SetAttributeValue("password", objSettingsInfo.GlobalProxySettings.ProxyPassword);
                    globalProxySettings.SetAttributeValue("bypassLocal", objSettingsInfo.GlobalProxySettings.BypassLocal);
                    document.Root.Add(globalProxySettings);
                }

                document.Save(pathToSettingsFile);
            }
            catch (FileNotFoundException)
            {
                throw new FileNotFoundException(String.Format("Cannot open the file '{0}'.", pathToSettingsFile));
            }
            catch (Exception ex)
            {
                throw new Exception(String.Format("An error occurred while parsing configuration data: '{0}'.", ex.Message), ex);
            }
            finally
            {
                if (objFileStream != null)
                {
                    objFileStream.Close();
                }
            }
        }

        /// <summary>
        /// Split the time periods by Noon
        /// Discard the overlap time periods
        /// </summary>
        /// <param name="objSettingsInfo">The obj settings info.</param>
        /// <returns>true if removed</returns>
        public bool ReduceTimePeriods(IServiceSettingsInfo objSettingsInfo)
        {
            // Runs before counting, so the returned flag compares against the split list, not the
            // caller's original one.
            objSettingsInfo.SplitByNoon();

            var output = new List<IPeriod>();

            // The first period seeds the output; every later one is compared only with the last
            // period kept.
            if (objSettingsInfo.Times.Any())
            {
                output.Add(objSettingsInfo.Times.First());
            }

            if (objSettingsInfo.Times.Count() > 1)
            {
                // For example, 08:00–10:00, 09:30–11:00, 13:00–14:00 becomes 08:00–11:00 and
                // 13:00–14:00. Each period is compared only with its neighbour in the current
                // order of Times.
                foreach (IPeriod objThisPeriod in objSettingsInfo.Times.Skip(1))
                {
                    IPeriod prevPeriod = output.Last();
                    // On overlap the last kept period is replaced by the merge, so a chain of
                    // overlapping periods collapses into one.
                    if (IntersecPeriods(prevPeriod, objThisPeriod))
                    {
                        output.RemoveAt(output.Count - 1);
                        IPeriod mergedPeriod = MergePeriods(prevPeriod, objThisPeriod);
                        output.Add(mergedPeriod);
                    }
                    else
                    {
                        output.Add(objThisPeriod);
                    }
                }
            }

            int originTimes = objSettingsInfo.Times.Count();
            objSettingsInfo.Times = output;

            // True when merging reduced the count; three periods merged into two, as in the
            // example above, returns true.
            return originTimes != output.Count; // true if removed
        }

        public string DefaultPath()
        {
            return _defaultPath;
        }

        private IPeriod MergePeriods(IPeriod period1, IPeriod period2)
        {
            // Keeps period1's start and takes whichever end is later, so 08:00–12:00 merged with
            // 09:00–10:00 stays 08:00–12:00.
            return new Period
            {
                StartTime = period1.StartTime, // start time is on left
                EndTime = period1.PeriodEndTime.CompareTo(period2.PeriodEndTime) > 0
                              ? period1.EndTime
                              : period2.EndTime,
            };
        }

        private bool IntersecPeriods(IPeriod period1, IPeriod period2)
        {
            // Touching periods count as overlapping: 08:00–10:00 and 10:00–11:00 merge because the
            // end equals the start. Only period1's end is compared, so this relies on period2 not
            // starting before period1.
            return period1.PeriodEndTime.CompareTo(period2.PeriodStartTime) >= 0;
        }

    }
}
