using System.Data;
using System.Data.OleDb;
using System.Windows;
using Syvafen.Core.Data;
using Syvafen.IDM.Client.UserControls;
using Microsoft.Reporting.WinForms;

namespace Syvafen.IDM.Client.Business
{
    /// <summary>
    /// Works like Print, but can pass one string to the report parameter ReportParameter1. It can
    /// also fill the report from a business object instead of a query.
    /// </summary>
    public class PrintExt
    {
        private frmPrint _frmPrint;

        #region Public properties

        /// <summary>
        /// Gets, sets width of printform
        /// </summary>
        public double FrmWidth { get; set; }

        /// <summary>
        /// Gets, sets height of printform
        /// </summary>
        public double FrmHeight { get; set; }

        /// <summary>
        /// Gets, sets top position of printform
        /// </summary>
        public double FrmTopPos { get; set; }

        /// <summary>
        /// Gets, sets left position of printform
        /// </summary>
        public double FrmLeftPos { get; set; }

        /// <summary>
        /// Gets, sets title of printform
        /// </summary>
        public string FrmTitle { get; set; }

        #endregion



        /// <summary>
        /// Konstruktor tridy
        /// </summary>
        /// <param name="parentForm"></param>
        public PrintExt(Window parentForm)
        {
            _frmPrint = new frmPrint();
            _frmPrint.Owner = parentForm;
            _frmPrint.Topmost = true;
        }

        private string _strParam;

        /// <summary>
        /// Konstruktor tridy
        /// </summary>
        public PrintExt(Window parentForm, string strParam = null)
        {
            // A call with only the parent window binds to the one-argument constructor, which also
            // leaves _strParam null.
            _frmPrint = new frmPrint();
            _frmPrint.Owner = parentForm;
            _frmPrint.Topmost = true;
            // A null parameter means ReportParameter1 is never set and stays as the report defines
            // it.
            _strParam = strParam;
        }



        /// <summary>
        /// Method makes report for print
        /// </summary>
        /// <param name="report">relativ path to report</param>
        /// <param name="reportDataset">name of dataset</param>
        /// <param name="sqlCmd">sql command for obtaining data</param>
        public void PrintReport(string report, string reportDataset, string sqlCmd)
        {
            // Předávání parametru
            ReportParameter reportParameter = new ReportParameter("ReportParameter1", _strParam);
            ReportDataSource reportDataSource = new ReportDataSource();
            DataSet dataSet = new DataSet(reportDataset);
            dataSet.Tables.Add();
            dataSet.BeginInit();

            //Set up the report-datasource and its properties.
            reportDataSource.Name = reportDataset;
            // Bound to the still empty table; rows loaded below reach the report through this same
            // object.
            reportDataSource.Value = dataSet.Tables[0];

            _frmPrint._reportViewer.LocalReport.DataSources.Add(reportDataSource);
            _frmPrint._reportViewer.LocalReport.ReportEmbeddedResource = report;

            dataSet.EndInit();

            // Parameters are set only after ReportEmbeddedResource, because they are checked
            // against that report's definition.
            if (_strParam != null)
                _frmPrint._reportViewer.LocalReport.SetParameters(new ReportParameter[] { reportParameter });

            DataConnector dConn = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);
            dConn.Database.Connection.Open();

            OleDbCommand sqlCommand = dConn.GetNewCommand();
            sqlCommand.CommandText = sqlCmd;

            // CloseConnection closes the connection opened above once the reader closes.
            OleDbDataReader reader = sqlCommand.ExecuteReader(CommandBehavior.CloseConnection);

            dataSet.Tables[0].Clear();
            dataSet.Tables[0].Load(reader);

            _frmPrint._reportViewer.RefreshReport();

            // Applied after loading, so Frm* values set at any time before this call take effect.
            AdjustFormView();

            _frmPrint.Show();
        }


        /// <summary>
        /// Method makes report for print
        /// </summary>
        /// <param name="report">relativ path to report</param>
        /// <param name="reportDataset">name of dataset</param>
        /// <param name="objekt">Business object</param>
        public void PrintReportWithBO(string report, string reportDataset, object objekt)
        {
            // Předávání parametru
            ReportParameter reportParameter = new ReportParameter("ReportParameter1", _strParam);
            ReportDataSource reportDataSource = new ReportDataSource();
            DataSet dataSet = new DataSet(reportDataset);

            DataTable dataTable = null;

            // Vytvorni DataTable, se kterymi report zachazi.
            if (objekt.GetType() == typeof(StromLogickaStruktura))
            {
                dataTable = ((StromLogickaStruktura)objekt).GetDataLogStruktura();
            }
            
            // The report reads this table from the business object directly; no database query
            // runs in this method.
            reportDataSource.Value = dataTable;
            dataSet.Tables.Add();
            dataSet.BeginInit();

            //Set up the report-datasource and its properties.
            reportDataSource.Name = reportDataset;

            _frmPrint._reportViewer.LocalReport.DataSources.Add(reportDataSource);
            _frmPrint._reportViewer.LocalReport.ReportEmbeddedResource = report;

            dataSet.EndInit();

            if (_strParam != null)
                _frmPrint._reportViewer.LocalReport.SetParameters(new ReportParameter[] { reportParameter });

            _frmPrint._reportViewer.RefreshReport();

            AdjustFormView();

            _frmPrint.Show();
        }

        /// <summary>
        /// Metoda podle properties nastavi potomka objektu frmPrint
        /// </summary>
        private void AdjustFormView()
        {
            _frmPrint.Width = (FrmWidth == 0) ? _frmPrint.Width : FrmWidth;
            _frmPrint.Height = (FrmHeight == 0) ? _frmPrint.Height : FrmHeight;
            // A zero position falls back to 150 from the top and 300 from the left, as in Print.
            _frmPrint.Top = (FrmTopPos == 0) ? 150 : FrmTopPos;
            _frmPrint.Left = (FrmLeftPos == 0) ? 300 : FrmLeftPos;
            _frmPrint.Title = (string.IsNullOrEmpty(FrmTitle)) ? _frmPrint.Title : FrmTitle;
        }
    }
}
