/*
 * Backs a picker form that lists the filing nodes of one holder. The select command copies the
 * chosen node's id, name and state into the settings view model that opened the form and then
 * closes it. The constructor fills the list once, the form's selection goes through
 * CisSpisovyUzel, and CmdVyber runs KlikNaTlacitko. Each constructor that takes an owner sets only
 * one owner field, so only one write-back block runs.
 */
using Syvafen.Fenix.SpisovaSluzba.Konektor.DbContexts;
using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Runtime.CompilerServices;
using System.Windows;
using System.Windows.Forms;
using System.Windows.Input;
using Fenix.SpisovaSluzba.Konektor.Forms;
using Fenix.SpisovaSluzba.Konektor.Shared;
using Fenix.SpisovaSluzba.Konektor.ViewModels;
using ASOL.FenixAvaConnector.Contracts.FenixModels;
using Fenix.SpisovaSluzba.Konektor.Classes;

namespace Syvafen.Fenix.SpisovaSluzba.Konektor.ViewModels;

internal class CisSpisovyUzelViewModel : INotifyPropertyChanged
{
    KonektorDbContext dbContext;
    public ObservableCollection<EssCisSpisovyUzel> SpisovyUzel { get; set; } = new ObservableCollection<EssCisSpisovyUzel>();

    ICommand _cmdVyber;
    /// <summary>
    /// Lazily built on first access and reused afterwards.
    /// </summary>
    public ICommand CmdVyber { get { return _cmdVyber ?? (_cmdVyber = new CommandHandler(() => KlikNaTlacitko(), true)); } }

    NastaveniAppViewModel nastaveniAppViewModel;
    NastaveniKomunikaceEssViewModel nastaveniKomunikaceEssViewModel;
    FrmCisSpisovyUzel frmCisSpisUzel;

    EssCisSpisovyUzel cisSpisovyUzel;
    public EssCisSpisovyUzel CisSpisovyUzel
    {
        get { return cisSpisovyUzel; }
        // Because the field is assigned before SetProperty, SetProperty never sees a change. The
        // explicit NotifyPropertyChanged call is the only event, raised once per set.
        set
        {
            cisSpisovyUzel = value;
            NotifyPropertyChanged("CisSpisovyUzel");
            SetProperty(ref cisSpisovyUzel, value);
        }
    }

    /// <summary>
    /// Leaves the form null, so a selected click would reach frmCisSpisUzel.Close without a form to
    /// close.
    /// </summary>
    public CisSpisovyUzelViewModel()
    {
    }

    /// <summary>
    /// Lists the holder's valid items for the picker that writes back into the given screen.
    /// </summary>
    public CisSpisovyUzelViewModel(KonektorDbContext _dbContext, NastaveniAppViewModel owner, FrmCisSpisovyUzel frm, decimal? icoMajitele)
    {
        dbContext = _dbContext;
        nastaveniAppViewModel = owner;
        frmCisSpisUzel = frm;
        // The holder's nodes, ordered by Nazev, are read once into the list, which does not
        // refresh afterwards.
        SpisovyUzel = new ObservableCollection<EssCisSpisovyUzel>(dbContext.CisSpisovyUzel.Where(w => w.IcoMajitele == icoMajitele).OrderBy(o => o.Nazev));
    }

    /// <summary>
    /// Lists the holder's valid items for the picker that writes back into the given screen.
    /// </summary>
    public CisSpisovyUzelViewModel(KonektorDbContext _dbContext, NastaveniKomunikaceEssViewModel owner, FrmCisSpisovyUzel frm, decimal? icoMajitele)
    {
        dbContext = _dbContext;
        nastaveniKomunikaceEssViewModel = owner;
        frmCisSpisUzel = frm;
        SpisovyUzel = new ObservableCollection<EssCisSpisovyUzel>(dbContext.CisSpisovyUzel.Where(w => w.IcoMajitele == icoMajitele).OrderBy(o => o.Nazev));
    }

    void KlikNaTlacitko()
    {
        // Nothing happens without a selection, and the form stays open.
        if (CisSpisovyUzel != null)
        {
            if (nastaveniAppViewModel != null)
            {
                if (nastaveniAppViewModel.NastaveniAplikace != null)
                {
                    // Stored only when the owner has a settings object. SpisUzelText and
                    // SpisUzelStav are written regardless.
                    nastaveniAppViewModel.NastaveniAplikace.SpisovyUzelId = CisSpisovyUzel.Id;
                }
                nastaveniAppViewModel.SpisUzelText = CisSpisovyUzel.Nazev;
                // Defaults to false and becomes true only when EssStav holds 0: null gives false,
                // 0 gives true, 2 gives false.
                nastaveniAppViewModel.SpisUzelStav = false;
                if (CisSpisovyUzel.EssStav != null)
                    if (CisSpisovyUzel.EssStav.Value == 0)
                        nastaveniAppViewModel.SpisUzelStav = true;


            }
            if (nastaveniKomunikaceEssViewModel != null)
            {
                if (nastaveniKomunikaceEssViewModel.NastaveniAplikace != null)
                {
                    nastaveniKomunikaceEssViewModel.NastaveniAplikace.SpisovyUzelId = CisSpisovyUzel.Id;
                }
                nastaveniKomunikaceEssViewModel.SpisUzelText = CisSpisovyUzel.Nazev;
                nastaveniKomunikaceEssViewModel.SpisUzelStav = false;
                if (CisSpisovyUzel.EssStav != null)
                    if (CisSpisovyUzel.EssStav.Value == 0)
                        nastaveniKomunikaceEssViewModel.SpisUzelStav = true;
            }
            // Closes only after a selected node has been copied to the owner.
            frmCisSpisUzel.Close();
        }
    }

    public event PropertyChangedEventHandler PropertyChanged;

    private void NotifyPropertyChanged([CallerMemberName] String propertyName = "")
    {
        if (PropertyChanged != null)
        {
            PropertyChanged(this, new PropertyChangedEventArgs(propertyName));
        }
    }

    /// <summary>
    /// Replaces the field and raises PropertyChanged only when object.Equals reports a difference,
    /// returning true in that case.
    /// </summary>
    protected bool SetProperty<T>(ref T field, T newValue, [CallerMemberName] string propertyName = null)
    {
        if (!Equals(field, newValue))
        {
            field = newValue;
            PropertyChanged?.Invoke(this, new PropertyChangedEventArgs(propertyName));
            return true;
        }
        return false;
    }
}
