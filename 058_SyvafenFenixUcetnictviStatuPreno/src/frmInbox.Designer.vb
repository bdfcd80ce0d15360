<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInbox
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInbox))
        Me.dgvInbox = New System.Windows.Forms.DataGridView
        Me.cboStavZpravy = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboUcetniJednotka = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboTypZpravy = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnRefresh = New System.Windows.Forms.Button
        Me.rbtUjVsechny = New System.Windows.Forms.RadioButton
        Me.rbtUjVybrana = New System.Windows.Forms.RadioButton
        Me.lblNacitaSe = New System.Windows.Forms.Label
        Me.btnDetailZpravy = New System.Windows.Forms.Button
        Me.pgbPrubeh = New System.Windows.Forms.ProgressBar
        Me.lblZpravy = New System.Windows.Forms.Label
        Me.grbCara = New System.Windows.Forms.GroupBox
        Me.lblPoziceInbox = New System.Windows.Forms.Label
        Me.dtpOd = New System.Windows.Forms.DateTimePicker
        Me.dtpDo = New System.Windows.Forms.DateTimePicker
        Me.lblOdData = New System.Windows.Forms.Label
        Me.lblDoData = New System.Windows.Forms.Label
        Me.lblWeekNext = New System.Windows.Forms.Label
        Me.lblWeekPrevious = New System.Windows.Forms.Label
        Me.ttpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.dgvInbox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvInbox
        '
        Me.dgvInbox.AllowUserToAddRows = False
        Me.dgvInbox.AllowUserToDeleteRows = False
        Me.dgvInbox.AllowUserToResizeRows = False
        Me.dgvInbox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvInbox.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvInbox.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvInbox.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvInbox.Location = New System.Drawing.Point(5, 86)
        Me.dgvInbox.MultiSelect = False
        Me.dgvInbox.Name = "dgvInbox"
        Me.dgvInbox.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvInbox.Size = New System.Drawing.Size(788, 340)
        Me.dgvInbox.TabIndex = 12
        '
        'cboStavZpravy
        '
        Me.cboStavZpravy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStavZpravy.FormattingEnabled = True
        Me.cboStavZpravy.Items.AddRange(New Object() {"Jen nepřečtené", "(Všechny)"})
        Me.cboStavZpravy.Location = New System.Drawing.Point(364, 8)
        Me.cboStavZpravy.Name = "cboStavZpravy"
        Me.cboStavZpravy.Size = New System.Drawing.Size(102, 21)
        Me.cboStavZpravy.TabIndex = 5
        Me.ttpToolTip.SetToolTip(Me.cboStavZpravy, "Nepřečtené nebo všechny")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(297, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Stav zprávy:"
        '
        'cboUcetniJednotka
        '
        Me.cboUcetniJednotka.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboUcetniJednotka.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUcetniJednotka.Enabled = False
        Me.cboUcetniJednotka.FormattingEnabled = True
        Me.cboUcetniJednotka.Location = New System.Drawing.Point(294, 40)
        Me.cboUcetniJednotka.Name = "cboUcetniJednotka"
        Me.cboUcetniJednotka.Size = New System.Drawing.Size(365, 21)
        Me.cboUcetniJednotka.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(2, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Účetní jednotky:"
        '
        'cboTypZpravy
        '
        Me.cboTypZpravy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboTypZpravy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTypZpravy.FormattingEnabled = True
        Me.cboTypZpravy.Items.AddRange(New Object() {"Jen stavové", "Jiné typy", "(Všechny)"})
        Me.cboTypZpravy.Location = New System.Drawing.Point(534, 9)
        Me.cboTypZpravy.Name = "cboTypZpravy"
        Me.cboTypZpravy.Size = New System.Drawing.Size(125, 21)
        Me.cboTypZpravy.TabIndex = 7
        Me.ttpToolTip.SetToolTip(Me.cboTypZpravy, "Stavové, jiné nebo všechny zprávy")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(471, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Typ zprávy:"
        '
        'btnRefresh
        '
        Me.btnRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRefresh.Location = New System.Drawing.Point(671, 10)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(122, 23)
        Me.btnRefresh.TabIndex = 13
        Me.btnRefresh.Text = "Načíst  &Inbox"
        Me.ttpToolTip.SetToolTip(Me.btnRefresh, "Načtení seznamu zpráv dle nastaveného výběru")
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'rbtUjVsechny
        '
        Me.rbtUjVsechny.AutoSize = True
        Me.rbtUjVsechny.Checked = True
        Me.rbtUjVsechny.Location = New System.Drawing.Point(95, 41)
        Me.rbtUjVsechny.Name = "rbtUjVsechny"
        Me.rbtUjVsechny.Size = New System.Drawing.Size(82, 17)
        Me.rbtUjVsechny.TabIndex = 9
        Me.rbtUjVsechny.TabStop = True
        Me.rbtUjVsechny.Text = "Všechny ÚJ"
        Me.rbtUjVsechny.UseVisualStyleBackColor = True
        '
        'rbtUjVybrana
        '
        Me.rbtUjVybrana.AutoSize = True
        Me.rbtUjVybrana.Location = New System.Drawing.Point(191, 41)
        Me.rbtUjVybrana.Name = "rbtUjVybrana"
        Me.rbtUjVybrana.Size = New System.Drawing.Size(99, 17)
        Me.rbtUjVybrana.TabIndex = 10
        Me.rbtUjVybrana.Text = "jen vybraná ÚJ:"
        Me.rbtUjVybrana.UseVisualStyleBackColor = True
        '
        'lblNacitaSe
        '
        Me.lblNacitaSe.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNacitaSe.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNacitaSe.Font = New System.Drawing.Font("Arial", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblNacitaSe.ForeColor = System.Drawing.Color.Navy
        Me.lblNacitaSe.Location = New System.Drawing.Point(265, 197)
        Me.lblNacitaSe.Name = "lblNacitaSe"
        Me.lblNacitaSe.Size = New System.Drawing.Size(282, 63)
        Me.lblNacitaSe.TabIndex = 5
        Me.lblNacitaSe.Text = "   Načítá se z CSÚIS ... "
        Me.lblNacitaSe.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNacitaSe.Visible = False
        '
        'btnDetailZpravy
        '
        Me.btnDetailZpravy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDetailZpravy.Location = New System.Drawing.Point(671, 38)
        Me.btnDetailZpravy.Name = "btnDetailZpravy"
        Me.btnDetailZpravy.Size = New System.Drawing.Size(122, 23)
        Me.btnDetailZpravy.TabIndex = 14
        Me.btnDetailZpravy.Text = "  &Zobrazit zprávu ..."
        Me.ttpToolTip.SetToolTip(Me.btnDetailZpravy, "Zobrazení detailu zprávy z inboxu")
        Me.btnDetailZpravy.UseVisualStyleBackColor = True
        '
        'pgbPrubeh
        '
        Me.pgbPrubeh.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pgbPrubeh.Location = New System.Drawing.Point(0, 432)
        Me.pgbPrubeh.Name = "pgbPrubeh"
        Me.pgbPrubeh.Size = New System.Drawing.Size(798, 16)
        Me.pgbPrubeh.TabIndex = 7
        '
        'lblZpravy
        '
        Me.lblZpravy.AutoSize = True
        Me.lblZpravy.Location = New System.Drawing.Point(4, 70)
        Me.lblZpravy.Name = "lblZpravy"
        Me.lblZpravy.Size = New System.Drawing.Size(86, 13)
        Me.lblZpravy.TabIndex = 8
        Me.lblZpravy.Text = "Zprávy z Inboxu:"
        '
        'grbCara
        '
        Me.grbCara.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbCara.Location = New System.Drawing.Point(4, 64)
        Me.grbCara.Name = "grbCara"
        Me.grbCara.Size = New System.Drawing.Size(789, 3)
        Me.grbCara.TabIndex = 9
        Me.grbCara.TabStop = False
        '
        'lblPoziceInbox
        '
        Me.lblPoziceInbox.AutoSize = True
        Me.lblPoziceInbox.Location = New System.Drawing.Point(94, 70)
        Me.lblPoziceInbox.Name = "lblPoziceInbox"
        Me.lblPoziceInbox.Size = New System.Drawing.Size(0, 13)
        Me.lblPoziceInbox.TabIndex = 8
        '
        'dtpOd
        '
        Me.dtpOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpOd.Location = New System.Drawing.Point(63, 8)
        Me.dtpOd.Name = "dtpOd"
        Me.dtpOd.Size = New System.Drawing.Size(88, 20)
        Me.dtpOd.TabIndex = 1
        '
        'dtpDo
        '
        Me.dtpDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDo.Location = New System.Drawing.Point(181, 8)
        Me.dtpDo.Name = "dtpDo"
        Me.dtpDo.Size = New System.Drawing.Size(88, 20)
        Me.dtpDo.TabIndex = 3
        '
        'lblOdData
        '
        Me.lblOdData.AutoSize = True
        Me.lblOdData.Location = New System.Drawing.Point(3, 12)
        Me.lblOdData.Name = "lblOdData"
        Me.lblOdData.Size = New System.Drawing.Size(58, 13)
        Me.lblOdData.TabIndex = 0
        Me.lblOdData.Text = "Zprávy od:"
        '
        'lblDoData
        '
        Me.lblDoData.AutoSize = True
        Me.lblDoData.Location = New System.Drawing.Point(157, 12)
        Me.lblDoData.Name = "lblDoData"
        Me.lblDoData.Size = New System.Drawing.Size(22, 13)
        Me.lblDoData.TabIndex = 2
        Me.lblDoData.Text = "do:"
        '
        'lblWeekNext
        '
        Me.lblWeekNext.AutoSize = True
        Me.lblWeekNext.Image = My.Resources.MoveNext
        Me.lblWeekNext.Location = New System.Drawing.Point(279, 11)
        Me.lblWeekNext.Name = "lblWeekNext"
        Me.lblWeekNext.Size = New System.Drawing.Size(13, 13)
        Me.lblWeekNext.TabIndex = 16
        Me.lblWeekNext.Text = "  "
        Me.ttpToolTip.SetToolTip(Me.lblWeekNext, "O týden dopředu")
        '
        'lblWeekPrevious
        '
        Me.lblWeekPrevious.AutoSize = True
        Me.lblWeekPrevious.Font = New System.Drawing.Font("Webdings", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblWeekPrevious.Image = My.Resources.MovePrevious
        Me.lblWeekPrevious.Location = New System.Drawing.Point(268, 11)
        Me.lblWeekPrevious.Name = "lblWeekPrevious"
        Me.lblWeekPrevious.Size = New System.Drawing.Size(13, 14)
        Me.lblWeekPrevious.TabIndex = 15
        Me.lblWeekPrevious.Text = "  "
        Me.ttpToolTip.SetToolTip(Me.lblWeekPrevious, "O týden dozadu")
        '
        'frmInbox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(798, 448)
        Me.Controls.Add(Me.lblWeekNext)
        Me.Controls.Add(Me.dtpOd)
        Me.Controls.Add(Me.dtpDo)
        Me.Controls.Add(Me.lblOdData)
        Me.Controls.Add(Me.lblDoData)
        Me.Controls.Add(Me.grbCara)
        Me.Controls.Add(Me.pgbPrubeh)
        Me.Controls.Add(Me.btnDetailZpravy)
        Me.Controls.Add(Me.lblNacitaSe)
        Me.Controls.Add(Me.rbtUjVybrana)
        Me.Controls.Add(Me.rbtUjVsechny)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboUcetniJednotka)
        Me.Controls.Add(Me.cboTypZpravy)
        Me.Controls.Add(Me.cboStavZpravy)
        Me.Controls.Add(Me.dgvInbox)
        Me.Controls.Add(Me.lblPoziceInbox)
        Me.Controls.Add(Me.lblZpravy)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblWeekPrevious)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmInbox"
        Me.Text = "Inbox Zodpovědné osoby"
        CType(Me.dgvInbox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvInbox As System.Windows.Forms.DataGridView
    Friend WithEvents cboStavZpravy As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboUcetniJednotka As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboTypZpravy As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents rbtUjVsechny As System.Windows.Forms.RadioButton
    Friend WithEvents rbtUjVybrana As System.Windows.Forms.RadioButton
    Friend WithEvents lblNacitaSe As System.Windows.Forms.Label
    Friend WithEvents btnDetailZpravy As System.Windows.Forms.Button
    Friend WithEvents pgbPrubeh As System.Windows.Forms.ProgressBar
    Friend WithEvents lblZpravy As System.Windows.Forms.Label
    Friend WithEvents grbCara As System.Windows.Forms.GroupBox
    Friend WithEvents lblPoziceInbox As System.Windows.Forms.Label
    Friend WithEvents dtpOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblOdData As System.Windows.Forms.Label
    Friend WithEvents lblDoData As System.Windows.Forms.Label
    Friend WithEvents lblWeekPrevious As System.Windows.Forms.Label
    Friend WithEvents lblWeekNext As System.Windows.Forms.Label
    Friend WithEvents ttpToolTip As System.Windows.Forms.ToolTip
End Class
