/*
 * A project identified by numeric id, key, name and API self link.
 */
namespace brateRo.Common.Interfaces.Data
{
    public interface IProject
    {
        int Id { get; set; }
        string Self { get; set; }
        string Key { get; set; }
        string Name { get; set; }
    }
}
