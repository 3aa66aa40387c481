/*
 * A project together with the metadata of each of its issue types.
 */
using System.Collections.Generic;

namespace brateRo.Common.Interfaces.Data
{
    public interface IProjectMetadata : IProject
    {
        List<IIssueTypeMetadata> IssueTypesList { get; }
    }
}
