/*
 * Extends the standard collection with bulk adding, copying, and sorted views that use either a
 * comparison delegate or a property name read through reflection. Sorting leaves the collection's
 * own order untouched, because each SortBy copies the items into a new list and sorts that list.
 * Sorting by name stores the name in a field for the comparison callback to read and clears it
 * afterwards.
 */
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using Syvafen.Fenix.Utilities.Text;

namespace Syvafen.Fenix.Users.Core
{
    public class ExtendedCollection<T> : Collection<T>
    {
        private string sortByPropertyName;

        public ExtendedCollection(params T[] items)
        {
            // With no arguments, params passes an empty array, so the collection starts empty.
            Add(items);
        }

        public void Add(params T[] items)
        {
            if (items != null)
            {
                // An empty array gives a bound of -1, so the loop body never runs.
                for (int idx = 0; idx <= items.Length - 1; idx++)
                {
                    base.Add(items[idx]);
                }
            }
        }

        public void AddRange(IList<T> range)
        {
            if (range == null)
                return;

            for (int idx = 0; idx < range.Count; idx++)
            {
                base.Add(range[idx]);
            }
        }

        public void CopyTo(ExtendedCollection<T> target)
        {
            target.Clear();
            target.AddRange(this);
        }

        public virtual ExtendedCollection<T> Copy()
        {
            ExtendedCollection<T> dest = new ExtendedCollection<T>();
            this.CopyTo(dest);

            return dest;
        }

        public IList<T> SortBy(Comparison<T> comparison)
        {
            if (comparison == null)
            {
                throw new ArgumentNullException("comparison");
            }

            List<T> sortedList = new List<T>();
            sortedList.AddRange(this);

            // List.Sort is not stable, so items that compare equal may not keep their collection
            // order.
            sortedList.Sort(comparison);

            return sortedList;
        }

        public IList<T> SortBy(string propertyName)
        {
            if (StringRoutines.IsBlank(propertyName))
            {
                throw new ArgumentNullException("propertyName");
            }

            // The field must be set before the call below, because propertyComparison reads it on
            // every comparison.
            this.sortByPropertyName = propertyName;

            IList<T> sortedList = this.SortBy(this.propertyComparison);

            this.sortByPropertyName = null;

            return sortedList;
        }

        /// <summary>
        /// Null items sort before non-null ones, so [b, null, a] becomes [null, a, b] when
        /// comparing by a string property.
        /// </summary>
        private int propertyComparison(T x, T y)
        {
            if (x == null)
            {
                if (y == null)
                {
                    return 0;
                }

                return -1;
            }
            else
            {
                if (y == null)
                {
                    return 1;
                }

                return this.comparePropertyValues(x, y);
            }
        }

        /// <summary>
        /// Items whose property value is null come first; for the rest, the order comes from the
        /// value's own CompareTo.
        /// </summary>
        private int comparePropertyValues(T x, T y)
        {
            IComparable xValue = this.getSortByPropertyNameValue(x);
            IComparable yValue = this.getSortByPropertyNameValue(y);

            if (xValue == null)
            {
                if (yValue == null)
                {
                    return 0;
                }

                return -1;
            }
            else
            {
                if (yValue == null)
                {
                    return 1;
                }

                return xValue.CompareTo(yValue);
            }
        }

        private IComparable getSortByPropertyNameValue(T sourceObj)
        {
            if (sourceObj == null)
            {
                throw new ArgumentNullException("obj");
            }

            // The property is looked up on each item's runtime type, and its value must implement
            // IComparable for the cast to succeed.
            return (IComparable)sourceObj.GetType().GetProperty(sortByPropertyName).GetValue(sourceObj, null);
        }
    }
}
