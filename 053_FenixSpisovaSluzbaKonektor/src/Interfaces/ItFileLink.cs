/*
 * COM-visible file reference by GUID, with a description, a metadata-type enum, a final-version
 * enum and a further GUID.
 */
using Fenix.SpisovaSluzba.Konektor.Classes;
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface ItFileLink
    {
        string dmFileDescr { get; set; }
        string dmFileGuid { get; set; }
        tFileLinkDmFileMetaType dmFileMetaType { get; set; }
        tFileLinkDmFinalniVerze dmFinalniVerze { get; set; }
        /// <summary>
        /// This is the XmlSerializer-style Specified twin that decides whether dmFinalniVerze is
        /// written.
        /// </summary>
        bool dmFinalniVerzeSpecified { get; set; }
        string dmUpFileGuid { get; set; }
        tIdentifikator Identifikator { get; set; }
    }
}
