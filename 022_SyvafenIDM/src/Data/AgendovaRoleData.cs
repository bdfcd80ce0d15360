/*
 * Declares AgendovaRoleData, a BaseDataObject subclass with no members.
 */
using Syvafen.Core.Data;
using System.Data.OleDb;
using Syvafen.Core;
using Syvafen.IDM.Business;

namespace Syvafen.IDM.Data
{
    public class AgendovaRoleData : BaseDataObject
    {
    }
}
