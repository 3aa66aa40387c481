using System;

namespace brateRo.Common.Exceptions
{
    /// <summary>
    /// An item could not be converted for the other side; SyncUniversal logs it and goes on.
    /// </summary>
    public class ConvertException : Exception
    {
        public ConvertException(string message) : base(message)
        {
        }

        public ConvertException(string message, Exception innerException) : base(message, innerException)
        {
        }
    }
}
