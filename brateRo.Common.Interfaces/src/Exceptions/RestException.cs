using System;

namespace brateRo.Common.Exceptions
{
    /// <summary>
    /// The JIRA REST service refused a call or answered with an error.
    /// </summary>
    public class RestException : Exception
    {
        public RestException(string message) : base(message)
        {
        }

        public RestException(string message, Exception innerException) : base(message, innerException)
        {
        }

        public RestException(string format, params object[] args) : base(string.Format(format, args))
        {
        }
    }
}
