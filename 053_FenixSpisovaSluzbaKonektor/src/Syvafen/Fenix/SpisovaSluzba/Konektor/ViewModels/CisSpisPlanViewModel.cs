/*
 * Backs a picker form that lists the filing-plan entries of one holder and writes the chosen entry
 * back into whichever of three view models opened it: the application settings, the ESS
 * communication settings, or the incoming-document view model. An entry without its SkartacniZnak
 * and SkartacniLhuta data is refused with an information box. Only an accepted choice closes the
 * form. Every owner receives the same text, SpisovyPlanZnak and Nazev joined by a space, plus a
 * state flag derived from EssStav.
 */
using Syvafen.Fenix.SpisovaSluzba.Konektor.DbContexts;

using System;
using System.Collections.ObjectModel;
using System.ComponentModel;
using System.Runtime.CompilerServices;
using System.Windows;
using System.Windows.Forms;
using System.Windows.Input;

using Fenix.SpisovaSluzba.Konektor.Classes;
using Fenix.SpisovaSluzba.Konektor.Forms;
using Fenix.SpisovaSluzba.Konektor.Shared;
using Fenix.SpisovaSluzba.Konektor.ViewModels;

using Microsoft.EntityFrameworkCore;

using ASOL.FenixAvaConnector.Contracts.FenixModels;


namespace Syvafen.Fenix.SpisovaSluzba.Konektor.ViewModels;

public class CisSpisPlanViewModel : INotifyPropertyChanged
{
    KonektorDbContext dbContext;
    public ObservableCollection<EssCisSpisovyPlan> SpisovyPlan { get; set; } = new ObservableCollection<EssCisSpisovyPlan>();

    ICommand _cmdVyber;
    /// <summary>
    /// Built on first read and then reused for every binding.
    /// </summary>
    public ICommand CmdVyber { get { return _cmdVyber ?? (_cmdVyber = new CommandHandler(() => KlikNaTlacitko(), true)); } }

    NastaveniAppViewModel nastaveniAppViewModel;
    NastaveniKomunikaceEssViewModel nastaveniKomunikaceEssViewModel;
    EssDoslyDokumentViewModel essDoslyDokumentViewModel;
    FrmCisSpisPlan frmCisSpisPlan;

    EssCisSpisovyPlan cisSpisovyPlan;
    public EssCisSpisovyPlan CisSpisovyPlan
    {
        get { return cisSpisovyPlan; }
        set
        {
            cisSpisovyPlan = value;
            NotifyPropertyChanged("CisSpisovyPlan");
            SetProperty(ref cisSpisovyPlan, value);
        }
    }

    /// <summary>
    /// Stores no form or owner. A selected click that passes validation ends at
    /// frmCisSpisPlan.Close, which needs the form set by the other constructors.
    /// </summary>
    public CisSpisPlanViewModel()
    {
    }

    /// <summary>
    /// Lists the holder's valid items for the picker that writes back into the given screen.
    /// </summary>
    public CisSpisPlanViewModel(KonektorDbContext _dbContext, NastaveniAppViewModel owner, FrmCisSpisPlan frm, decimal? icoMajitele)
    {
        dbContext = _dbContext;
        nastaveniAppViewModel = owner;
        frmCisSpisPlan = frm;
        // Loads the holder's entries, ordered by Nazev, once at construction. The three
        // constructors differ only in which owner field they fill.
        SpisovyPlan = new ObservableCollection<EssCisSpisovyPlan>(dbContext.CisSpisovePlany.Where(w => w.IcoMajitele == icoMajitele).OrderBy(o => o.Nazev));
    }

    /// <summary>
    /// Lists the holder's valid items for the picker that writes back into the given screen.
    /// </summary>
    public CisSpisPlanViewModel(KonektorDbContext _dbContext, NastaveniKomunikaceEssViewModel owner, FrmCisSpisPlan frm, decimal? icoMajitele)
    {
        dbContext = _dbContext;
        nastaveniKomunikaceEssViewModel = owner;
        frmCisSpisPlan = frm;
        SpisovyPlan = new ObservableCollection<EssCisSpisovyPlan>(dbContext.CisSpisovePlany.Where(w => w.IcoMajitele == icoMajitele).OrderBy(o => o.Nazev));
    }

    /// <summary>
    /// Lists the holder's valid items for the picker that writes back into the given screen.
    /// </summary>
    public CisSpisPlanViewModel(KonektorDbContext _dbContext, EssDoslyDokumentViewModel owner, FrmCisSpisPlan frm, decimal? icoMajitele)
    {
        dbContext = _dbContext;
        essDoslyDokumentViewModel = owner;
        frmCisSpisPlan = frm;
        SpisovyPlan = new ObservableCollection<EssCisSpisovyPlan>(dbContext.CisSpisovePlany.Where(w => w.IcoMajitele == icoMajitele).OrderBy(o => o.Nazev));
    }

    void KlikNaTlacitko()
    {
        // With no selection the click is ignored.
        if (CisSpisovyPlan != null)
        {
            // An entry counts as incomplete when SkartacniZnak is exactly a single space or
            // SkartacniLhuta has no value. The modal box then blocks until dismissed, the method
            // returns without writing anything, and the form stays open for another choice.
            if (CisSpisovyPlan.SkartacniZnak == " " || !CisSpisovyPlan.SkartacniLhuta.HasValue)
            {
                System.Windows.MessageBox.Show("Nelze vybrat věcnou skupinu, která nemá vyplněné údaje Skartační znak a Skartační lhůta.", "Informace", System.Windows.MessageBoxButton.OK, System.Windows.MessageBoxImage.Information);
                return;
            }

            if (nastaveniAppViewModel != null)
            {
                if (nastaveniAppViewModel.NastaveniAplikace != null)
                {
                    nastaveniAppViewModel.NastaveniAplikace.SpisovyPlanId = CisSpisovyPlan.Id;
                }
                // Znak and name are joined with one space: for example, znak "1.2" and name
                // "Smlouvy" give "1.2 Smlouvy".
                nastaveniAppViewModel.SpisPlanText = CisSpisovyPlan.SpisovyPlanZnak + " " + CisSpisovyPlan.Nazev;
                // Reset to false first and set to true only when EssStav holds 0, so a null or any
                // other value leaves it false.
                nastaveniAppViewModel.SpisPlanStav = false;
                if (CisSpisovyPlan.EssStav != null)
                    if (CisSpisovyPlan.EssStav.Value == 0)
                        nastaveniAppViewModel.SpisPlanStav = true;
            }
            if (nastaveniKomunikaceEssViewModel != null)
            {
                if (nastaveniKomunikaceEssViewModel.NastaveniAplikace != null)
                {
                    nastaveniKomunikaceEssViewModel.NastaveniAplikace.SpisovyPlanId = CisSpisovyPlan.Id;
                }
                nastaveniKomunikaceEssViewModel.SpisPlanText = CisSpisovyPlan.SpisovyPlanZnak + " " + CisSpisovyPlan.Nazev;
                nastaveniKomunikaceEssViewModel.SpisPlanStav = false;
                if (CisSpisovyPlan.EssStav != null)
                    if (CisSpisovyPlan.EssStav.Value == 0)
                        nastaveniKomunikaceEssViewModel.SpisPlanStav = true;
            }
            // This owner keeps the id in FenixNactiNastaveniApp and the text in VecnaSkupinaText
            // instead of the settings fields used by the other two owners.
            if (essDoslyDokumentViewModel != null)
            {
                if (essDoslyDokumentViewModel.FenixNactiNastaveniApp != null)
                {
                    essDoslyDokumentViewModel.FenixNactiNastaveniApp.SpisovyPlanId = CisSpisovyPlan.Id;
                }
                essDoslyDokumentViewModel.VecnaSkupinaText = CisSpisovyPlan.SpisovyPlanZnak + " " + CisSpisovyPlan.Nazev;
                essDoslyDokumentViewModel.SpisPlanStav = false;
                if (CisSpisovyPlan.EssStav != null)
                    if (CisSpisovyPlan.EssStav.Value == 0)
                        essDoslyDokumentViewModel.SpisPlanStav = true;

            }
            // Reached only for a selected entry that passed the SkartacniZnak and SkartacniLhuta
            // check.
            frmCisSpisPlan.Close();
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
    /// Uses object.Equals, so overridden equality on the entry type decides whether the event
    /// fires. Returns true only on an actual change.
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
