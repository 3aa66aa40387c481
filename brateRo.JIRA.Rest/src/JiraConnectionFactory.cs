using System;
using System.Collections.Generic;
using System.Net;
using brateRo.Common.Interfaces;
using brateRo.Common.Interfaces.Data;
using brateRo.JIRA.Rest.Extensions;
using brateRo.JIRA.Rest.ResponseDTO;
using RestSharp;
using RestSharp.Authenticators;
using RestSharp.Deserializers;

namespace brateRo.JIRA.Rest
{
    /// <summary>
    /// Builds REST clients for a JIRA server: based on &lt;server root&gt;/rest/api/2/, with HTTP Basic
    /// authentication and the given proxy, reading JSON answers with the JIRA deserializer.
    /// </summary>
    public class JiraConnectionFactory : IJiraConnectionFactory
    {
        private readonly IDeserializer _deserializer;

        public JiraConnectionFactory(IDeserializer deserializer)
        {
            _deserializer = deserializer;
        }

        public IRestClient GetRestClient(Uri hostUri, string username, string password, IWebProxy proxy)
        {
            var restClient = new RestClient(hostUri.AbsoluteUri.TrimEnd('/') + "/rest/api/2/")
            {
                Authenticator = new HttpBasicAuthenticator(username, password),
                Proxy = proxy
            };
            restClient.AddHandler("application/json", _deserializer);
            return restClient;
        }

        /// <summary>
        /// Signs in with the given credentials and returns the projects the user can create issues
        /// in. A failed call throws a RestException that tells why.
        /// </summary>
        public List<IProjectMetadata> TestConnectionAndLoadProjects(Uri hostUri, string username, string password, IWebProxy proxy)
        {
            var request = new RestRequest("issue/createmeta", Method.GET);
            request.AddParameter("expand", "projects");

            IRestResponse<Metadata> restResponse = GetRestClient(hostUri, username, password, proxy).Execute<Metadata>(request);
            if (restResponse.StatusCode != HttpStatusCode.OK)
            {
                restResponse.HandleRestGeneralError("Unable to connect to JIRA.", _deserializer);
            }
            return restResponse.Data.ProjectsList;
        }
    }
}
