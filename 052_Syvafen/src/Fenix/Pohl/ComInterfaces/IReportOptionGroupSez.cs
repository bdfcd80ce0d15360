/*
 * COM-facing contract for an ordered list of ReportOptionGroup items. Items can be added directly
 * or built from a caption and key, fetched by index or key, moved one place by key, and
 * enumerated.
 */
using System.Collections;
using System.Runtime.InteropServices;
using Syvafen.Fenix.Pohl.Business;

namespace Syvafen.Fenix.Pohl.ComInterfaces
{
    public interface IReportOptionGroupSez
    {
        [ComVisible(true)]
        void AddNewItem(string listCaption, EnReportOptionGroupKey key);
        [ComVisible(true)]
        void Add(ReportOptionGroup item);
        [ComVisible(true)]
        void Remove(ReportOptionGroup item);
        [ComVisible(true)]
        void RemoveAt(int index);
        [ComVisible(true)]
        ReportOptionGroup GetItem(int index);
        [ComVisible(true)]
        ReportOptionGroup GetItemByKey(EnReportOptionGroupKey key);
        [ComVisible(true)]
        void MoveItemToNext(EnReportOptionGroupKey key);
        [ComVisible(true)]
        void MoveItemToPrevious(EnReportOptionGroupKey key);
        [ComVisible(true)]
        IEnumerator GetEnumerator();
        /// <summary>
        /// Count is a method here, not a property as on IPohledavkaSez, so COM callers must invoke
        /// it.
        /// </summary>
        [ComVisible(true)]
        int Count();
        [ComVisible(true)]
        void Clear();
    }
}
