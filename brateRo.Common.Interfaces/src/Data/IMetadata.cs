/*
 * Metadata root that holds an expand string and the list of project metadata.
 */
using System.Collections.Generic;

namespace brateRo.Common.Interfaces.Data
{
    public interface IMetadata
    {
        string Expand { get; }
        List<IProjectMetadata> ProjectsList { get; }
    }
}
