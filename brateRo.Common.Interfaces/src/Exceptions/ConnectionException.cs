using System;

namespace brateRo.Common.Exceptions
{
    /// <summary>
    /// A sync manager could not reach its server; SyncUniversal ends the pass on it.
    /// </summary>
    public class ConnectionException : Exception
    {
        public ConnectionException(string message) : base(message)
        {
        }

        public ConnectionException(string message, Exception innerException) : base(message, innerException)
        {
        }
    }
}
