/*
 * Backs a picker form that lists the dispatch methods of one holder. The caller also passes a key
 * that names which setting the choice fills. KlikNaTlacitko switches on that key: four keys each
 * write an id, the name and a state flag into the matching slot of the opening settings view
 * model. A fifth key fills a name-and-id pair on the communication settings view model only. Only
 * a recognised key with a selected item closes the form, and the list itself is loaded once when
 * the view model is built.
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

public class CisZpusVypraveniViewModel : INotifyPropertyChanged
{
    KonektorDbContext dbContext;
    public ObservableCollection<EssCisZpusobVypraveni> ZpusobVypraveni { get; set; } = new ObservableCollection<EssCisZpusobVypraveni>();

    ICommand _cmdVyber;
    /// <summary>
    /// Created once on first read. Every binding invokes the same KlikNaTlacitko through it.
    /// </summary>
    public ICommand CmdVyber { get { return _cmdVyber ?? (_cmdVyber = new CommandHandler(() => KlikNaTlacitko(), true)); } }

    NastaveniAppViewModel nastaveniAppViewModel;
    NastaveniKomunikaceEssViewModel nastaveniKomunikaceEssViewModel;
    FrmCisZpusVypraveni frmCisZpusVypraveni;

    /// <summary>
    /// Key from the caller that decides which setting receives the choice. It is matched against
    /// the case labels by exact, case-sensitive comparison.
    /// </summary>
    string zpusobbVypraveni;

    EssCisZpusobVypraveni cisZpusobVypraveni;
    public EssCisZpusobVypraveni CisZpusobVypraveni
    {
        get { return cisZpusobVypraveni; }
        set
        {
            // Setting the field first makes the later SetProperty call a no-op. Each set raises
            // exactly one PropertyChanged, even for the same item.
            cisZpusobVypraveni = value;
            NotifyPropertyChanged("CisZpusobVypraveni");
            SetProperty(ref cisZpusobVypraveni, value);
        }
    }

    /// <summary>
    /// Leaves the key null, so KlikNaTlacitko matches no case and does nothing on this instance.
    /// </summary>
    public CisZpusVypraveniViewModel()
    {
    }

    /// <summary>
    /// Lists the holder's valid items for the picker that writes back into the given screen.
    /// </summary>
    public CisZpusVypraveniViewModel(KonektorDbContext _dbContext, NastaveniAppViewModel owner, FrmCisZpusVypraveni frm, string zpusobVypraveni, decimal? icoMajitele)
    {
        dbContext = _dbContext;
        nastaveniAppViewModel = owner;
        frmCisZpusVypraveni = frm;
        zpusobbVypraveni = zpusobVypraveni;
        // The holder's methods are read once, ordered by Nazev, and are not refreshed later. Both
        // constructors store the key before loading.
        ZpusobVypraveni = new ObservableCollection<EssCisZpusobVypraveni>(dbContext.CisZpusobyVypraveni.Where(w => w.IcoMajitele == icoMajitele).OrderBy(o => o.Nazev));
    }

    /// <summary>
    /// Lists the holder's valid items for the picker that writes back into the given screen.
    /// </summary>
    public CisZpusVypraveniViewModel(KonektorDbContext _dbContext, NastaveniKomunikaceEssViewModel owner, FrmCisZpusVypraveni frm, string zpusobVypraveni, decimal? icoMajitele)
    {
        dbContext = _dbContext;
        nastaveniKomunikaceEssViewModel = owner;
        frmCisZpusVypraveni = frm;
        zpusobbVypraveni = zpusobVypraveni;
        ZpusobVypraveni = new ObservableCollection<EssCisZpusobVypraveni>(dbContext.CisZpusobyVypraveni.Where(w => w.IcoMajitele == icoMajitele).OrderBy(o => o.Nazev));
    }
    
    void KlikNaTlacitko()
    {
        // Without a selection no case runs, nothing is written and the form stays open.
        if (CisZpusobVypraveni != null)
        {
            // An unknown or null key matches no case, so nothing is written and the form is not
            // closed.
            switch (zpusobbVypraveni)
            {
                // Writes ZpusobVypDsId, ZpusVypraveniDsText and the matching state flag on
                // whichever owner is set.
                case "ZpusobVypDsId":
                    {
                        if (nastaveniAppViewModel != null)
                        {
                            if (nastaveniAppViewModel.NastaveniAplikace != null)
                            {
                                // The id needs the owner's settings object, but the text and flag
                                // below are set even when it is null.
                                nastaveniAppViewModel.NastaveniAplikace.ZpusobVypDsId = CisZpusobVypraveni.Id;
                            }
                            nastaveniAppViewModel.ZpusVypraveniDsText = CisZpusobVypraveni.Nazev;
                            // False unless EssStav holds 0: null gives false, 0 gives true, 1
                            // gives false.
                            nastaveniAppViewModel.ZpusVypraveniDsStav = false;
                            if (CisZpusobVypraveni.EssStav != null)
                                if (CisZpusobVypraveni.EssStav.Value == 0)
                                    nastaveniAppViewModel.ZpusVypraveniDsStav = true;
                        }
                        if (nastaveniKomunikaceEssViewModel != null)
                        {
                            if (nastaveniKomunikaceEssViewModel.NastaveniAplikace != null)
                            {
                                nastaveniKomunikaceEssViewModel.NastaveniAplikace.ZpusobVypDsId = CisZpusobVypraveni.Id;
                            }
                            nastaveniKomunikaceEssViewModel.ZpusVypraveniDsText = CisZpusobVypraveni.Nazev;
                            // On the communication settings view model, all four keyed slots share
                            // the single flag CisZpusobVypraveniStav, so it reflects the most
                            // recent choice whatever slot it filled. The application settings view
                            // model keeps a separate flag per slot.
                            nastaveniKomunikaceEssViewModel.CisZpusobVypraveniStav = false;
                            if (CisZpusobVypraveni.EssStav != null)
                                if (CisZpusobVypraveni.EssStav.Value == 0)
                                    nastaveniKomunikaceEssViewModel.CisZpusobVypraveniStav = true;
                        }
                        // Each keyed case closes the form itself after writing, so closing depends
                        // on the key having matched.
                        frmCisZpusVypraveni.Close();
                        break;
                    }
                // Same steps as the previous case, aimed at ZpusobVypElId and the El text and
                // flag.
                case "ZpusobVypElId":
                    {
                        if (nastaveniAppViewModel != null)
                        {
                            if (nastaveniAppViewModel.NastaveniAplikace != null)
                            {
                                nastaveniAppViewModel.NastaveniAplikace.ZpusobVypElId = CisZpusobVypraveni.Id;
                            }
                            nastaveniAppViewModel.ZpusVypraveniElText = CisZpusobVypraveni.Nazev;
                            nastaveniAppViewModel.ZpusVypraveniElStav = false;
                            if (CisZpusobVypraveni.EssStav != null)
                                if (CisZpusobVypraveni.EssStav.Value == 0)
                                    nastaveniAppViewModel.ZpusVypraveniElStav = true;
                        }
                        if (nastaveniKomunikaceEssViewModel != null)
                        {
                            if (nastaveniKomunikaceEssViewModel.NastaveniAplikace != null)
                            {
                                nastaveniKomunikaceEssViewModel.NastaveniAplikace.ZpusobVypElId = CisZpusobVypraveni.Id;
                            }
                            nastaveniKomunikaceEssViewModel.ZpusVypraveniElText = CisZpusobVypraveni.Nazev;
                            // Shares the same flag as the other keyed slots on this owner.
                            nastaveniKomunikaceEssViewModel.CisZpusobVypraveniStav = false;
                            if (CisZpusobVypraveni.EssStav != null)
                                if (CisZpusobVypraveni.EssStav.Value == 0)
                                    nastaveniKomunikaceEssViewModel.CisZpusobVypraveniStav = true;
                        }
                        frmCisZpusVypraveni.Close();
                        break;

                    }
                // Same steps, aimed at ZpusobVypPostovniId and the Po text and flag.
                case "ZpusobVypPostovniId":
                    {
                        if (nastaveniAppViewModel != null)
                        {
                            if (nastaveniAppViewModel.NastaveniAplikace != null)
                            {
                                nastaveniAppViewModel.NastaveniAplikace.ZpusobVypPostovniId = CisZpusobVypraveni.Id;
                            }
                            nastaveniAppViewModel.ZpusVypraveniPoText = CisZpusobVypraveni.Nazev;
                            nastaveniAppViewModel.ZpusVypraveniPoStav = false;
                            if (CisZpusobVypraveni.EssStav != null)
                                if (CisZpusobVypraveni.EssStav.Value == 0)
                                    nastaveniAppViewModel.ZpusVypraveniPoStav = true;

                        }
                        if (nastaveniKomunikaceEssViewModel != null)
                        {
                            if (nastaveniKomunikaceEssViewModel.NastaveniAplikace != null)
                            {
                                nastaveniKomunikaceEssViewModel.NastaveniAplikace.ZpusobVypPostovniId = CisZpusobVypraveni.Id;
                            }
                            nastaveniKomunikaceEssViewModel.ZpusVypraveniPoText = CisZpusobVypraveni.Nazev;
                            nastaveniKomunikaceEssViewModel.CisZpusobVypraveniStav = false;
                            if (CisZpusobVypraveni.EssStav != null)
                                if (CisZpusobVypraveni.EssStav.Value == 0)
                                    nastaveniKomunikaceEssViewModel.CisZpusobVypraveniStav = true;
                        }
                        frmCisZpusVypraveni.Close();
                        break;

                    }
                // Same steps, aimed at ZpusobVypDorucId and the Do text and flag.
                case "ZpusobVypDorucId":
                    {
                        if (nastaveniAppViewModel != null)
                        {
                            if (nastaveniAppViewModel.NastaveniAplikace != null)
                            {
                                nastaveniAppViewModel.NastaveniAplikace.ZpusobVypDorucId = CisZpusobVypraveni.Id;
                            }
                            nastaveniAppViewModel.ZpusVypraveniDoText = CisZpusobVypraveni.Nazev;
                            nastaveniAppViewModel.ZpusVypraveniDoStav = false;
                            if (CisZpusobVypraveni.EssStav != null)
                                if (CisZpusobVypraveni.EssStav.Value == 0)
                                    nastaveniAppViewModel.ZpusVypraveniDoStav = true;
                        }
                        if (nastaveniKomunikaceEssViewModel != null)
                        {
                            if (nastaveniKomunikaceEssViewModel.NastaveniAplikace != null)
                            {
                                nastaveniKomunikaceEssViewModel.NastaveniAplikace.ZpusobVypDorucId = CisZpusobVypraveni.Id;
                            }
                            nastaveniKomunikaceEssViewModel.ZpusVypraveniDoText = CisZpusobVypraveni.Nazev;
                            nastaveniKomunikaceEssViewModel.CisZpusobVypraveniStav = false;
                            if (CisZpusobVypraveni.EssStav != null)
                                if (CisZpusobVypraveni.EssStav.Value == 0)
                                    nastaveniKomunikaceEssViewModel.CisZpusobVypraveniStav = true;
                        }
                        frmCisZpusVypraveni.Close();
                        break;

                    }
                // Writes straight into CisZpusobVypraveniNazev and CisZpusobVypraveniId on the
                // communication settings view model, with no settings object and no state flag.
                // With an application-settings owner, this key only closes the form.
                case "ZpusobVypAdresatSubjektu":
                    if (nastaveniKomunikaceEssViewModel != null)
                    {
                       nastaveniKomunikaceEssViewModel.CisZpusobVypraveniNazev = CisZpusobVypraveni.Nazev;
                       nastaveniKomunikaceEssViewModel.CisZpusobVypraveniId = CisZpusobVypraveni.Id;
                    }
                    // Unlike the keyed cases, the close here runs whether or not a communication
                    // owner was set.
                    frmCisZpusVypraveni.Close();
                    break;
            }           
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
    /// Compares with object.Equals, so equality overrides on the type decide. Returns true only
    /// when the field was replaced and PropertyChanged was raised.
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
