/*
 * Backs a picker form that lists the document kinds of one holder. When the select command runs,
 * it copies the chosen kind into whichever settings view model opened the form and then closes the
 * form. The list is loaded once in the constructor, the form's selection goes through
 * CisDruhDokumentu, and CmdVyber runs KlikNaTlacitko. Each constructor that takes an owner stores
 * exactly one owner, so only one of the two write-back blocks can run for a given instance.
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

internal class CisDruhDokumentuViewModel : INotifyPropertyChanged
{
    KonektorDbContext dbContext;
    public ObservableCollection<EssCisDruhDokumentu> DruhDokumentu { get; set; } = new ObservableCollection<EssCisDruhDokumentu>();

    ICommand _cmdVyber;
    /// <summary>
    /// Created on first read and reused afterwards, so every binding gets the same command
    /// instance.
    /// </summary>
    public ICommand CmdVyber { get { return _cmdVyber ?? (_cmdVyber = new CommandHandler(() => KlikNaTlacitko(), true)); } }

    NastaveniAppViewModel nastaveniAppViewModel;
    NastaveniKomunikaceEssViewModel nastaveniKomunikaceEssViewModel;
    FrmCisDruhDokumentu frmCisTypDokumentu;

    EssCisDruhDokumentu cisDruhDokumentu;
    public EssCisDruhDokumentu CisDruhDokumentu
    {
        get { return cisDruhDokumentu; }
        // The field is written before SetProperty is called, so SetProperty finds both values
        // equal and raises nothing. Each set therefore raises PropertyChanged exactly once, even
        // when the same item is assigned again.
        set
        {
            cisDruhDokumentu = value;
            NotifyPropertyChanged("CisDruhDokumentu");
            SetProperty(ref cisDruhDokumentu, value);
        }
    }

    /// <summary>
    /// Leaves the context, both owners and the form null. KlikNaTlacitko with a selection calls
    /// frmCisTypDokumentu.Close, and only the other constructors set that form.
    /// </summary>
    public CisDruhDokumentuViewModel()
    {
    }

    /// <summary>
    /// Lists the holder's valid items for the picker that writes back into the given screen.
    /// </summary>
    public CisDruhDokumentuViewModel(KonektorDbContext _dbContext, NastaveniAppViewModel owner, FrmCisDruhDokumentu frm, decimal? icoMajitele)
    {
        dbContext = _dbContext;
        nastaveniAppViewModel = owner;
        frmCisTypDokumentu = frm;
        // Rows whose IcoMajitele equals the given value are ordered by Nazev and copied into the
        // collection once. Later database changes show up only in a newly built view model.
        DruhDokumentu = new ObservableCollection<EssCisDruhDokumentu>(dbContext.CisTypyDokumentu.Where(w => w.IcoMajitele == icoMajitele).OrderBy(o => o.Nazev));
    }

    /// <summary>
    /// Lists the holder's valid items for the picker that writes back into the given screen.
    /// </summary>
    public CisDruhDokumentuViewModel(KonektorDbContext _dbContext, NastaveniKomunikaceEssViewModel owner, FrmCisDruhDokumentu frm, decimal? icoMajitele)
    {
        dbContext = _dbContext;
        nastaveniKomunikaceEssViewModel = owner;
        frmCisTypDokumentu = frm;
        DruhDokumentu = new ObservableCollection<EssCisDruhDokumentu>(dbContext.CisTypyDokumentu.Where(w => w.IcoMajitele == icoMajitele).OrderBy(o => o.Nazev));
    }

    void KlikNaTlacitko()
    {
        // With nothing selected the click does nothing and the form stays open.
        if (CisDruhDokumentu != null)
        {
            if (nastaveniAppViewModel != null)
            {
                if (nastaveniAppViewModel.NastaveniAplikace != null)
                {
                    // The id is stored only when the owner holds a settings object, but the text
                    // and state below are updated either way.
                    nastaveniAppViewModel.NastaveniAplikace.TypDokumentuId = CisDruhDokumentu.Id;
                }
                nastaveniAppViewModel.TypDokumentuText = CisDruhDokumentu.Nazev;
                // The flag ends up true only when EssStav holds 0: null gives false, 0 gives true,
                // 1 gives false.
                nastaveniAppViewModel.TypDokumentuStav = false;
                if (CisDruhDokumentu.EssStav != null)
                    if (CisDruhDokumentu.EssStav.Value == 0)
                        nastaveniAppViewModel.TypDokumentuStav = true;
            }
            if (nastaveniKomunikaceEssViewModel != null)
            {
                if (nastaveniKomunikaceEssViewModel.NastaveniAplikace != null)
                {
                    nastaveniKomunikaceEssViewModel.NastaveniAplikace.TypDokumentuId = CisDruhDokumentu.Id;
                }
                nastaveniKomunikaceEssViewModel.TypDokumentuText = CisDruhDokumentu.Nazev;
                nastaveniKomunikaceEssViewModel.TypDokumentuStav = false;
                if (CisDruhDokumentu.EssStav != null)
                    if (CisDruhDokumentu.EssStav.Value == 0)
                        nastaveniKomunikaceEssViewModel.TypDokumentuStav = true;
            }
            // Reached only when an item was selected, and only after the owner has been updated.
            frmCisTypDokumentu.Close();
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
    /// Compares with object.Equals, so any equality override on the type decides. Returns true only
    /// when the field changed and the event was raised.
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
