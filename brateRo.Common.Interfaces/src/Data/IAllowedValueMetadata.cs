/*
 * One allowed value of a field, given by its id, name and value text.
 */
namespace brateRo.Common.Interfaces.Data
{
    public interface IAllowedValueMetadata
    {
        string Id { get; set; }
        string Name { get; set; }
        string Value { get; set; }
    }
}
