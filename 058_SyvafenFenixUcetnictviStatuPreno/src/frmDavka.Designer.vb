<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDavka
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
        Me.btnZavrit = New System.Windows.Forms.Button()
        Me.btnZobrazitXML = New System.Windows.Forms.Button()
        Me.dgvDavka = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTypDavky = New System.Windows.Forms.TextBox()
        Me.txtCasZahajeni = New System.Windows.Forms.TextBox()
        Me.txtCasDokonceni = New System.Windows.Forms.TextBox()
        Me.txtId = New System.Windows.Forms.TextBox()
        Me.txtUzivatel = New System.Windows.Forms.TextBox()
        Me.txtPocitac = New System.Windows.Forms.TextBox()
        CType(Me.dgvDavka, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnZavrit
        '
        Me.btnZavrit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnZavrit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnZavrit.Location = New System.Drawing.Point(576, 463)
        Me.btnZavrit.Name = "btnZavrit"
        Me.btnZavrit.Size = New System.Drawing.Size(107, 24)
        Me.btnZavrit.TabIndex = 0
        Me.btnZavrit.Text = "&Zavřít"
        Me.btnZavrit.UseVisualStyleBackColor = True
        '
        'btnZobrazitXML
        '
        Me.btnZobrazitXML.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnZobrazitXML.Location = New System.Drawing.Point(463, 463)
        Me.btnZobrazitXML.Name = "btnZobrazitXML"
        Me.btnZobrazitXML.Size = New System.Drawing.Size(107, 24)
        Me.btnZobrazitXML.TabIndex = 0
        Me.btnZobrazitXML.Text = "  Zobrazit &XML ..."
        Me.btnZobrazitXML.UseVisualStyleBackColor = True
        '
        'dgvDavka
        '
        Me.dgvDavka.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvDavka.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDavka.Location = New System.Drawing.Point(12, 86)
        Me.dgvDavka.Name = "dgvDavka"
        Me.dgvDavka.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDavka.Size = New System.Drawing.Size(671, 371)
        Me.dgvDavka.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Typ dávky:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Zpracování zahájeno:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Zpracování dokončeno:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(413, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Číslo dávky:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(413, 38)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Uživatel:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(413, 61)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Počítač:"
        '
        'txtTypDavky
        '
        Me.txtTypDavky.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTypDavky.ForeColor = System.Drawing.Color.Navy
        Me.txtTypDavky.Location = New System.Drawing.Point(152, 10)
        Me.txtTypDavky.Name = "txtTypDavky"
        Me.txtTypDavky.ReadOnly = True
        Me.txtTypDavky.Size = New System.Drawing.Size(158, 20)
        Me.txtTypDavky.TabIndex = 3
        Me.txtTypDavky.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCasZahajeni
        '
        Me.txtCasZahajeni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtCasZahajeni.ForeColor = System.Drawing.Color.Navy
        Me.txtCasZahajeni.Location = New System.Drawing.Point(152, 35)
        Me.txtCasZahajeni.Name = "txtCasZahajeni"
        Me.txtCasZahajeni.ReadOnly = True
        Me.txtCasZahajeni.Size = New System.Drawing.Size(158, 20)
        Me.txtCasZahajeni.TabIndex = 3
        Me.txtCasZahajeni.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCasDokonceni
        '
        Me.txtCasDokonceni.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtCasDokonceni.ForeColor = System.Drawing.Color.Navy
        Me.txtCasDokonceni.Location = New System.Drawing.Point(152, 60)
        Me.txtCasDokonceni.Name = "txtCasDokonceni"
        Me.txtCasDokonceni.ReadOnly = True
        Me.txtCasDokonceni.Size = New System.Drawing.Size(158, 20)
        Me.txtCasDokonceni.TabIndex = 3
        Me.txtCasDokonceni.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtId
        '
        Me.txtId.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtId.ForeColor = System.Drawing.Color.Navy
        Me.txtId.Location = New System.Drawing.Point(497, 10)
        Me.txtId.Name = "txtId"
        Me.txtId.ReadOnly = True
        Me.txtId.Size = New System.Drawing.Size(186, 20)
        Me.txtId.TabIndex = 3
        Me.txtId.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtUzivatel
        '
        Me.txtUzivatel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtUzivatel.ForeColor = System.Drawing.Color.Navy
        Me.txtUzivatel.Location = New System.Drawing.Point(497, 35)
        Me.txtUzivatel.Name = "txtUzivatel"
        Me.txtUzivatel.ReadOnly = True
        Me.txtUzivatel.Size = New System.Drawing.Size(186, 20)
        Me.txtUzivatel.TabIndex = 3
        Me.txtUzivatel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPocitac
        '
        Me.txtPocitac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtPocitac.ForeColor = System.Drawing.Color.Navy
        Me.txtPocitac.Location = New System.Drawing.Point(497, 60)
        Me.txtPocitac.Name = "txtPocitac"
        Me.txtPocitac.ReadOnly = True
        Me.txtPocitac.Size = New System.Drawing.Size(186, 20)
        Me.txtPocitac.TabIndex = 3
        Me.txtPocitac.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frmDavka
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnZavrit
        Me.ClientSize = New System.Drawing.Size(695, 490)
        Me.Controls.Add(Me.txtPocitac)
        Me.Controls.Add(Me.txtCasDokonceni)
        Me.Controls.Add(Me.txtUzivatel)
        Me.Controls.Add(Me.txtCasZahajeni)
        Me.Controls.Add(Me.txtId)
        Me.Controls.Add(Me.txtTypDavky)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dgvDavka)
        Me.Controls.Add(Me.btnZobrazitXML)
        Me.Controls.Add(Me.btnZavrit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDavka"
        Me.ShowInTaskbar = False
        Me.Text = "Zpracovaná dávka výkazů"
        CType(Me.dgvDavka, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnZavrit As System.Windows.Forms.Button
    Friend WithEvents btnZobrazitXML As System.Windows.Forms.Button
    Friend WithEvents dgvDavka As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents txtTypDavky As TextBox
    Friend WithEvents txtCasZahajeni As TextBox
    Friend WithEvents txtCasDokonceni As TextBox
    Friend WithEvents txtId As TextBox
    Friend WithEvents txtUzivatel As TextBox
    Friend WithEvents txtPocitac As TextBox
End Class
