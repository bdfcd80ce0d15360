/*
 * Defines an install package record (product version, patch number, description, download link,
 * batch type, release time) and a bindable list of such records. The service fills a new list with
 * a fixed set of three records.
 */
using System;
using System.ComponentModel;

namespace Syvafen.Fenix.PackageService
{
  class InstallPackageRecord
  {
    public string ProductVersion { get; set; }
    public string PatchNumber { get; set; }
    public string Description { get; set; }
    public string Link { get; set; }
    public string BatchType { get; set; }
    public DateTime Released { get; set; }
  }

  /// <summary>
  /// Deriving from BindingList lets a grid bind to the list directly and get change notifications
  /// as records are added.
  /// </summary>
  class InstallPackageList : BindingList<InstallPackageRecord>
  {

  }

  class InstallPackageService
  {
    /// <summary>
    /// Always returns true. The out list holds three records in the order they are added: two with
    /// batch type "P" for one product version, then one with batch type "I" for the next version.
    /// </summary>
    private bool GetInstallPackageList(string LicenceId, out InstallPackageList PackageList)
    {
      PackageList = new InstallPackageList();
      // toto je fake-list:
      var record = new InstallPackageRecord { ProductVersion = "8.71", PatchNumber = "055", Description = "Hotpatch - Pohledávky",
        Link = "http://downloads.example/software/v871/Package871055.exe",BatchType="P", Released = new DateTime(2020,2,22,11,27,0) };
      PackageList.Add(record);
      record = new InstallPackageRecord
      {
        ProductVersion = "8.71", PatchNumber = "060", Description = "Legislativní patch",
        Link = "http://downloads.example/software/v871/Package871060.exe",BatchType="P",Released =new DateTime(2020,3,2,16,19,12)};
      PackageList.Add(record);
      record = new InstallPackageRecord { ProductVersion = "8.81", PatchNumber = "001", Description = "Instalace nové verze",
        Link = "http://downloads.example/software/v881/CD/Package_881_001.exe", BatchType = "I", Released = new DateTime(2020, 4, 30, 14, 06, 07) };
      PackageList.Add(record);
      return true;
    }
  }
}
