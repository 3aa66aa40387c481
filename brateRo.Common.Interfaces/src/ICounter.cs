using System;

namespace brateRo.Common.Interfaces
{
    /// <summary>
    /// A named statistics counter keyed by a Guid; the outcome of its last call is exposed through
    /// IHResultHolder.
    /// </summary>
    public interface ICounter : IHResultHolder
    {
        Guid KeyGuid { get; }

        string Name { get; }

        /// <summary>
        /// Increments counter
        /// </summary>
        /// <param name="count">Amount of new actions</param>
        /// <returns>Showing, if counter was incresad successfully.</returns>
        bool IncCounter(uint count = 1);
    }
}
