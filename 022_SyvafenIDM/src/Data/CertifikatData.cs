/*
 * Declares an empty data class that inherits its connection handling from BaseDataObject.
 */
using Syvafen.Core;
using Syvafen.Core.Business;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using System.Data.OleDb;
using Syvafen.IDM.Business;

namespace Syvafen.IDM.Data
{
    public class CertifikatData : BaseDataObject
    {
    }
}
