using System.Data;
using System.Data.OleDb;
using System.Windows;
using Syvafen.Core.Data;
using Microsoft.Reporting.WinForms;

namespace Syvafen.IDM.Client.Business
{
    /// <summary>
    /// Shows one report in its own window owned by the parent window. Set the Frm* properties
    /// before PrintReport, because it applies them as its last step.
    /// </summary>
    public class Print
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
        public Print(Window parentForm)
        {
            _frmPrint = new frmPrint();
            _frmPrint.Owner = parentForm;
            // Topmost keeps the report window above the main window and other windows.
            _frmPrint.Topmost = true;
        }



        /// <summary>
        /// Method makes report for print
        /// </summary>
        /// <param name="report">relativ path to report</param>
        /// <param name="reportDataset">name of dataset</param>
        /// <param name="sqlCmd">sql command for obtaining data</param>
        public void PrintReport(string report, string reportDataset, string sqlCmd)
        {
            ReportDataSource reportDataSource = new ReportDataSource();
            DataSet dataSet = new DataSet(reportDataset);
            dataSet.Tables.Add();

            dataSet.BeginInit();

            //Set up the report-datasource and its properties.
            reportDataSource.Name = reportDataset;
            // The report holds this table object itself, so rows loaded into it below appear when
            // the report is refreshed.
            reportDataSource.Value = dataSet.Tables[0];

            _frmPrint._reportViewer.LocalReport.DataSources.Add(reportDataSource);
            // This is an embedded resource name in the assembly, not a file path.
            _frmPrint._reportViewer.LocalReport.ReportEmbeddedResource = report;

            dataSet.EndInit();

            DataConnector dConn = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);
            dConn.Database.Connection.Open();

            OleDbCommand sqlAdapter = dConn.GetNewCommand();
            sqlAdapter.CommandText = sqlCmd;

            // CloseConnection closes the connection opened above once the reader is closed.
            OleDbDataReader reader = sqlAdapter.ExecuteReader(CommandBehavior.CloseConnection);

            dataSet.Tables[0].Clear();
            dataSet.Tables[0].Load(reader);

            _frmPrint._reportViewer.RefreshReport();

            AdjustFormView();

            // Show is non-modal and returns at once.
            _frmPrint.Show();
        }



        /// <summary>
        /// Metoda podle properties nastavi potomka objektu frmPrint
        /// </summary>
        private void AdjustFormView()
        {
            // A zero size keeps the form's own value. A zero position falls back to 150 from the
            // top and 300 from the left, so 0 itself cannot be set as a position.
            _frmPrint.Width = (FrmWidth == 0) ? _frmPrint.Width : FrmWidth;
            _frmPrint.Height = (FrmHeight == 0) ? _frmPrint.Height : FrmHeight;
            _frmPrint.Top = (FrmTopPos == 0) ? 150 : FrmTopPos;
            _frmPrint.Left = (FrmLeftPos == 0) ? 300 : FrmLeftPos;
            _frmPrint.Title = (string.IsNullOrEmpty(FrmTitle)) ? _frmPrint.Title : FrmTitle;
        }
    }
}
