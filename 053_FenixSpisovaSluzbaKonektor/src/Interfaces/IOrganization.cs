/*
 * COM-visible contract pairing an organization's display name with two string identifiers.
 */
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface IOrganization
    {
        string Name { get; set; }

        string ModelId { get; set; }
        string RecordId { get; set; }
    }
}
