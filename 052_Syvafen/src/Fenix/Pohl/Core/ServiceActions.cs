/*
 * Exposes three COM-callable actions on top of the DbServer that BoInstance provides. One copies
 * qualifying rows from poh_ocplat joined with poh_pohl into poh_predpis for a given type, ic and
 * date range. The other two show modal date dialogs and write the chosen dates back through ref
 * parameters, returning false when the user cancels.
 */
using System;
using System.Runtime.InteropServices;
using System.Windows;
using Syvafen.Fenix.Com.UniServer;
using Syvafen.Fenix.Data;
using Syvafen.Fenix.Pohl.Business;
using Syvafen.Fenix.Pohl.ComInterfaces;
using Syvafen.Fenix.Pohl.Forms;

namespace Syvafen.Fenix.Pohl.Core
{
    [Microsoft.VisualBasic.ComClass("7FEB0033-8436-4C4E-BDA7-28644027BF6F", "BB134081-CFBB-4537-BA4D-92EA16C9E308", "6BBA6B4F-7B6A-49B7-870E-79EC49546C2A")]
    [ComDefaultInterface(typeof(IServiceActions))]
    [Guid("E998BC56-8098-432C-BF4A-0252DD98092F")]
    public class ServiceActions : Business.BoInstance, IServiceActions
    {
        /// <summary>
        /// Only rows with cid = 0, vydano &lt;&gt; 2, vymahat &lt;&gt; '!' and typ_ocplat &lt;&gt;
        /// 'Q' are copied. The NOT IN check skips any ocplat already present in poh_predpis, so
        /// running it twice over the same range adds nothing the second time. BETWEEN includes both
        /// end dates. dat_spl is stored as dat_ocplat, platba_oc as predpis, and the remaining
        /// numeric columns are set to 0.
        /// </summary>
        public void NaplnFrontuPredpisuKUctovani(decimal ic, int typPoh, DateTime datumOd, DateTime datumDo)
        {
            string custSql = string.Format(@"
Insert Into poh_predpis (ocplat, typ_pohl, ico, dat_pohl, var_sym, spec_sym, 
dat_ocplat, predpis, penalizace, rok_uc, obd_uc, kod_ucto, odl_prac, cid)
Select ocplat, {0}, {1}, dat_pohl, var_sym, spec_sym, dat_spl, platba_oc, 0, 0, 0, 0, 0, 0
From poh_ocplat op Join poh_pohl p on op.pohl=p.pohl 
Where typ_pohl = {0}
And ico = {1}
And dat_spl Between {2} And {3}
And vydano <> 2 And vymahat <> '!' and cid = 0
And typ_ocplat <> 'Q'
And ocplat Not In (select ocplat from poh_predpis)",
                typPoh, ic, DbConvert.DateTimeToSql(datumOd), DbConvert.DateTimeToSql(datumDo));

            DbServer.ProvestSqlPrikaz(custSql);
        }

        public bool GetDateOdDo(ref DateTime datumOd, ref DateTime datumDo)
        {
            // The dialog opens with both incoming dates already selected.
            FrmDatumRozpeti frmDatumRozpeti = new FrmDatumRozpeti() {DatumOd = {SelectedDate = datumOd}, DatumDo = {SelectedDate = datumDo}};
            frmDatumRozpeti.ShowDialog();
            // When the dialog is cancelled, both ref values are left unchanged. A bound whose
            // picker was cleared also keeps its incoming value.
            if (!frmDatumRozpeti.IsStorno)
            {
                if (frmDatumRozpeti.DatumOd.SelectedDate != null) datumOd = (DateTime) frmDatumRozpeti.DatumOd.SelectedDate;
                if (frmDatumRozpeti.DatumDo.SelectedDate != null) datumDo = (DateTime) frmDatumRozpeti.DatumDo.SelectedDate;
            }
            return !frmDatumRozpeti.IsStorno;
        }

        public bool GetSingleDate(ref DateTime datum)
        {
            var frmDatum = new FrmDatum();
            // A date not later than ConMinDate is not preselected, so the picker stays as the form
            // sets it.
            if (datum.CompareTo(Constants.ConMinDate) > 0) frmDatum.Datum.SelectedDate = datum;
            frmDatum.ShowDialog();
            if (!frmDatum.IsStorno)
            {
                if (frmDatum.Datum.SelectedDate != null) datum = (DateTime) frmDatum.Datum.SelectedDate;
            }
            return !frmDatum.IsStorno;
        }
    }
}
