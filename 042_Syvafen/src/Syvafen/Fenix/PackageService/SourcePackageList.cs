using System;
using System.Collections.Generic;
using System.ComponentModel;

namespace Syvafen.Fenix.PackageService
{
    /// <summary>
    /// One install package or patch offered to the user in frmSourceList.
    /// </summary>
    public class SourcePackageRecord
    {
        public string BatchType { get; set; }
        public string ProductVersion { get; set; }
        public string PatchNumber { get; set; }
        public string Description { get; set; }
        public string Link { get; set; }
        public DateTime Released { get; set; }

        public string BatchTypeInWords
        {
            get { return this.BatchType == "I" ? "Nová verze" : "Aktualizace"; }
        }

        public string ProductVersionForSorting
        {
            get { return string.Join(".", StringTools.SplitProductVersionString(this.ProductVersion)) + "." + StringTools.FormatVerElement(this.PatchNumber); }
        }

        public string ReleasedFormated
        {
            get { return this.Released.ToString("dd.MM.yyyy HH:mm"); }
        }
    }

    /// <summary>
    /// Package records bound to the grid of frmSourceList, sortable by any property of the record.
    /// </summary>
    public class SourcePackageList : BindingList<SourcePackageRecord>
    {
        private bool isSorted;
        private PropertyDescriptor sortProperty;
        private ListSortDirection sortDirection;

        public void Sort(string propertyName, bool descending = false)
        {
            this.ApplySortCore(TypeDescriptor.GetProperties(typeof(SourcePackageRecord)).Find(propertyName, true),
                               descending ? ListSortDirection.Descending : ListSortDirection.Ascending);
        }

        protected override bool SupportsSortingCore => true;
        protected override bool IsSortedCore => this.isSorted;
        protected override PropertyDescriptor SortPropertyCore => this.sortProperty;
        protected override ListSortDirection SortDirectionCore => this.sortDirection;

        protected override void ApplySortCore(PropertyDescriptor prop, ListSortDirection direction)
        {
            List<SourcePackageRecord> items = (List<SourcePackageRecord>)this.Items;
            items.Sort(new PropertyComparer<SourcePackageRecord>(prop, direction));
            this.sortProperty = prop;
            this.sortDirection = direction;
            this.isSorted = true;
            this.OnListChanged(new ListChangedEventArgs(ListChangedType.Reset, -1));
        }

        protected override void RemoveSortCore()
        {
            this.isSorted = false;
        }
    }

    /// <summary>
    /// Version strings of the packages turned into elements that compare as strings.
    /// </summary>
    public static class StringTools
    {
        /// <summary>
        /// "8.71" -> { "00008", "00071" }: major and minor version, each formatted by FormatVerElement.
        /// </summary>
        public static string[] SplitProductVersionString(string productVersion)
        {
            string[] parts = (productVersion ?? string.Empty).Split('.');
            return new string[] { FormatVerElement(parts[0]), FormatVerElement(parts.Length > 1 ? parts[1] : "0") };
        }

        /// <summary>
        /// A version element padded with leading zeros to five digits, so "55" and "055" both give "00055".
        /// </summary>
        public static string FormatVerElement(string element)
        {
            return (element ?? string.Empty).Trim().PadLeft(5, '0');
        }
    }

    /// <summary>
    /// Batch type of a package record in the package list of the store.
    /// </summary>
    public enum TestPackageBatchType
    {
        I,
        P,
        B,
    }
}
