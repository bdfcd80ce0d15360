<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVyberCert
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgvCertifikaty = New System.Windows.Forms.DataGridView()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnStorno = New System.Windows.Forms.Button()
        Me.lblNadpis = New System.Windows.Forms.Label()
        Me.grbDoplnujiciUdaje = New System.Windows.Forms.GroupBox()
        Me.txtPodpisAutor = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboPodpisDuvod = New System.Windows.Forms.ComboBox()
        Me.txtPodpisMisto = New System.Windows.Forms.TextBox()
        Me.lblMisto = New System.Windows.Forms.Label()
        Me.lblDuvod = New System.Windows.Forms.Label()
        CType(Me.dgvCertifikaty, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbDoplnujiciUdaje.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvCertifikaty
        '
        Me.dgvCertifikaty.AllowUserToResizeRows = False
        Me.dgvCertifikaty.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.dgvCertifikaty.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvCertifikaty.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCertifikaty.Location = New System.Drawing.Point(12, 25)
        Me.dgvCertifikaty.Name = "dgvCertifikaty"
        Me.dgvCertifikaty.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCertifikaty.Size = New System.Drawing.Size(613, 114)
        Me.dgvCertifikaty.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(440, 256)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(85, 28)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnStorno
        '
        Me.btnStorno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStorno.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnStorno.Location = New System.Drawing.Point(540, 256)
        Me.btnStorno.Name = "btnStorno"
        Me.btnStorno.Size = New System.Drawing.Size(85, 28)
        Me.btnStorno.TabIndex = 2
        Me.btnStorno.Text = "Storno"
        Me.btnStorno.UseVisualStyleBackColor = True
        '
        'lblNadpis
        '
        Me.lblNadpis.AutoSize = True
        Me.lblNadpis.Location = New System.Drawing.Point(12, 9)
        Me.lblNadpis.Name = "lblNadpis"
        Me.lblNadpis.Size = New System.Drawing.Size(89, 13)
        Me.lblNadpis.TabIndex = 8
        Me.lblNadpis.Text = "Vyberte certifikát:"
        '
        'grbDoplnujiciUdaje
        '
        Me.grbDoplnujiciUdaje.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbDoplnujiciUdaje.Controls.Add(Me.txtPodpisAutor)
        Me.grbDoplnujiciUdaje.Controls.Add(Me.Label2)
        Me.grbDoplnujiciUdaje.Controls.Add(Me.cboPodpisDuvod)
        Me.grbDoplnujiciUdaje.Controls.Add(Me.txtPodpisMisto)
        Me.grbDoplnujiciUdaje.Controls.Add(Me.lblMisto)
        Me.grbDoplnujiciUdaje.Controls.Add(Me.lblDuvod)
        Me.grbDoplnujiciUdaje.Location = New System.Drawing.Point(12, 145)
        Me.grbDoplnujiciUdaje.Name = "grbDoplnujiciUdaje"
        Me.grbDoplnujiciUdaje.Size = New System.Drawing.Size(613, 104)
        Me.grbDoplnujiciUdaje.TabIndex = 26
        Me.grbDoplnujiciUdaje.TabStop = False
        Me.grbDoplnujiciUdaje.Text = "Doplňující údaje pro podpis"
        '
        'txtPodpisAutor
        '
        Me.txtPodpisAutor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPodpisAutor.Location = New System.Drawing.Point(111, 22)
        Me.txtPodpisAutor.Name = "txtPodpisAutor"
        Me.txtPodpisAutor.Size = New System.Drawing.Size(483, 20)
        Me.txtPodpisAutor.TabIndex = 31
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "Autor:"
        '
        'cboPodpisDuvod
        '
        Me.cboPodpisDuvod.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboPodpisDuvod.FormattingEnabled = True
        Me.cboPodpisDuvod.Items.AddRange(New Object() {" ", "Schvaluji tento dokument", "Prohlédl jsem tento dokument", "Jsem autorem tohoto dokumentu", "Potvrzuji správnost a úplnost tohoto dokumentu", "Souhlasím s určenými podmínkami připojením mého podpisu k tomuto dokumentu", "Souhlasím s určením částí tohoto dokumentu"})
        Me.cboPodpisDuvod.Location = New System.Drawing.Point(111, 74)
        Me.cboPodpisDuvod.Name = "cboPodpisDuvod"
        Me.cboPodpisDuvod.Size = New System.Drawing.Size(483, 21)
        Me.cboPodpisDuvod.TabIndex = 29
        '
        'txtPodpisMisto
        '
        Me.txtPodpisMisto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPodpisMisto.Location = New System.Drawing.Point(111, 48)
        Me.txtPodpisMisto.Name = "txtPodpisMisto"
        Me.txtPodpisMisto.Size = New System.Drawing.Size(483, 20)
        Me.txtPodpisMisto.TabIndex = 28
        '
        'lblMisto
        '
        Me.lblMisto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblMisto.AutoSize = True
        Me.lblMisto.Location = New System.Drawing.Point(12, 51)
        Me.lblMisto.Name = "lblMisto"
        Me.lblMisto.Size = New System.Drawing.Size(95, 13)
        Me.lblMisto.TabIndex = 26
        Me.lblMisto.Text = "Místo vzniku dok.:"
        '
        'lblDuvod
        '
        Me.lblDuvod.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblDuvod.AutoSize = True
        Me.lblDuvod.Location = New System.Drawing.Point(12, 77)
        Me.lblDuvod.Name = "lblDuvod"
        Me.lblDuvod.Size = New System.Drawing.Size(96, 13)
        Me.lblDuvod.TabIndex = 27
        Me.lblDuvod.Text = "Důvod podepsání:"
        '
        'frmVyberCert
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnStorno
        Me.ClientSize = New System.Drawing.Size(637, 290)
        Me.Controls.Add(Me.dgvCertifikaty)
        Me.Controls.Add(Me.grbDoplnujiciUdaje)
        Me.Controls.Add(Me.lblNadpis)
        Me.Controls.Add(Me.btnStorno)
        Me.Controls.Add(Me.btnOK)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVyberCert"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Výběr certifikátu"
        CType(Me.dgvCertifikaty, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbDoplnujiciUdaje.ResumeLayout(False)
        Me.grbDoplnujiciUdaje.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvCertifikaty As System.Windows.Forms.DataGridView
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnStorno As System.Windows.Forms.Button
    Friend WithEvents lblNadpis As System.Windows.Forms.Label
    Friend WithEvents grbDoplnujiciUdaje As System.Windows.Forms.GroupBox
    Friend WithEvents txtPodpisAutor As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboPodpisDuvod As System.Windows.Forms.ComboBox
    Friend WithEvents txtPodpisMisto As System.Windows.Forms.TextBox
    Friend WithEvents lblMisto As System.Windows.Forms.Label
    Friend WithEvents lblDuvod As System.Windows.Forms.Label
End Class
