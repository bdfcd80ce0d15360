/*
 * Ordered list of report option groups with lookup and moves by key. GetItemByKey finds the first
 * group whose Key equals the argument, and the two move methods use it to shift that group one
 * place within _innerList, which keeps the order the groups were added or moved into.
 */
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Runtime.InteropServices;
using Syvafen.Fenix.Pohl.ComInterfaces;

namespace Syvafen.Fenix.Pohl.Business
{
    [Microsoft.VisualBasic.ComClass("F19ECBC4-AC25-490B-BEBF-304741925B81", "CB941E14-2233-4AA6-B562-80ECF310921F", "6A8EC913-FFE0-4280-BCCD-D38870B29567")]
    [
        ComDefaultInterface(typeof(IReportOptionGroupSez))
    ]
    public class ReportOptionGroupSez : IReportOptionGroupSez
    {
        private IList<ReportOptionGroup> _innerList;

        public void AddNewItem(string listCaption, EnReportOptionGroupKey key)
        {
            // NewPage stays false from the group's constructor.
            Add(new ReportOptionGroup { ListCaption = listCaption, Key = key});
        }

        public void Add(ReportOptionGroup item)
        {
            _innerList.Add(item);
        }

        public void Remove(ReportOptionGroup item)
        {
            _innerList.Remove(item);
        }

        public void RemoveAt(int index)
        {
            _innerList.RemoveAt(index);
        }

        public ReportOptionGroup GetItem(int index)
        {
            // An index outside 0..Count()-1 throws ArgumentOutOfRangeException from the list
            // indexer.
            return _innerList[index];
        }

        public ReportOptionGroup GetItemByKey(EnReportOptionGroupKey key)
        {
            // Returns null when no group has the key; with duplicate keys, only the first is
            // found.
            return _innerList.FirstOrDefault(reportOptionGroup => reportOptionGroup.Key.Equals(key));
        }

        public void MoveItemToNext(EnReportOptionGroupKey key)
        {
            ReportOptionGroup item = GetItemByKey(key);
            if (item != null)
            {
                int index = _innerList.IndexOf(item);
                // Moving the last item, or a key that is not present, changes nothing. Example:
                // for [A, B, C], moving B takes index 1, removes it and inserts at 2, giving [A,
                // C, B].
                if (index < _innerList.Count - 1)
                {
                    _innerList.RemoveAt(index);
                    _innerList.Insert(index + 1, item);
                }
            }
        }

        public void MoveItemToPrevious(EnReportOptionGroupKey key)
        {
            ReportOptionGroup item = GetItemByKey(key);
            if (item != null)
            {
                int index = _innerList.IndexOf(item);
                // The first item stays in place; otherwise it swaps with its predecessor, e.g.
                // moving C in [A, B, C] gives [A, C, B].
                if (index > 0)
                {
                    _innerList.RemoveAt(index);
                    _innerList.Insert(index - 1, item);
                }
            }
        }

        public void Clear()
        {
            _innerList.Clear();
        }

        public int Count()
        {
            return _innerList.Count;
        }

        private void _init()
        {
            _innerList = new List<ReportOptionGroup>();
        }

        #region Implementation of IEnumerable

        public IEnumerator GetEnumerator()
        {
            return _innerList.GetEnumerator();
        }

        #endregion

        public ReportOptionGroupSez()
        {
            _init();
        }
    }
}
