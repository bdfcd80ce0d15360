using System;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Data;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Converters;
using Syvafen.IDM.Data;

namespace Syvafen.IDM.Client.UserControls
{
    /// <summary>
    /// Operational log of an AIS (idm_log_provozni): requests to ISZR with their event type and
    /// response status, filtered by request date; with an employee only that employee's requests.
    /// </summary>
    public class ucLogProvozni : UserControl
    {
        private readonly Zamestnanec _zamestnanec;
        private readonly Ais _ais;
        private readonly DatePicker _dtpOd = new DatePicker(), _dtpDo = new DatePicker();
        private readonly DataGrid _dgLog = new DataGrid { IsReadOnly = true };
        private readonly Label _lblPocet = new Label();

        public ucLogProvozni(Zamestnanec zamestnanec, Ais ais)
        {
            _zamestnanec = zamestnanec;
            _ais = ais;
            Content = LogPanel.Vytvor(_dtpOd, _dtpDo, _dgLog, _lblPocet, Obnov);
            _dgLog.AutoGeneratingColumn += (s, e) =>
            {
                // Codes of the event type and the ISZR response status are shown by name.
                if (e.PropertyName == "typ_udalosti")
                    ((DataGridTextColumn)e.Column).Binding = new Binding("[typ_udalosti]") { Converter = new TypUdalostiConverter() };
                else if (e.PropertyName == "iszr_odpoved_status")
                    ((DataGridTextColumn)e.Column).Binding = new Binding("[iszr_odpoved_status]") { Converter = new StatusOdpovediConverter() };
            };
            Obnov();
        }

        private void Obnov()
        {
            int pocet = 0;
            _dgLog.ItemsSource = new LogProvozniData().FindAllLogsInAis(ref pocet, _ais.IdAis, _zamestnanec == null ? 0 : _zamestnanec.IdZamestnanec,
                _dtpOd.SelectedDate, _dtpDo.SelectedDate, enTypUdalosti.Null, enISZROdpovedStatus.Null).DefaultView;
            _lblPocet.Content = "Záznamů: " + pocet;
        }
    }

    /// <summary>
    /// Legal (access) log of an OVM (idm_log_zakonny), filtered by access date; with an employee
    /// only that employee's accesses.
    /// </summary>
    public class ucLogZakonny : UserControl
    {
        private readonly Zamestnanec _zamestnanec;
        private readonly OVM _ovm;
        private readonly DatePicker _dtpOd = new DatePicker(), _dtpDo = new DatePicker();
        private readonly DataGrid _dgLog = new DataGrid { IsReadOnly = true };
        private readonly Label _lblPocet = new Label();

        public ucLogZakonny(Zamestnanec zamestnanec, OVM ovm)
        {
            _zamestnanec = zamestnanec;
            _ovm = ovm;
            Content = LogPanel.Vytvor(_dtpOd, _dtpDo, _dgLog, _lblPocet, Obnov);
            Obnov();
        }

        private void Obnov()
        {
            int pocet = 0;
            // AIS 0: the accesses of all AIS of the OVM.
            _dgLog.ItemsSource = new LogZakonnyData().FindAllLogsInAis(ref pocet, _ovm.IdOVM, 0, _zamestnanec == null ? 0 : _zamestnanec.IdZamestnanec,
                _dtpOd.SelectedDate, _dtpDo.SelectedDate).DefaultView;
            _lblPocet.Content = "Záznamů: " + pocet;
        }
    }

    /// <summary>
    /// The layout both logs share: date range and refresh on top, the grid below, the count last.
    /// </summary>
    static class LogPanel
    {
        public static UIElement Vytvor(DatePicker dtpOd, DatePicker dtpDo, DataGrid dgLog, Label lblPocet, Action obnov)
        {
            Button btnObnovit = new Button { Content = "Obnovit", Margin = new Thickness(8, 0, 0, 0), Padding = new Thickness(8, 0, 8, 0) };
            btnObnovit.Click += (s, e) =>
            {
                try { obnov(); }
                catch (Exception ex) { msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba"); }
            };
            StackPanel filtr = new StackPanel { Orientation = Orientation.Horizontal, Margin = new Thickness(5) };
            filtr.Children.Add(new Label { Content = "Od:" });
            filtr.Children.Add(dtpOd);
            filtr.Children.Add(new Label { Content = "Do:" });
            filtr.Children.Add(dtpDo);
            filtr.Children.Add(btnObnovit);
            DockPanel panel = new DockPanel();
            DockPanel.SetDock(filtr, Dock.Top);
            DockPanel.SetDock(lblPocet, Dock.Bottom);
            panel.Children.Add(filtr);
            panel.Children.Add(lblPocet);
            panel.Children.Add(dgLog);
            return panel;
        }
    }
}
