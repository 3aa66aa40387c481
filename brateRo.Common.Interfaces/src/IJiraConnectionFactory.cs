using System;
using System.Collections.Generic;
using System.Net;
using RestSharp;
using brateRo.Common.Interfaces.Data;

namespace brateRo.Common.Interfaces
{
    /// <summary>
    /// Factory creates objects which depend on some Jira instance
    /// </summary>
    public interface IJiraConnectionFactory
    {
        /// <summary>
        /// Each call receives host, credentials and proxy, so clients are not tied to stored
        /// settings; proxy may represent the no-proxy mode.
        /// </summary>
        IRestClient GetRestClient(Uri hostUri, string username, string password, IWebProxy proxy);
        List<IProjectMetadata> TestConnectionAndLoadProjects(Uri hostUri, string username, string password, IWebProxy proxy);
    }
}
