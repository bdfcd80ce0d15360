using ASOL.FenixAvaConnector.Contracts.FenixEnums;
using ASOL.FenixAvaConnector.Contracts.FenixModels;
using Fenix.SpisovaSluzba.Konektor.Forms;
using Microsoft.EntityFrameworkCore;
using Syvafen.Fenix.SpisovaSluzba.Konektor.DbContexts;
using System.Collections.ObjectModel;
using System.ComponentModel;

namespace Syvafen.Fenix.SpisovaSluzba.Konektor.ViewModels;

/// <summary>
/// View model of FrmEssDokument: the records-service documents stored for one Fenix document.
/// </summary>
public class EssDokumentViewModel : INotifyPropertyChanged
{
    public FrmEssDokument frmDokument;
    public EnUloha uloha;
    public decimal? IcoMajitele;
    public string fenixDokumentZdroj;
    public long? fenixDokumentId;

    public ObservableCollection<EssDokument> Dokument { get; set; }

    bool isButtonEnabled;
    public bool IsButtonEnabled { get { return isButtonEnabled; } set { isButtonEnabled = value; PropertyChanged?.Invoke(this, new PropertyChangedEventArgs(nameof(IsButtonEnabled))); } }

    bool isButtonEnabledSpis;
    public bool IsButtonEnabledSpis { get { return isButtonEnabledSpis; } set { isButtonEnabledSpis = value; PropertyChanged?.Invoke(this, new PropertyChangedEventArgs(nameof(IsButtonEnabledSpis))); } }

    public event PropertyChangedEventHandler PropertyChanged;

    public EssDokumentViewModel(KonektorDbContext dbContext, FrmEssDokument frm, EnUloha _uloha, decimal? ico, string zdroj, long? dokumentId)
    {
        frmDokument = frm;
        uloha = _uloha;
        IcoMajitele = ico;
        fenixDokumentZdroj = zdroj;
        fenixDokumentId = dokumentId;
        Dokument = new ObservableCollection<EssDokument>(dbContext.EssDokument.AsNoTracking()
            .Where(d => d.FenixUloha == uloha && d.IcoMajitele == ico && d.FenixDokumentZdroj == zdroj && d.FenixDokumentId == dokumentId)
            .Include(d => d.Spis).ToList());
    }
}
