/*
 * Holds the data one module menu entry binds to: name, short code, executable path, icon,
 * subsystem and the command that opens it.
 */
using System;
using System.Windows.Controls;
using System.Windows.Input;
using Syvafen.Fenix.SpolecnySpoustec.Models.Abstracts;

namespace Syvafen.Fenix.SpolecnySpoustec.Models.Shared;

public class ModuleMenuItem
{
    #region private property -> variables

    private string modulName;
    private string filePath;
    private Viewbox icon;
    private string modulShort;
    private ICommand _cmdOpen;
    private string subsystem;

    #endregion

    #region public property

    /// <summary>
    /// Get or set the ModuleDescription
    /// </summary>
    public string ModulName { get => modulName; set => modulName = value.Trim(); }

    public string FilePath { get => filePath; set => filePath = value; }

    public Viewbox Icon { get => icon; set => icon = value; }

    public string ModulShort { get => modulShort; set => modulShort = value.Trim(); }

    /// <summary>
    /// Reading the command before one has been assigned throws, so it must be set before anything
    /// binds to it.
    /// </summary>
    public ICommand CmdOpen { get => _cmdOpen ?? throw new Exception(); set => _cmdOpen = value; }
    public string Subsystem { get => subsystem; set => subsystem = value; }

    #endregion
}
