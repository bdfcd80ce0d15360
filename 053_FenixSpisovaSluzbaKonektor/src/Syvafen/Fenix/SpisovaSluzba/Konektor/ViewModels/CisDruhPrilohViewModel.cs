/*
 * Backs a picker form that lists the attachment kinds of one holder. The select command copies the
 * chosen kind's id and name into the settings view model that opened the form and then closes it.
 * The constructor loads the list once, the form's selection goes through CisDruhPriloh, and
 * CmdVyber runs KlikNaTlacitko. Unlike the document-kind picker, no state flag is written back,
 * only the id and the text.
 */
using Syvafen.Fenix.SpisovaSluzba.Konektor.DbContexts;
using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Runtime.CompilerServices;
using System.Windows;
using System.Windows.Forms;
using System.Windows.Input;
using Fenix.SpisovaSluzba.Konektor.Classes.Models;
using Fenix.SpisovaSluzba.Konektor.Forms;
using Fenix.SpisovaSluzba.Konektor.Shared;
using Fenix.SpisovaSluzba.Konektor.ViewModels;

namespace Syvafen.Fenix.SpisovaSluzba.Konektor.ViewModels;

public class CisDruhPrilohViewModel : INotifyPropertyChanged
{
    public ObservableCollection<CisDruhPriloh> DruhPriloh { get; set; } = new ObservableCollection<CisDruhPriloh>();

    ICommand _cmdVyber;
    /// <summary>
    /// Created on first read and reused afterwards.
    /// </summary>
    public ICommand CmdVyber { get { return _cmdVyber ?? (_cmdVyber = new CommandHandler(() => KlikNaTlacitko(), true)); } }

    NastaveniAppViewModel nastaveniAppViewModel;
    NastaveniKomunikaceEssViewModel nastaveniKomunikaceEssViewModel;
    FrmCisDruhPriloh frmCisDruhPriloh;

    KonektorDbContext dbContext;

    CisDruhPriloh cisDruhPriloh;
    public CisDruhPriloh CisDruhPriloh
    {
        get { return cisDruhPriloh; }
        // The field is assigned before SetProperty, so SetProperty sees no change and stays
        // silent. Each set raises PropertyChanged exactly once, whether or not the value differs.
        set
        {
            cisDruhPriloh = value;
            NotifyPropertyChanged("CisDruhPriloh");
            SetProperty(ref cisDruhPriloh, value);
        }
    }

    public string Nazev;

    /// <summary>
    /// Sets no form or owner, so a selected click would reach frmCisDruhPriloh.Close without the
    /// form being set.
    /// </summary>
    public CisDruhPrilohViewModel()
    {
    }

    /// <summary>
    /// Lists the holder's valid items for the picker that writes back into the given screen.
    /// </summary>
    public CisDruhPrilohViewModel(KonektorDbContext _dbContext, NastaveniAppViewModel owner, FrmCisDruhPriloh frm, decimal? icoMajitele)
    {
        dbContext = _dbContext;
        nastaveniAppViewModel = owner;
        frmCisDruhPriloh = frm;
        // Loads the holder's rows, ordered by Nazev, into the list once. The list is not refreshed
        // while this instance lives.
        DruhPriloh = new ObservableCollection<CisDruhPriloh>(dbContext.CisDruhyPriloh.Where(w => w.IcoMajitele == icoMajitele).OrderBy(o => o.Nazev));
    }

    /// <summary>
    /// Lists the holder's valid items for the picker that writes back into the given screen.
    /// </summary>
    public CisDruhPrilohViewModel(KonektorDbContext _dbContext, NastaveniKomunikaceEssViewModel owner, FrmCisDruhPriloh frm, decimal? icoMajitele)
    {
        dbContext = _dbContext;
        nastaveniKomunikaceEssViewModel = owner;
        frmCisDruhPriloh = frm;
        DruhPriloh = new ObservableCollection<CisDruhPriloh>(dbContext.CisDruhyPriloh.Where(w => w.IcoMajitele == icoMajitele).OrderBy(o => o.Nazev));
    }
        
    void KlikNaTlacitko()
    {
        // Without a selection nothing is written and the form remains open.
        if (CisDruhPriloh != null)
        {
            if (nastaveniAppViewModel != null)
            {
                if (nastaveniAppViewModel.NastaveniAplikace != null)
                {
                    // The id needs the owner's settings object, but DruhPrilohText is set even
                    // when that object is null.
                    nastaveniAppViewModel.NastaveniAplikace.DruhPrilohId = CisDruhPriloh.Id;
                }
                nastaveniAppViewModel.DruhPrilohText = CisDruhPriloh.Nazev;
            }
            if (nastaveniKomunikaceEssViewModel != null)
            {
                if (nastaveniKomunikaceEssViewModel.NastaveniAplikace != null)
                {
                    nastaveniKomunikaceEssViewModel.NastaveniAplikace.DruhPrilohId = CisDruhPriloh.Id;
                }
                nastaveniKomunikaceEssViewModel.DruhPrilohText = CisDruhPriloh.Nazev;
            }
            // Closes the form only after a selected item has been written back.
            frmCisDruhPriloh.Close();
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
    /// Returns true only when object.Equals reports a difference, in which case the field is
    /// replaced and PropertyChanged is raised.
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
