/*
 * Holds one report option group: a caption, a key and a new-page flag.
 */
using System.Runtime.InteropServices;
using Syvafen.Fenix.Pohl.ComInterfaces;

namespace Syvafen.Fenix.Pohl.Business
{
    [Microsoft.VisualBasic.ComClass("F068ED5D-2427-422E-876A-819012F475B5", "F7652568-C235-43F6-B4B5-9A346CC6DEF9", "D5666E9D-A6E5-4CD9-9C14-4BB30197EC1B")]
    [
        ComDefaultInterface(typeof(IReportOptionGroup))
    ]
    public class ReportOptionGroup : IReportOptionGroup
    {
        public bool NewPage { get; set; }
        public string ListCaption { get; set; }

        public EnReportOptionGroupKey Key { get; set; }

        /// <summary>
        /// Key is not set here, so it keeps its enum default until assigned.
        /// </summary>
        private void _init()
        {
            NewPage = false;
            ListCaption = string.Empty;
        }

        public ReportOptionGroup()
        {
            _init();
        }
    }
}
