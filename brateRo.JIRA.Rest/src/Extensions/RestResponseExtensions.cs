using System.Collections.Generic;
using System.Linq;
using brateRo.Common.Exceptions;
using brateRo.JIRA.Rest.ResponseDTO;
using RestSharp;
using RestSharp.Deserializers;

namespace brateRo.JIRA.Rest.Extensions
{
    public static class RestResponseExtensions
    {
        /// <summary>
        /// Throws a RestException for a failed call. Its message starts with the given message,
        /// then the HTTP status and what JIRA said: its errorMessages and its field errors as
        /// "field: text". When no answer came, the transport error is given instead.
        /// </summary>
        public static void HandleRestGeneralError(this IRestResponse response, string message, IDeserializer deserializer)
        {
            if (response.StatusCode == 0)
            {
                throw new RestException(string.Format("{0} JIRA did not answer: {1}", message, response.ErrorMessage), response.ErrorException);
            }

            var details = new List<string>();
            var errors = response.ContentType != null && response.ContentType.Contains("json") ? deserializer.Deserialize<ErrorCollection>(response) : null;
            if (errors != null && errors.ErrorMessages != null)
            {
                details.AddRange(errors.ErrorMessages);
            }
            if (errors != null && errors.Errors != null)
            {
                details.AddRange(errors.Errors.Select(error => string.Format("{0}: {1}", error.Key, error.Value)));
            }

            throw new RestException(string.Format("{0} JIRA answered {1} ({2}). {3}", message, (int)response.StatusCode, response.StatusDescription, string.Join(" ", details)).TrimEnd());
        }
    }
}
