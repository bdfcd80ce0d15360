/*
 * A dialog that lists install packages from RecordsBinder in a grid, lets the user pick one, and
 * downloads its link through a Downloader. The Downloader's DownloadStateChanged events drive the
 * progress bar, and the form closes when the download completes. The caller sets RecordsBinder,
 * ListIsEmpty, installIsDisabled, DownloaderMode and LinkToDownloadDirect before showing the form,
 * because Load reads them. After the form closes, the caller reads the Selected* properties,
 * LocalPackageFileName and RemotePackageURLaddress. In DownloaderMode the grid and buttons are
 * hidden and LinkToDownloadDirect is downloaded straight away.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Syvafen.Fenix.SpolecneKlient;
using Syvafen.Fenix.UpdateService;

namespace Syvafen.Fenix.PackageService
{
  public partial class frmSourceList : Form
  {
    /// <summary>
    /// Used only to load the window icon by resource name.
    /// </summary>
    EmbeddedResourcesHelper embeddedResourcesHelper = new EmbeddedResourcesHelper();
    /// <summary>
    /// Replaced on every range toggle. A null list disables installing and hides the range menu
    /// item.
    /// </summary>
    private SourcePackageList PackageList;

    /// <summary>
    /// In DownloaderMode, an empty value closes the form without downloading.
    /// </summary>
    public string LinkToDownloadDirect { get; set; } = String.Empty;

    /// <summary>
    /// Kept in a field so the completion handler can read the downloaded file name and remote URL
    /// from it.
    /// </summary>
    Downloader dwnTargetPackage;

    /// <summary>
    /// Passed to GetPackageList. It starts true, and the context menu flips it.
    /// </summary>
    private bool OmitOlderPatches = true;

    public frmSourceList()
    {
      InitializeComponent();
      LoadPictures();
    }

    private void LoadPictures()
    {
      this.Icon = embeddedResourcesHelper.GetResourceIcon("Logo_update_32.ico");
    }

    public PackageRecordsBinder RecordsBinder { get; set; }

    /// <summary>
    /// Stays empty unless a download completes, and is cleared again if a download fails to start.
    /// </summary>
    public string LocalPackageFileName { get; private set; }

    public string SelectedBatchType { get; private set; }

    public string SelectedProductVersion { get; private set; }

    public string SelectedPatchNumber { get; private set; }

    public string RemotePackageURLaddress { get; private set; }

    public bool installIsDisabled { get; set; }

    public bool DownloaderMode { get; set; }

    public bool CommonFileDownLoad { get; set; }
    /// <summary>
    /// When true, Load covers the grid with a message and disables installing.
    /// </summary>
    public bool ListIsEmpty { get; set; }

    /// <summary>
    /// Results are reset to empty first, so a caller sees empty strings unless a download finishes.
    /// </summary>
    private void frmSourceList_Load(object sender, EventArgs e)
    {
      this.LocalPackageFileName = string.Empty;
      this.SelectedBatchType = string.Empty;
      this.SelectedProductVersion = string.Empty;
      this.SelectedPatchNumber = string.Empty;
      this.RemotePackageURLaddress = string.Empty;

      // Columns are built before the list is fetched. With AutoGenerateColumns off, only the six
      // added columns appear.
      SetDesignToDgvSourceList();

      if (ListIsEmpty)
      {
        txtInfo.Visible = true;
        txtInfo.BringToFront();
        // The leading line breaks push the message down toward the middle of the multiline box.
        txtInfo.Text = "\r\n\r\n\r\n\r\n\r\nNejsou k dispozici\r\nžádné instalační balíčky";
        btnInstall.Enabled = false;
        tsmiSwitchRecordsRange.Visible = false;
      }

      if (this.RecordsBinder == null)
      {
        this.btnInstall.Enabled = false;
        this.tsmiSwitchRecordsRange.Visible = false;
      }
      else
      {
        this.PackageList = this.RecordsBinder.GetPackageList(this.OmitOlderPatches);
        if (this.PackageList == null)
        {
          this.btnInstall.Enabled = false;
          this.tsmiSwitchRecordsRange.Visible = false;
        }
        else this.dgvSourceList.DataSource = PackageList;
      }

      // Checked after the binder checks so that it wins over them.
      if (this.installIsDisabled)
      {
        this.btnInstall.Enabled = false;
      }

      // The download starts from Load, before the form is first shown.
      if (this.DownloaderMode)
      {
        SetDownloaderModeDesign();
        RunDownloadDirect();
      }
    }

    /// <summary>
    /// Also called from Activated, so this compact layout is put back each time the form is
    /// activated. Setting the anchor to None keeps the designer's anchors from stretching the moved
    /// progress bar. CenterToScreen runs after the resize so the smaller window is the one centred.
    /// </summary>
    private void SetDownloaderModeDesign()
    {
      btnClose.Visible = false;
      btnInstall.Visible = false;
      dgvSourceList.Visible = false;
      txtInfo.Visible = false;
      this.Text = "Aktualizační služba Helios Fenix";
      var pgbStart = new Point { X = 12, Y = 22 };
      pgbDownload.Anchor = AnchorStyles.None;
      pgbDownload.Location = pgbStart;
      pgbDownload.Height = 22;
      pgbDownload.Width = 429;
      var lblInfoStart = new Point { X = 12, Y = 55 };
      lblInfo.Location = lblInfoStart;
      lblInfo.Width = 550;
      this.Height = 140;
      this.Width = 470;
      this.StartPosition = FormStartPosition.Manual;
      this.CenterToScreen();
      this.FormBorderStyle = FormBorderStyle.FixedSingle;
      this.ControlBox = false;
    }

    private void RunDownloadDirect()
    {
      if (LinkToDownloadDirect == String.Empty)
      {
        this.Close();
        return;
      }
      DownloadInstallPackage(this.LinkToDownloadDirect);
    }

    private void frmSourceList_Paint(object sender, EventArgs e)
    {
      // Index 4 is the fifth column added, Description. It is resized on every paint.
      UiTools.AutoSizeDgvTextColumn(ref this.dgvSourceList, 4);
    }

    private void SetDesignToDgvSourceList()
    {
      this.Cursor = System.Windows.Forms.Cursors.WaitCursor;
      this.dgvSourceList.AutoGenerateColumns = false;
      this.dgvSourceList.DataSource = this.PackageList;
      this.dgvSourceList.Columns.Clear();
      UiTools.AddDgvClmnTextBox(ref this.dgvSourceList, "Typ", "BatchTypeInWords", 100, DataGridViewContentAlignment.MiddleLeft, true);
      // The two non-breaking spaces indent the header text.
      UiTools.AddDgvClmnTextBox(ref this.dgvSourceList, "\u00A0\u00A0Uvolněno", "ReleasedFormated", 110, DataGridViewContentAlignment.MiddleCenter, true);
      UiTools.AddDgvClmnTextBox(ref this.dgvSourceList, "Verze", "ProductVersion", 75, DataGridViewContentAlignment.MiddleCenter, true);
      UiTools.AddDgvClmnTextBox(ref this.dgvSourceList, "Patch", "PatchNumber", 75, DataGridViewContentAlignment.MiddleCenter, true);
      UiTools.AddDgvClmnTextBox(ref this.dgvSourceList, "Popis", "Description", 300, DataGridViewContentAlignment.MiddleLeft, true);
      UiTools.AddDgvClmnTextBox(ref this.dgvSourceList, "Odkaz", "Link", 100, DataGridViewContentAlignment.MiddleLeft, false);
      //---Zobrazovaci vlastnosti -------------------------
      this.dgvSourceList.RowHeadersWidth = 30;
      this.Cursor = System.Windows.Forms.Cursors.Default;
    }

    private void btnClose_Click(object sender, EventArgs e)
    {
      this.Close();
    }

    /// <summary>
    /// The clicked column's current glyph is remembered before all glyphs are cleared. None or
    /// Descending sorts ascending and Ascending sorts descending. So clicks go ascending,
    /// descending, ascending, and so on. The property is found by the column's DataPropertyName on
    /// a SourcePackageRecord, matching case-insensitively.
    /// </summary>
    private void dgvSourceList_ColumnHeaderMouseClick(object sender, DataGridViewCellMouseEventArgs e)
    {
      var HeaderGlyph = SortOrder.None;
      //----add Indicator + remove eventuell Indicator on other Columns
      foreach (DataGridViewColumn clmn in dgvSourceList.Columns)
      {
        if (clmn.Index == e.ColumnIndex)
          HeaderGlyph = clmn.HeaderCell.SortGlyphDirection;
        clmn.HeaderCell.SortGlyphDirection = System.Windows.Forms.SortOrder.None;
      }
      var bindingList = (IBindingList)dgvSourceList.DataSource;
      // With no data source, the glyphs stay cleared and nothing is sorted.
      if (bindingList == null)
        return;
      ListSortDirection direction;
      SortOrder sortGlyphDirection;
      var propName = dgvSourceList.Columns[e.ColumnIndex].DataPropertyName;
      var prop = System.ComponentModel.TypeDescriptor.GetProperties(new SourcePackageRecord()).Find(propName, true);
      if (HeaderGlyph == SortOrder.None || HeaderGlyph == SortOrder.Descending)
      {
        direction = ListSortDirection.Ascending;
        sortGlyphDirection = SortOrder.Ascending;
      }
      else
      {
        direction = ListSortDirection.Descending;
        sortGlyphDirection = SortOrder.Descending;
      }
      bindingList.ApplySort(prop, direction);
      dgvSourceList.Columns[e.ColumnIndex].HeaderCell.SortGlyphDirection = sortGlyphDirection;
    }

    /// <summary>
    /// Flips the range flag and the menu text together, fetches the list again and sorts it on
    /// Released before rebinding. installIsDisabled is applied again at the end.
    /// </summary>
    private void tsmiSwitchRecordsRange_Click(object sender, EventArgs e)
    {
      if (this.RecordsBinder != null)
      {
        if (this.OmitOlderPatches)
        {
          this.OmitOlderPatches = false;
          this.tsmiSwitchRecordsRange.Text = "Skrýt starší aktualizace";
        }
        else
        {
          this.OmitOlderPatches = true;
          this.tsmiSwitchRecordsRange.Text = "Zobrazit starší aktualizace";
        }
        this.PackageList = this.RecordsBinder.GetPackageList(this.OmitOlderPatches);
        if (this.PackageList == null)
        {
          this.btnInstall.Enabled = false;
          this.tsmiSwitchRecordsRange.Visible = false;
        }
        else
        {
          this.PackageList.Sort("Released", false);
          this.dgvSourceList.DataSource = this.PackageList;
          this.dgvSourceList.Refresh();
        }
      }

      if (this.installIsDisabled)
      {
        this.btnInstall.Enabled = false;
      }
    }

    /// <summary>
    /// The selection is stored before the download starts, and DownloadInstallPackage clears it if
    /// the download cannot start.
    /// </summary>
    private void btnInstall_Click(object sender, EventArgs e)
    {
      SourcePackageRecord selectedRecord = (SourcePackageRecord)this.dgvSourceList.CurrentRow.DataBoundItem;
      this.SelectedBatchType = selectedRecord.BatchType;
      this.SelectedProductVersion = selectedRecord.ProductVersion;
      this.SelectedPatchNumber = selectedRecord.PatchNumber;
      DownloadInstallPackage(selectedRecord.Link);
    }

    /// <summary>
    /// A new Downloader replaces any earlier one. DownloadAsync reports through its return value
    /// whether the download started, and passes any error text out. If the download did not start,
    /// the error is shown and the results are cleared. An error log naming the link and the error
    /// is then written, and in DownloaderMode the form closes. CommonFileDownLoad only changes the
    /// wording of the status text and the log message between file and package.
    /// </summary>
    private void DownloadInstallPackage(string link)
    {
      dwnTargetPackage= new Downloader(link);
      string error;
      var started = dwnTargetPackage.DownloadAsync(out error);

      dwnTargetPackage.DownloadStateChanged += set_pgbDownload_Value_WithinDownload;

      if (CommonFileDownLoad)
        lblInfo.Text = "Probíhá stahování souboru ...";
      else
        lblInfo.Text = "Probíhá stahování instalačního balíčku ...";
      this.Cursor = System.Windows.Forms.Cursors.WaitCursor;
      if (!started)
      {
        lblInfo.Text = String.Empty;
        this.Cursor = System.Windows.Forms.Cursors.Default;
        MessageBox.Show(error, "Chyba", MessageBoxButtons.OK, MessageBoxIcon.Error);

        this.LocalPackageFileName = string.Empty;
        this.SelectedBatchType = string.Empty;
        this.SelectedProductVersion = string.Empty;
        this.SelectedPatchNumber = string.Empty;
        var logMessage = "Chyba při pokusu o stažení";
        if (CommonFileDownLoad)
          logMessage += " souboru";
        else logMessage += " balíčku";

        logMessage += ":\r\n" + link + "\r\n" +
              "Chybové hlášení:\r\n" + error;
        
        LoggingSupport.WriteLog(logMessage, true);
        if (DownloaderMode)
          this.Close();
      }
    }
    
    /// <summary>
    /// The percentage is multiplied by 5 to fit the bar's Maximum of 500, so 40% sets 200. For
    /// downloads under 1,000,000 bytes, each update repaints the bar and pauses 150 ms so its
    /// movement can be seen. On completion in DownloaderMode, the bar is set to 499 and then
    /// stepped by its Step of 1 to reach full. After a 350 ms pause, the file name and URL are
    /// copied from the downloader, the bar is reset and the form closes.
    /// </summary>
    private void set_pgbDownload_Value_WithinDownload(int progressPercentage, bool downloadCompleted, long totalBytesToReceive)
    {
      pgbDownload.Value = progressPercentage*5;
      if(totalBytesToReceive < 1000000)
      {
        pgbDownload.Refresh();
        System.Threading.Thread.Sleep(150);
      }
      if (downloadCompleted)
      {
        if (DownloaderMode)
        {
          pgbDownload.Value = 499;
          pgbDownload.PerformStep();
          pgbDownload.Refresh();
        }
        System.Threading.Thread.Sleep(350);
        lblInfo.Text = String.Empty;
        this.Cursor = System.Windows.Forms.Cursors.Default;
        this.LocalPackageFileName = dwnTargetPackage.LocalPackageFileName;
        this.RemotePackageURLaddress = dwnTargetPackage.RemotePackageURLaddress;
        pgbDownload.Value = 0;
        this.Close();
      }
    }

    /// <summary>
    /// Empty, but the designer subscribes it to lblInfo.Click, so removing it means removing that
    /// subscription in InitializeComponent too.
    /// </summary>
    private void lblInfo_Click(object sender, EventArgs e)
    {

    }

    private void frmSourceList_Activated(object sender, EventArgs e)
    {
      if (DownloaderMode)
        SetDownloaderModeDesign();
    }
  }
}
