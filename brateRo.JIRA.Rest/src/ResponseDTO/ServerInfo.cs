/*
 * Holds server details: base URL, version string and numbers, build number and date, server time,
 * SCM info and server title.
 */
using System;
using System.Collections.Generic;

namespace brateRo.JIRA.Rest.ResponseDTO
{
    public class ServerInfo
    {
        #region Public Properties
        public string BaseUrl { get; set; }
        public string Version { get; set; }
        public List<int> VersionNumbers { get; set; }
        public int BuildNumber { get; set; }
        public DateTimeOffset BuildDate { get; set; }
        public DateTimeOffset ServerTime { get; set; }
        public string ScmInfo { get; set; }
        public string ServerTitle { get; set; }
        #endregion
    }
}
