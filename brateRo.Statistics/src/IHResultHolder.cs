namespace brateRo.Statistics
{
    /// <summary>
    /// Provides the ability to return an error code of last action
    /// and human-readable word as well.
    /// </summary>
    /// <remarks>
    /// This interface is the base of the IStatistics, which provides 
    /// statistics sending ability.
    /// </remarks>    
    public interface IHResultHolder
    {
        /// <summary>
        /// Provides a result of a last internal operation as an error code.
        /// </summary>
        int LastActionHResult { get; }

        /// <summary>
        /// Provides a result of a last internal operation as a humanreadable 
        /// error string.
        /// </summary>
        string LastActionResultStr { get; }
    }
}
