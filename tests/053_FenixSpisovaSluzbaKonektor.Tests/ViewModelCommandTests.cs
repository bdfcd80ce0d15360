using System;
using System.Linq;
using Syvafen.Fenix.SpisovaSluzba.Konektor.ViewModels;
using Xunit;

/// <summary>
/// A command that a window binds, run on its view model. The holder dialog's view model is the only one that
/// loads under Mono: the others hold their windows or open them in the same method (PresentationFramework).
/// </summary>
public class ViewModelCommandTests
{
    [Fact]
    public void SavingAHolderStoresItAndClosesTheDialog()
    {
        using var db = new PametovyKontext(Guid.NewGuid().ToString());
        var viewModel = new NastaveniMajitelViewModel(db, null);
        int zavreno = 0;
        viewModel.RequestClose += () => zavreno++;
        viewModel.NastaveniMajitel.Nazev = "Obec Test";
        viewModel.NastaveniMajitel.Ico = 12345678m;

        viewModel.CmdSave.Execute(null);

        Assert.Equal(1, zavreno);
        Assert.Equal("Obec Test", db.NastaveniMajitelu.Single(m => m.Ico == 12345678m).Nazev);
    }
}
