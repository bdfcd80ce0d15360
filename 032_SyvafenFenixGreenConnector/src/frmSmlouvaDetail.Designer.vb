<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSmlouvaDetail
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.tbcSmlouva = New System.Windows.Forms.TabControl()
        Me.tpgZakladni = New System.Windows.Forms.TabPage()
        Me.dgvSmluvniPartneri = New System.Windows.Forms.DataGridView()
        Me.grbCara = New System.Windows.Forms.GroupBox()
        Me.txtSkutecneUkonceni = New System.Windows.Forms.TextBox()
        Me.lblSkutecneUkonceni = New System.Windows.Forms.Label()
        Me.txtDPH = New System.Windows.Forms.TextBox()
        Me.txtUcinnostOd = New System.Windows.Forms.TextBox()
        Me.txtCastkaCelkem = New System.Windows.Forms.TextBox()
        Me.lblDPH = New System.Windows.Forms.Label()
        Me.txtPlanovaneUkonceni = New System.Windows.Forms.TextBox()
        Me.lblSmluvniparneri = New System.Windows.Forms.Label()
        Me.lblCastkaCelkem = New System.Windows.Forms.Label()
        Me.lblUcinnostOd = New System.Windows.Forms.Label()
        Me.txtCastkaZaklad = New System.Windows.Forms.TextBox()
        Me.lblPlanovaneUkonceni = New System.Windows.Forms.Label()
        Me.lblCenaZaklad = New System.Windows.Forms.Label()
        Me.txtDatumUzavreni = New System.Windows.Forms.TextBox()
        Me.lblDatumUzavreni = New System.Windows.Forms.Label()
        Me.txtZakazkaNazev = New System.Windows.Forms.TextBox()
        Me.lblZakazkaNazev = New System.Windows.Forms.Label()
        Me.txtZakazkaRef = New System.Windows.Forms.TextBox()
        Me.lblZakazkaReference = New System.Windows.Forms.Label()
        Me.txtCasoveUrceni = New System.Windows.Forms.TextBox()
        Me.lblCasoveUrceni = New System.Windows.Forms.Label()
        Me.txtCharakter = New System.Windows.Forms.TextBox()
        Me.lblCharakter = New System.Windows.Forms.Label()
        Me.txtCisloSubjektu = New System.Windows.Forms.TextBox()
        Me.lblCisloSubjektu = New System.Windows.Forms.Label()
        Me.tpgDoplnkoveUdaje = New System.Windows.Forms.TabPage()
        Me.txtDuvodUkonceni = New System.Windows.Forms.TextBox()
        Me.txtDalsiUstanoveni = New System.Windows.Forms.TextBox()
        Me.lblDuvodUkonceni = New System.Windows.Forms.Label()
        Me.txtVecnePlneni = New System.Windows.Forms.TextBox()
        Me.lblDalsiUstanoveni = New System.Windows.Forms.Label()
        Me.lblVecnePlneni = New System.Windows.Forms.Label()
        Me.tpgFinancniPlneni = New System.Windows.Forms.TabPage()
        Me.spcFinancniPlneni = New System.Windows.Forms.SplitContainer()
        Me.lblFinancniPlneni = New System.Windows.Forms.Label()
        Me.dgvFinancniPlneni = New System.Windows.Forms.DataGridView()
        Me.lblPlatebniKalendar = New System.Windows.Forms.Label()
        Me.dgvPlatebniKalendar = New System.Windows.Forms.DataGridView()
        Me.txtReference = New System.Windows.Forms.TextBox()
        Me.txtNazev = New System.Windows.Forms.TextBox()
        Me.lblReference = New System.Windows.Forms.Label()
        Me.lblNazev = New System.Windows.Forms.Label()
        Me.btnZavrit = New System.Windows.Forms.Button()
        Me.tbcSmlouva.SuspendLayout()
        Me.tpgZakladni.SuspendLayout()
        CType(Me.dgvSmluvniPartneri, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpgDoplnkoveUdaje.SuspendLayout()
        Me.tpgFinancniPlneni.SuspendLayout()
        Me.spcFinancniPlneni.Panel1.SuspendLayout()
        Me.spcFinancniPlneni.Panel2.SuspendLayout()
        Me.spcFinancniPlneni.SuspendLayout()
        CType(Me.dgvFinancniPlneni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvPlatebniKalendar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbcSmlouva
        '
        Me.tbcSmlouva.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tbcSmlouva.Controls.Add(Me.tpgZakladni)
        Me.tbcSmlouva.Controls.Add(Me.tpgDoplnkoveUdaje)
        Me.tbcSmlouva.Controls.Add(Me.tpgFinancniPlneni)
        Me.tbcSmlouva.Location = New System.Drawing.Point(2, 48)
        Me.tbcSmlouva.Multiline = True
        Me.tbcSmlouva.Name = "tbcSmlouva"
        Me.tbcSmlouva.Padding = New System.Drawing.Point(6, 8)
        Me.tbcSmlouva.SelectedIndex = 0
        Me.tbcSmlouva.Size = New System.Drawing.Size(796, 444)
        Me.tbcSmlouva.TabIndex = 0
        '
        'tpgZakladni
        '
        Me.tpgZakladni.Controls.Add(Me.dgvSmluvniPartneri)
        Me.tpgZakladni.Controls.Add(Me.grbCara)
        Me.tpgZakladni.Controls.Add(Me.txtSkutecneUkonceni)
        Me.tpgZakladni.Controls.Add(Me.lblSkutecneUkonceni)
        Me.tpgZakladni.Controls.Add(Me.txtDPH)
        Me.tpgZakladni.Controls.Add(Me.txtUcinnostOd)
        Me.tpgZakladni.Controls.Add(Me.txtCastkaCelkem)
        Me.tpgZakladni.Controls.Add(Me.lblDPH)
        Me.tpgZakladni.Controls.Add(Me.txtPlanovaneUkonceni)
        Me.tpgZakladni.Controls.Add(Me.lblSmluvniparneri)
        Me.tpgZakladni.Controls.Add(Me.lblCastkaCelkem)
        Me.tpgZakladni.Controls.Add(Me.lblUcinnostOd)
        Me.tpgZakladni.Controls.Add(Me.txtCastkaZaklad)
        Me.tpgZakladni.Controls.Add(Me.lblPlanovaneUkonceni)
        Me.tpgZakladni.Controls.Add(Me.lblCenaZaklad)
        Me.tpgZakladni.Controls.Add(Me.txtDatumUzavreni)
        Me.tpgZakladni.Controls.Add(Me.lblDatumUzavreni)
        Me.tpgZakladni.Controls.Add(Me.txtZakazkaNazev)
        Me.tpgZakladni.Controls.Add(Me.lblZakazkaNazev)
        Me.tpgZakladni.Controls.Add(Me.txtZakazkaRef)
        Me.tpgZakladni.Controls.Add(Me.lblZakazkaReference)
        Me.tpgZakladni.Controls.Add(Me.txtCasoveUrceni)
        Me.tpgZakladni.Controls.Add(Me.lblCasoveUrceni)
        Me.tpgZakladni.Controls.Add(Me.txtCharakter)
        Me.tpgZakladni.Controls.Add(Me.lblCharakter)
        Me.tpgZakladni.Controls.Add(Me.txtCisloSubjektu)
        Me.tpgZakladni.Controls.Add(Me.lblCisloSubjektu)
        Me.tpgZakladni.Location = New System.Drawing.Point(4, 32)
        Me.tpgZakladni.Name = "tpgZakladni"
        Me.tpgZakladni.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgZakladni.Size = New System.Drawing.Size(788, 408)
        Me.tpgZakladni.TabIndex = 0
        Me.tpgZakladni.Text = "  Základní údaje smlouvy "
        Me.tpgZakladni.UseVisualStyleBackColor = True
        '
        'dgvSmluvniPartneri
        '
        Me.dgvSmluvniPartneri.AllowUserToAddRows = False
        Me.dgvSmluvniPartneri.AllowUserToDeleteRows = False
        Me.dgvSmluvniPartneri.AllowUserToResizeRows = False
        Me.dgvSmluvniPartneri.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvSmluvniPartneri.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgvSmluvniPartneri.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSmluvniPartneri.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvSmluvniPartneri.Location = New System.Drawing.Point(10, 203)
        Me.dgvSmluvniPartneri.Name = "dgvSmluvniPartneri"
        Me.dgvSmluvniPartneri.RowHeadersVisible = False
        Me.dgvSmluvniPartneri.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSmluvniPartneri.Size = New System.Drawing.Size(772, 195)
        Me.dgvSmluvniPartneri.TabIndex = 3
        '
        'grbCara
        '
        Me.grbCara.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbCara.Location = New System.Drawing.Point(7, 174)
        Me.grbCara.Name = "grbCara"
        Me.grbCara.Size = New System.Drawing.Size(775, 3)
        Me.grbCara.TabIndex = 2
        Me.grbCara.TabStop = False
        '
        'txtSkutecneUkonceni
        '
        Me.txtSkutecneUkonceni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtSkutecneUkonceni.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtSkutecneUkonceni.Location = New System.Drawing.Point(437, 104)
        Me.txtSkutecneUkonceni.Name = "txtSkutecneUkonceni"
        Me.txtSkutecneUkonceni.ReadOnly = True
        Me.txtSkutecneUkonceni.Size = New System.Drawing.Size(100, 20)
        Me.txtSkutecneUkonceni.TabIndex = 1
        Me.txtSkutecneUkonceni.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSkutecneUkonceni
        '
        Me.lblSkutecneUkonceni.AutoSize = True
        Me.lblSkutecneUkonceni.Location = New System.Drawing.Point(434, 87)
        Me.lblSkutecneUkonceni.Name = "lblSkutecneUkonceni"
        Me.lblSkutecneUkonceni.Size = New System.Drawing.Size(102, 13)
        Me.lblSkutecneUkonceni.TabIndex = 0
        Me.lblSkutecneUkonceni.Text = "Skutečné ukončení"
        '
        'txtDPH
        '
        Me.txtDPH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDPH.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtDPH.Location = New System.Drawing.Point(151, 147)
        Me.txtDPH.Name = "txtDPH"
        Me.txtDPH.ReadOnly = True
        Me.txtDPH.Size = New System.Drawing.Size(121, 20)
        Me.txtDPH.TabIndex = 1
        Me.txtDPH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtUcinnostOd
        '
        Me.txtUcinnostOd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtUcinnostOd.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtUcinnostOd.Location = New System.Drawing.Point(151, 104)
        Me.txtUcinnostOd.Name = "txtUcinnostOd"
        Me.txtUcinnostOd.ReadOnly = True
        Me.txtUcinnostOd.Size = New System.Drawing.Size(121, 20)
        Me.txtUcinnostOd.TabIndex = 1
        Me.txtUcinnostOd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCastkaCelkem
        '
        Me.txtCastkaCelkem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtCastkaCelkem.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtCastkaCelkem.Location = New System.Drawing.Point(291, 147)
        Me.txtCastkaCelkem.Name = "txtCastkaCelkem"
        Me.txtCastkaCelkem.ReadOnly = True
        Me.txtCastkaCelkem.Size = New System.Drawing.Size(126, 20)
        Me.txtCastkaCelkem.TabIndex = 1
        Me.txtCastkaCelkem.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDPH
        '
        Me.lblDPH.AutoSize = True
        Me.lblDPH.Location = New System.Drawing.Point(148, 130)
        Me.lblDPH.Name = "lblDPH"
        Me.lblDPH.Size = New System.Drawing.Size(30, 13)
        Me.lblDPH.TabIndex = 0
        Me.lblDPH.Text = "DPH"
        '
        'txtPlanovaneUkonceni
        '
        Me.txtPlanovaneUkonceni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPlanovaneUkonceni.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtPlanovaneUkonceni.Location = New System.Drawing.Point(291, 104)
        Me.txtPlanovaneUkonceni.Name = "txtPlanovaneUkonceni"
        Me.txtPlanovaneUkonceni.ReadOnly = True
        Me.txtPlanovaneUkonceni.Size = New System.Drawing.Size(126, 20)
        Me.txtPlanovaneUkonceni.TabIndex = 1
        Me.txtPlanovaneUkonceni.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSmluvniparneri
        '
        Me.lblSmluvniparneri.AutoSize = True
        Me.lblSmluvniparneri.Location = New System.Drawing.Point(7, 187)
        Me.lblSmluvniparneri.Name = "lblSmluvniparneri"
        Me.lblSmluvniparneri.Size = New System.Drawing.Size(85, 13)
        Me.lblSmluvniparneri.TabIndex = 0
        Me.lblSmluvniparneri.Text = "Smluvní partneři"
        '
        'lblCastkaCelkem
        '
        Me.lblCastkaCelkem.AutoSize = True
        Me.lblCastkaCelkem.Location = New System.Drawing.Point(288, 130)
        Me.lblCastkaCelkem.Name = "lblCastkaCelkem"
        Me.lblCastkaCelkem.Size = New System.Drawing.Size(77, 13)
        Me.lblCastkaCelkem.TabIndex = 0
        Me.lblCastkaCelkem.Text = "Částka celkem"
        '
        'lblUcinnostOd
        '
        Me.lblUcinnostOd.AutoSize = True
        Me.lblUcinnostOd.Location = New System.Drawing.Point(148, 87)
        Me.lblUcinnostOd.Name = "lblUcinnostOd"
        Me.lblUcinnostOd.Size = New System.Drawing.Size(64, 13)
        Me.lblUcinnostOd.TabIndex = 0
        Me.lblUcinnostOd.Text = "Účinnost od"
        '
        'txtCastkaZaklad
        '
        Me.txtCastkaZaklad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtCastkaZaklad.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtCastkaZaklad.Location = New System.Drawing.Point(10, 147)
        Me.txtCastkaZaklad.Name = "txtCastkaZaklad"
        Me.txtCastkaZaklad.ReadOnly = True
        Me.txtCastkaZaklad.Size = New System.Drawing.Size(122, 20)
        Me.txtCastkaZaklad.TabIndex = 1
        Me.txtCastkaZaklad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPlanovaneUkonceni
        '
        Me.lblPlanovaneUkonceni.AutoSize = True
        Me.lblPlanovaneUkonceni.Location = New System.Drawing.Point(288, 87)
        Me.lblPlanovaneUkonceni.Name = "lblPlanovaneUkonceni"
        Me.lblPlanovaneUkonceni.Size = New System.Drawing.Size(107, 13)
        Me.lblPlanovaneUkonceni.TabIndex = 0
        Me.lblPlanovaneUkonceni.Text = "Plánované ukončení"
        '
        'lblCenaZaklad
        '
        Me.lblCenaZaklad.AutoSize = True
        Me.lblCenaZaklad.Location = New System.Drawing.Point(7, 130)
        Me.lblCenaZaklad.Name = "lblCenaZaklad"
        Me.lblCenaZaklad.Size = New System.Drawing.Size(74, 13)
        Me.lblCenaZaklad.TabIndex = 0
        Me.lblCenaZaklad.Text = "Částka základ"
        '
        'txtDatumUzavreni
        '
        Me.txtDatumUzavreni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDatumUzavreni.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtDatumUzavreni.Location = New System.Drawing.Point(10, 104)
        Me.txtDatumUzavreni.Name = "txtDatumUzavreni"
        Me.txtDatumUzavreni.ReadOnly = True
        Me.txtDatumUzavreni.Size = New System.Drawing.Size(122, 20)
        Me.txtDatumUzavreni.TabIndex = 1
        Me.txtDatumUzavreni.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDatumUzavreni
        '
        Me.lblDatumUzavreni.AutoSize = True
        Me.lblDatumUzavreni.Location = New System.Drawing.Point(7, 87)
        Me.lblDatumUzavreni.Name = "lblDatumUzavreni"
        Me.lblDatumUzavreni.Size = New System.Drawing.Size(84, 13)
        Me.lblDatumUzavreni.TabIndex = 0
        Me.lblDatumUzavreni.Text = "Datum uzavření"
        '
        'txtZakazkaNazev
        '
        Me.txtZakazkaNazev.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtZakazkaNazev.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtZakazkaNazev.Location = New System.Drawing.Point(151, 64)
        Me.txtZakazkaNazev.Name = "txtZakazkaNazev"
        Me.txtZakazkaNazev.ReadOnly = True
        Me.txtZakazkaNazev.Size = New System.Drawing.Size(386, 20)
        Me.txtZakazkaNazev.TabIndex = 1
        '
        'lblZakazkaNazev
        '
        Me.lblZakazkaNazev.AutoSize = True
        Me.lblZakazkaNazev.Location = New System.Drawing.Point(148, 47)
        Me.lblZakazkaNazev.Name = "lblZakazkaNazev"
        Me.lblZakazkaNazev.Size = New System.Drawing.Size(87, 13)
        Me.lblZakazkaNazev.TabIndex = 0
        Me.lblZakazkaNazev.Text = "Zakázka - název"
        '
        'txtZakazkaRef
        '
        Me.txtZakazkaRef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtZakazkaRef.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtZakazkaRef.Location = New System.Drawing.Point(10, 64)
        Me.txtZakazkaRef.Name = "txtZakazkaRef"
        Me.txtZakazkaRef.ReadOnly = True
        Me.txtZakazkaRef.Size = New System.Drawing.Size(122, 20)
        Me.txtZakazkaRef.TabIndex = 1
        Me.txtZakazkaRef.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblZakazkaReference
        '
        Me.lblZakazkaReference.AutoSize = True
        Me.lblZakazkaReference.Location = New System.Drawing.Point(7, 47)
        Me.lblZakazkaReference.Name = "lblZakazkaReference"
        Me.lblZakazkaReference.Size = New System.Drawing.Size(103, 13)
        Me.lblZakazkaReference.TabIndex = 0
        Me.lblZakazkaReference.Text = "Zakázka - reference"
        '
        'txtCasoveUrceni
        '
        Me.txtCasoveUrceni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtCasoveUrceni.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtCasoveUrceni.Location = New System.Drawing.Point(291, 23)
        Me.txtCasoveUrceni.Name = "txtCasoveUrceni"
        Me.txtCasoveUrceni.ReadOnly = True
        Me.txtCasoveUrceni.Size = New System.Drawing.Size(246, 20)
        Me.txtCasoveUrceni.TabIndex = 1
        Me.txtCasoveUrceni.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCasoveUrceni
        '
        Me.lblCasoveUrceni.AutoSize = True
        Me.lblCasoveUrceni.Location = New System.Drawing.Point(288, 7)
        Me.lblCasoveUrceni.Name = "lblCasoveUrceni"
        Me.lblCasoveUrceni.Size = New System.Drawing.Size(77, 13)
        Me.lblCasoveUrceni.TabIndex = 0
        Me.lblCasoveUrceni.Text = "Časové určení"
        '
        'txtCharakter
        '
        Me.txtCharakter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtCharakter.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtCharakter.Location = New System.Drawing.Point(151, 24)
        Me.txtCharakter.Name = "txtCharakter"
        Me.txtCharakter.ReadOnly = True
        Me.txtCharakter.Size = New System.Drawing.Size(121, 20)
        Me.txtCharakter.TabIndex = 1
        Me.txtCharakter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCharakter
        '
        Me.lblCharakter.AutoSize = True
        Me.lblCharakter.Location = New System.Drawing.Point(148, 7)
        Me.lblCharakter.Name = "lblCharakter"
        Me.lblCharakter.Size = New System.Drawing.Size(53, 13)
        Me.lblCharakter.TabIndex = 0
        Me.lblCharakter.Text = "Charakter"
        '
        'txtCisloSubjektu
        '
        Me.txtCisloSubjektu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtCisloSubjektu.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtCisloSubjektu.Location = New System.Drawing.Point(10, 24)
        Me.txtCisloSubjektu.Name = "txtCisloSubjektu"
        Me.txtCisloSubjektu.ReadOnly = True
        Me.txtCisloSubjektu.Size = New System.Drawing.Size(122, 20)
        Me.txtCisloSubjektu.TabIndex = 1
        Me.txtCisloSubjektu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCisloSubjektu
        '
        Me.lblCisloSubjektu.AutoSize = True
        Me.lblCisloSubjektu.Location = New System.Drawing.Point(7, 7)
        Me.lblCisloSubjektu.Name = "lblCisloSubjektu"
        Me.lblCisloSubjektu.Size = New System.Drawing.Size(74, 13)
        Me.lblCisloSubjektu.TabIndex = 0
        Me.lblCisloSubjektu.Text = "Číslo subjektu"
        '
        'tpgDoplnkoveUdaje
        '
        Me.tpgDoplnkoveUdaje.Controls.Add(Me.txtDuvodUkonceni)
        Me.tpgDoplnkoveUdaje.Controls.Add(Me.txtDalsiUstanoveni)
        Me.tpgDoplnkoveUdaje.Controls.Add(Me.lblDuvodUkonceni)
        Me.tpgDoplnkoveUdaje.Controls.Add(Me.txtVecnePlneni)
        Me.tpgDoplnkoveUdaje.Controls.Add(Me.lblDalsiUstanoveni)
        Me.tpgDoplnkoveUdaje.Controls.Add(Me.lblVecnePlneni)
        Me.tpgDoplnkoveUdaje.Location = New System.Drawing.Point(4, 32)
        Me.tpgDoplnkoveUdaje.Name = "tpgDoplnkoveUdaje"
        Me.tpgDoplnkoveUdaje.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgDoplnkoveUdaje.Size = New System.Drawing.Size(788, 408)
        Me.tpgDoplnkoveUdaje.TabIndex = 3
        Me.tpgDoplnkoveUdaje.Text = "  Doplňkové údaje smlouvy "
        Me.tpgDoplnkoveUdaje.UseVisualStyleBackColor = True
        '
        'txtDuvodUkonceni
        '
        Me.txtDuvodUkonceni.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtDuvodUkonceni.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtDuvodUkonceni.Location = New System.Drawing.Point(16, 234)
        Me.txtDuvodUkonceni.Multiline = True
        Me.txtDuvodUkonceni.Name = "txtDuvodUkonceni"
        Me.txtDuvodUkonceni.ReadOnly = True
        Me.txtDuvodUkonceni.Size = New System.Drawing.Size(698, 93)
        Me.txtDuvodUkonceni.TabIndex = 5
        '
        'txtDalsiUstanoveni
        '
        Me.txtDalsiUstanoveni.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDalsiUstanoveni.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtDalsiUstanoveni.Location = New System.Drawing.Point(16, 132)
        Me.txtDalsiUstanoveni.Multiline = True
        Me.txtDalsiUstanoveni.Name = "txtDalsiUstanoveni"
        Me.txtDalsiUstanoveni.ReadOnly = True
        Me.txtDalsiUstanoveni.Size = New System.Drawing.Size(698, 82)
        Me.txtDalsiUstanoveni.TabIndex = 6
        '
        'lblDuvodUkonceni
        '
        Me.lblDuvodUkonceni.AutoSize = True
        Me.lblDuvodUkonceni.Location = New System.Drawing.Point(13, 217)
        Me.lblDuvodUkonceni.Name = "lblDuvodUkonceni"
        Me.lblDuvodUkonceni.Size = New System.Drawing.Size(88, 13)
        Me.lblDuvodUkonceni.TabIndex = 4
        Me.lblDuvodUkonceni.Text = "Důvod ukončení"
        '
        'txtVecnePlneni
        '
        Me.txtVecnePlneni.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtVecnePlneni.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtVecnePlneni.Location = New System.Drawing.Point(15, 30)
        Me.txtVecnePlneni.Multiline = True
        Me.txtVecnePlneni.Name = "txtVecnePlneni"
        Me.txtVecnePlneni.ReadOnly = True
        Me.txtVecnePlneni.Size = New System.Drawing.Size(698, 82)
        Me.txtVecnePlneni.TabIndex = 7
        '
        'lblDalsiUstanoveni
        '
        Me.lblDalsiUstanoveni.AutoSize = True
        Me.lblDalsiUstanoveni.Location = New System.Drawing.Point(13, 115)
        Me.lblDalsiUstanoveni.Name = "lblDalsiUstanoveni"
        Me.lblDalsiUstanoveni.Size = New System.Drawing.Size(89, 13)
        Me.lblDalsiUstanoveni.TabIndex = 3
        Me.lblDalsiUstanoveni.Text = "Další ustanovení"
        '
        'lblVecnePlneni
        '
        Me.lblVecnePlneni.AutoSize = True
        Me.lblVecnePlneni.Location = New System.Drawing.Point(12, 13)
        Me.lblVecnePlneni.Name = "lblVecnePlneni"
        Me.lblVecnePlneni.Size = New System.Drawing.Size(71, 13)
        Me.lblVecnePlneni.TabIndex = 2
        Me.lblVecnePlneni.Text = "Věcné plnění"
        '
        'tpgFinancniPlneni
        '
        Me.tpgFinancniPlneni.Controls.Add(Me.spcFinancniPlneni)
        Me.tpgFinancniPlneni.Location = New System.Drawing.Point(4, 32)
        Me.tpgFinancniPlneni.Name = "tpgFinancniPlneni"
        Me.tpgFinancniPlneni.Padding = New System.Windows.Forms.Padding(3)
        Me.tpgFinancniPlneni.Size = New System.Drawing.Size(788, 408)
        Me.tpgFinancniPlneni.TabIndex = 1
        Me.tpgFinancniPlneni.Text = "Finanční plnění a platební kalendář"
        Me.tpgFinancniPlneni.UseVisualStyleBackColor = True
        '
        'spcFinancniPlneni
        '
        Me.spcFinancniPlneni.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.spcFinancniPlneni.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spcFinancniPlneni.Location = New System.Drawing.Point(6, 3)
        Me.spcFinancniPlneni.Name = "spcFinancniPlneni"
        Me.spcFinancniPlneni.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcFinancniPlneni.Panel1
        '
        Me.spcFinancniPlneni.Panel1.Controls.Add(Me.lblFinancniPlneni)
        Me.spcFinancniPlneni.Panel1.Controls.Add(Me.dgvFinancniPlneni)
        '
        'spcFinancniPlneni.Panel2
        '
        Me.spcFinancniPlneni.Panel2.Controls.Add(Me.lblPlatebniKalendar)
        Me.spcFinancniPlneni.Panel2.Controls.Add(Me.dgvPlatebniKalendar)
        Me.spcFinancniPlneni.Size = New System.Drawing.Size(776, 399)
        Me.spcFinancniPlneni.SplitterDistance = 133
        Me.spcFinancniPlneni.TabIndex = 3
        '
        'lblFinancniPlneni
        '
        Me.lblFinancniPlneni.AutoSize = True
        Me.lblFinancniPlneni.Location = New System.Drawing.Point(4, 1)
        Me.lblFinancniPlneni.Name = "lblFinancniPlneni"
        Me.lblFinancniPlneni.Size = New System.Drawing.Size(82, 13)
        Me.lblFinancniPlneni.TabIndex = 1
        Me.lblFinancniPlneni.Text = "Finanční plnění"
        '
        'dgvFinancniPlneni
        '
        Me.dgvFinancniPlneni.AllowUserToAddRows = False
        Me.dgvFinancniPlneni.AllowUserToDeleteRows = False
        Me.dgvFinancniPlneni.AllowUserToResizeRows = False
        Me.dgvFinancniPlneni.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvFinancniPlneni.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgvFinancniPlneni.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFinancniPlneni.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvFinancniPlneni.Location = New System.Drawing.Point(3, 17)
        Me.dgvFinancniPlneni.Name = "dgvFinancniPlneni"
        Me.dgvFinancniPlneni.RowHeadersVisible = False
        Me.dgvFinancniPlneni.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFinancniPlneni.Size = New System.Drawing.Size(766, 109)
        Me.dgvFinancniPlneni.TabIndex = 0
        '
        'lblPlatebniKalendar
        '
        Me.lblPlatebniKalendar.AutoSize = True
        Me.lblPlatebniKalendar.Location = New System.Drawing.Point(4, 4)
        Me.lblPlatebniKalendar.Name = "lblPlatebniKalendar"
        Me.lblPlatebniKalendar.Size = New System.Drawing.Size(92, 13)
        Me.lblPlatebniKalendar.TabIndex = 3
        Me.lblPlatebniKalendar.Text = "Platební kalendář"
        '
        'dgvPlatebniKalendar
        '
        Me.dgvPlatebniKalendar.AllowUserToAddRows = False
        Me.dgvPlatebniKalendar.AllowUserToDeleteRows = False
        Me.dgvPlatebniKalendar.AllowUserToResizeRows = False
        Me.dgvPlatebniKalendar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvPlatebniKalendar.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgvPlatebniKalendar.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPlatebniKalendar.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvPlatebniKalendar.Location = New System.Drawing.Point(3, 20)
        Me.dgvPlatebniKalendar.Name = "dgvPlatebniKalendar"
        Me.dgvPlatebniKalendar.RowHeadersVisible = False
        Me.dgvPlatebniKalendar.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPlatebniKalendar.Size = New System.Drawing.Size(766, 235)
        Me.dgvPlatebniKalendar.TabIndex = 2
        '
        'txtReference
        '
        Me.txtReference.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtReference.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtReference.Location = New System.Drawing.Point(6, 22)
        Me.txtReference.Name = "txtReference"
        Me.txtReference.ReadOnly = True
        Me.txtReference.Size = New System.Drawing.Size(145, 20)
        Me.txtReference.TabIndex = 1
        Me.txtReference.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNazev
        '
        Me.txtNazev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNazev.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtNazev.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.txtNazev.Location = New System.Drawing.Point(157, 22)
        Me.txtNazev.Name = "txtNazev"
        Me.txtNazev.ReadOnly = True
        Me.txtNazev.Size = New System.Drawing.Size(637, 20)
        Me.txtNazev.TabIndex = 1
        '
        'lblReference
        '
        Me.lblReference.AutoSize = True
        Me.lblReference.Location = New System.Drawing.Point(6, 6)
        Me.lblReference.Name = "lblReference"
        Me.lblReference.Size = New System.Drawing.Size(57, 13)
        Me.lblReference.TabIndex = 2
        Me.lblReference.Text = "Reference"
        '
        'lblNazev
        '
        Me.lblNazev.AutoSize = True
        Me.lblNazev.Location = New System.Drawing.Point(154, 6)
        Me.lblNazev.Name = "lblNazev"
        Me.lblNazev.Size = New System.Drawing.Size(38, 13)
        Me.lblNazev.TabIndex = 2
        Me.lblNazev.Text = "Název"
        '
        'btnZavrit
        '
        Me.btnZavrit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnZavrit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnZavrit.Location = New System.Drawing.Point(702, 498)
        Me.btnZavrit.Name = "btnZavrit"
        Me.btnZavrit.Size = New System.Drawing.Size(92, 25)
        Me.btnZavrit.TabIndex = 3
        Me.btnZavrit.Text = "Zavřít"
        Me.btnZavrit.UseVisualStyleBackColor = True
        '
        'frmSmlouvaDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnZavrit
        Me.ClientSize = New System.Drawing.Size(800, 527)
        Me.Controls.Add(Me.btnZavrit)
        Me.Controls.Add(Me.txtNazev)
        Me.Controls.Add(Me.txtReference)
        Me.Controls.Add(Me.tbcSmlouva)
        Me.Controls.Add(Me.lblNazev)
        Me.Controls.Add(Me.lblReference)
        Me.MinimizeBox = False
        Me.Name = "frmSmlouvaDetail"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Evidenční list smlouvy"
        Me.tbcSmlouva.ResumeLayout(False)
        Me.tpgZakladni.ResumeLayout(False)
        Me.tpgZakladni.PerformLayout()
        CType(Me.dgvSmluvniPartneri, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpgDoplnkoveUdaje.ResumeLayout(False)
        Me.tpgDoplnkoveUdaje.PerformLayout()
        Me.tpgFinancniPlneni.ResumeLayout(False)
        Me.spcFinancniPlneni.Panel1.ResumeLayout(False)
        Me.spcFinancniPlneni.Panel1.PerformLayout()
        Me.spcFinancniPlneni.Panel2.ResumeLayout(False)
        Me.spcFinancniPlneni.Panel2.PerformLayout()
        Me.spcFinancniPlneni.ResumeLayout(False)
        CType(Me.dgvFinancniPlneni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvPlatebniKalendar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbcSmlouva As System.Windows.Forms.TabControl
    Friend WithEvents tpgZakladni As System.Windows.Forms.TabPage
    Friend WithEvents tpgFinancniPlneni As System.Windows.Forms.TabPage
    Friend WithEvents dgvFinancniPlneni As System.Windows.Forms.DataGridView
    Friend WithEvents txtReference As System.Windows.Forms.TextBox
    Friend WithEvents txtNazev As System.Windows.Forms.TextBox
    Friend WithEvents lblReference As System.Windows.Forms.Label
    Friend WithEvents lblNazev As System.Windows.Forms.Label
    Friend WithEvents txtCisloSubjektu As System.Windows.Forms.TextBox
    Friend WithEvents lblCisloSubjektu As System.Windows.Forms.Label
    Friend WithEvents btnZavrit As System.Windows.Forms.Button
    Friend WithEvents txtCharakter As System.Windows.Forms.TextBox
    Friend WithEvents lblCharakter As System.Windows.Forms.Label
    Friend WithEvents txtSkutecneUkonceni As System.Windows.Forms.TextBox
    Friend WithEvents lblSkutecneUkonceni As System.Windows.Forms.Label
    Friend WithEvents txtUcinnostOd As System.Windows.Forms.TextBox
    Friend WithEvents txtPlanovaneUkonceni As System.Windows.Forms.TextBox
    Friend WithEvents lblUcinnostOd As System.Windows.Forms.Label
    Friend WithEvents lblPlanovaneUkonceni As System.Windows.Forms.Label
    Friend WithEvents txtDatumUzavreni As System.Windows.Forms.TextBox
    Friend WithEvents lblDatumUzavreni As System.Windows.Forms.Label
    Friend WithEvents txtDPH As System.Windows.Forms.TextBox
    Friend WithEvents txtCastkaCelkem As System.Windows.Forms.TextBox
    Friend WithEvents lblDPH As System.Windows.Forms.Label
    Friend WithEvents lblCastkaCelkem As System.Windows.Forms.Label
    Friend WithEvents txtCastkaZaklad As System.Windows.Forms.TextBox
    Friend WithEvents lblCenaZaklad As System.Windows.Forms.Label
    Friend WithEvents txtCasoveUrceni As System.Windows.Forms.TextBox
    Friend WithEvents lblCasoveUrceni As System.Windows.Forms.Label
    Friend WithEvents txtZakazkaRef As System.Windows.Forms.TextBox
    Friend WithEvents lblZakazkaReference As System.Windows.Forms.Label
    Friend WithEvents txtZakazkaNazev As System.Windows.Forms.TextBox
    Friend WithEvents lblZakazkaNazev As System.Windows.Forms.Label
    Friend WithEvents grbCara As System.Windows.Forms.GroupBox
    Friend WithEvents tpgDoplnkoveUdaje As System.Windows.Forms.TabPage
    Friend WithEvents txtDuvodUkonceni As System.Windows.Forms.TextBox
    Friend WithEvents txtDalsiUstanoveni As System.Windows.Forms.TextBox
    Friend WithEvents lblDuvodUkonceni As System.Windows.Forms.Label
    Friend WithEvents txtVecnePlneni As System.Windows.Forms.TextBox
    Friend WithEvents lblDalsiUstanoveni As System.Windows.Forms.Label
    Friend WithEvents lblVecnePlneni As System.Windows.Forms.Label
    Friend WithEvents dgvSmluvniPartneri As System.Windows.Forms.DataGridView
    Friend WithEvents lblSmluvniparneri As System.Windows.Forms.Label
    Friend WithEvents spcFinancniPlneni As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvPlatebniKalendar As System.Windows.Forms.DataGridView
    Friend WithEvents lblFinancniPlneni As System.Windows.Forms.Label
    Friend WithEvents lblPlatebniKalendar As System.Windows.Forms.Label
End Class
