/*
 * String constants naming web service operations, kept under the region for the service version
 * 2.9.
 */
namespace Syvafen.Fenix.Cuzk.Core.Constans
{
    /// <summary>
    /// Globální konstanty.
    /// </summary>
    public static class Globals
    {
        #region Konstanty WS ČÚZK 2.9
        public const string WSNazevCtios = "ctios";
        /// <summary>
        /// Same text as the seznamUcelu operation of the code-list client.
        /// </summary>
        public const string WSNazevSeznamUcelu = "seznamUcelu";
        public const string WSNazevSeznamZprav = "seznamZprav";
        #endregion

    }
}
