using System;

namespace brateRo.Common.Exceptions
{
    /// <summary>
    /// The ZALNETIA web service refused a call or answered with a fault.
    /// </summary>
    public class ZalnetiaException : Exception
    {
        public ZalnetiaException(string message) : base(message)
        {
        }

        public ZalnetiaException(string message, Exception innerException) : base(message, innerException)
        {
        }
    }
}
