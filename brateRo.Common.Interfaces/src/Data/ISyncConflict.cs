/*
 * Declares a settable contract pairing a sync key with resolution state and direction.
 */
namespace brateRo.Common.Interfaces.Data
{
	public interface ISyncConflict
	{
		ISyncKeys SyncKey { get; set; }
		bool WasResolved { get; set; }
		string Direction { get; set; }
	}
}
