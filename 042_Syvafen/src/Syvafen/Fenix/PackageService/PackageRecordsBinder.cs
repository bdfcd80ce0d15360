using System;

namespace Syvafen.Fenix.PackageService
{
	public class PackageRecordsBinder
	{
		#region Fields
		/// <summary>
		/// Holds every record whose BatchType is "I", with no version check.
		/// </summary>
		SourcePackageList instalSpl;
        /// <summary>
        /// Holds the other records, but only those whose first two product-version elements equal
        /// the current ones.
        /// </summary>
        SourcePackageList patchSpl;
		string[] actualProductVersion;
		string actualPatchNumber;
		string actualProductVersionText;
		#endregion Fields
		#region Constructor
		public PackageRecordsBinder(string ActProductVersion, string ActPatchNumber)
		{
			instalSpl = new SourcePackageList();
            patchSpl = new SourcePackageList();
			actualProductVersionText = ActProductVersion;
			// Split once here, so AddNewItem and GetPackageList compare against these elements.
			actualProductVersion = StringTools.SplitProductVersionString(ActProductVersion);
			// Formatted the same way as each record's PatchNumber in GetPackageList, so the two
			// strings can be compared directly.
			actualPatchNumber = StringTools.FormatVerElement(ActPatchNumber);
		}
		#endregion
		#region Methods
		public void AddNewItem(SourcePackageRecord NewItem)
		{
			if (NewItem.BatchType == "I")
			{
				instalSpl.Add(NewItem);
			}
			else
			{
				bool addPackage = true;
				string[] productVersion = StringTools.SplitProductVersionString(NewItem.ProductVersion);

				// The string comparisons are on the first two split elements only. This branch and
				// the next drop any record that is lower or higher there, so a record is kept only
				// when both elements are equal.
				if (0 > productVersion[0].CompareTo(actualProductVersion[0]) || (0 == productVersion[0].CompareTo(actualProductVersion[0]) && 0 > productVersion[1].CompareTo(actualProductVersion[1])))
				{
					addPackage = false;
				}
                else if (0 < productVersion[0].CompareTo(actualProductVersion[0]) || (0 == productVersion[0].CompareTo(actualProductVersion[0]) && 0 < productVersion[1].CompareTo(actualProductVersion[1])))
                {
                    addPackage = false;
                }

				if (addPackage)
				{
					patchSpl.Add(NewItem);
				}
			}
		}

		public SourcePackageList GetPackageList(bool omitOlderPatches=true)
		{
			SourcePackageList spl = new SourcePackageList();

            //Prvo se prikazuju paketi za korektivne verzije.Oni se prikazuju po abecednom redu istovremeno se porede productVersion i productVersionForSorting
            if (omitOlderPatches)
            {
                patchSpl.Sort("ProductVersionForSorting", true);
                // Set by the first sorted record whose PatchNumber ends with "0". A second such
                // record stops the loop, so only one such group is scanned.
                bool prviPatchFound = false;
                for (int i = 0; i < patchSpl.Count;i++)
                {
                    //PatchNumber se splituje sa '.' i odnose se samo na paket sa brojem patcha koji je veci od prethodnog==>actualPatchNumber i na paket ciji broj patcha 
                    //zavrsava sa '0' a ProductVersion se splituje jer se pretrazuje na nivou ove dve celine (1.7 & 1.6.0.0)
                    if (patchSpl[i].PatchNumber.EndsWith("0"))
                    {
                        if (prviPatchFound)
                        {
                            //We have another <CurrentVersion><Patch>
                            break;
                        }
                        else
                        {
                            prviPatchFound = true;
                        }
                    }
                    string[] productVersion = StringTools.SplitProductVersionString(patchSpl[i].ProductVersion);
                    string patchNumber = StringTools.FormatVerElement(patchSpl[i].PatchNumber);
                    // PatchNumber is compared as a formatted string. For example, the record is
                    // added only if its formatted number sorts after actualPatchNumber and its
                    // first two version elements match.
                    if ((0 == productVersion[0].CompareTo(actualProductVersion[0])) && (0 == productVersion[1].CompareTo(actualProductVersion[1])) && 0 < patchNumber.CompareTo(actualPatchNumber))
                    {
                        spl.Add(patchSpl[i]);
                    }
                    
                }
            }
            else
            {
                // Without filtering, every patch record is returned in this sort order.
                patchSpl.Sort("ProductVersionForSorting", false);
                for (int i = 0; i < patchSpl.Count; i++)
                {
                    spl.Add(patchSpl[i]);
                }
            }

			if (instalSpl.Count > 0)
            {
                instalSpl.Sort("ProductVersionForSorting", false);

                // Becomes true once the current install version is seen, so the install record
                // that follows it in sort order is the one appended.
                bool insertNext = false;
                foreach (SourcePackageRecord instalItem in instalSpl)
                {
                    // This is an exact text match with the constructor's string, not a match on
                    // split elements. If nothing matches, no install record is added.
                    if (instalItem.ProductVersion == actualProductVersionText)
                    {
                        // Each matching record goes to the front, ahead of all patch records.
                        if (!omitOlderPatches)
                        {
                            spl.Insert(0, instalItem);
                        }
                        insertNext = true;
                    }
                    else if (insertNext)
                    {
                        /*Showing only next version
                        1.70100 -> 70200
                        2.70200 -> 70300
                        3.70300 -> 70400*/
                        spl.Add(instalItem);
                        // Stopping here limits the result to one following install record.
                        break;
                    }
                }
            }
            // The patch records come first in loop order, then an optional appended install
            // record.
            return spl;
		}
		#endregion Methods

	}
}
