/*
 * Maps a module abbreviation to the path of its executable under the installed product folder,
 * grouped into the EKF or UZF subsystem folder or none.
 */
using System;
using System.Runtime.InteropServices.ComTypes;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Shared;

public class ModuleMenuCollection : System.Collections.ObjectModel.ObservableCollection<ModuleMenuItem>
{
    public string GetExeFilePath(string moduleShort, out string subsystem)
    {
        string exeFileName = string.Empty;
        string targetPath = Globals.InstalledProductTargetPathFenix;
        subsystem = string.Empty;
        // Upper-casing and trimming make the match ignore case and spaces, so "ban " gives
        // target\EKF\BAN\BAN.exe. A null argument throws here.
        moduleShort = moduleShort.ToUpper().Trim();
        switch (moduleShort)
        {
            case "BAN":
            case "CES":
            case "IRE":
            case "KDD":
            case "KDF":
            case "KPP":
            case "RZP":
            case "USP":
            case "MAJ":
            case "OBJ":
            case "MTZ":
            case "POH":
            case "SCH":
            case "POK":
            case "RUV":
            case "UCV":
            case "UCA":
                subsystem = "EKF";
                exeFileName = moduleShort + ".exe";
                break;
            case "REN":
            case "MAT":
            case "ROB":
            case "UIR":
                subsystem = "UZF";
                exeFileName = moduleShort + ".exe";
                break;
            case "UPD":
            case "OOU":
            case "SAU":
                subsystem = string.Empty;
                exeFileName = moduleShort + ".exe";
                break;
            // IDM uses its own install root and no module folder, giving
            // root\Syvafen.IDM.Client.exe.
            case "IDM":
                // IDM je nainstalovaný v jiné složce
                targetPath = Globals.InstalledProductTargetPathIDM ?? string.Empty;
                subsystem = string.Empty;
                moduleShort = string.Empty;
                exeFileName = "Syvafen.IDM.Client.exe";
                break;
        }

        // Path.Combine skips empty parts, so UPD gives target\UPD\UPD.exe and an unknown code XYZ
        // gives target\XYZ with no file name.
        return System.IO.Path.Combine(targetPath, subsystem, moduleShort, exeFileName);
    }
}
