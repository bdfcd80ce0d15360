/*
 * COM-visible postal-service list kept as two getter-only arrays, one of service-id enums and one
 * of service texts, each grown by its own Add method.
 */
using Fenix.SpisovaSluzba.Konektor.Classes;
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface ItZasilkaInfoPostovniSluzby
    {
        void AddPostovniSluzbaId(tZasilkaInfoPostovniSluzbyPostovniSluzbaId postovniSluzbaId);
        void AddPostovniSluzbaText(string postovniSluzbaText);

        tZasilkaInfoPostovniSluzbyPostovniSluzbaId[] PostovniSluzbaId { get; }
        string[] PostovniSluzbaText { get; }
    }
}
