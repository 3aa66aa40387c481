/*
 * Decides whether a source object's data may overwrite the receiving object.
 */
namespace brateRo.Common.Interfaces
{
    public interface IConflictResolver
    {
        bool CanUpdateReciever(ISyncObject sourceObject, ISyncObject recieveObject);
    }
}
