<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRezervaceRucniVstup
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
        Me.btnUlozit = New System.Windows.Forms.Button
        Me.btnStorno = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtpDatumRis = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboStavRis = New System.Windows.Forms.ComboBox
        Me.txtIdRis = New System.Windows.Forms.TextBox
        Me.grbCara = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtCisloEkis = New System.Windows.Forms.TextBox
        Me.txtRok = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtPopis = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnUlozit
        '
        Me.btnUlozit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUlozit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnUlozit.Location = New System.Drawing.Point(201, 241)
        Me.btnUlozit.Name = "btnUlozit"
        Me.btnUlozit.Size = New System.Drawing.Size(75, 23)
        Me.btnUlozit.TabIndex = 6
        Me.btnUlozit.Text = "&Uložit"
        Me.btnUlozit.UseVisualStyleBackColor = True
        '
        'btnStorno
        '
        Me.btnStorno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStorno.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnStorno.Location = New System.Drawing.Point(282, 241)
        Me.btnStorno.Name = "btnStorno"
        Me.btnStorno.Size = New System.Drawing.Size(75, 23)
        Me.btnStorno.TabIndex = 7
        Me.btnStorno.Text = "Storno"
        Me.btnStorno.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(48, 123)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Stav rezervace:"
        '
        'dtpDatumRis
        '
        Me.dtpDatumRis.Location = New System.Drawing.Point(186, 193)
        Me.dtpDatumRis.Name = "dtpDatumRis"
        Me.dtpDatumRis.Size = New System.Drawing.Size(121, 20)
        Me.dtpDatumRis.TabIndex = 3
        Me.dtpDatumRis.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(48, 199)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Datum změny:"
        Me.Label2.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(48, 160)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(132, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Přidělený identifikátor RIS:"
        '
        'cboStavRis
        '
        Me.cboStavRis.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStavRis.FormattingEnabled = True
        Me.cboStavRis.Location = New System.Drawing.Point(186, 115)
        Me.cboStavRis.Name = "cboStavRis"
        Me.cboStavRis.Size = New System.Drawing.Size(121, 21)
        Me.cboStavRis.TabIndex = 1
        '
        'txtIdRis
        '
        Me.txtIdRis.Location = New System.Drawing.Point(186, 157)
        Me.txtIdRis.MaxLength = 10
        Me.txtIdRis.Name = "txtIdRis"
        Me.txtIdRis.Size = New System.Drawing.Size(121, 20)
        Me.txtIdRis.TabIndex = 5
        '
        'grbCara
        '
        Me.grbCara.Location = New System.Drawing.Point(12, 99)
        Me.grbCara.Name = "grbCara"
        Me.grbCara.Size = New System.Drawing.Size(339, 3)
        Me.grbCara.TabIndex = 5
        Me.grbCara.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(12, 229)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(339, 3)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        '
        'txtCisloEkis
        '
        Me.txtCisloEkis.Location = New System.Drawing.Point(136, 17)
        Me.txtCisloEkis.Name = "txtCisloEkis"
        Me.txtCisloEkis.ReadOnly = True
        Me.txtCisloEkis.Size = New System.Drawing.Size(107, 20)
        Me.txtCisloEkis.TabIndex = 7
        '
        'txtRok
        '
        Me.txtRok.Location = New System.Drawing.Point(282, 17)
        Me.txtRok.Name = "txtRok"
        Me.txtRok.ReadOnly = True
        Me.txtRok.Size = New System.Drawing.Size(69, 20)
        Me.txtRok.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(22, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Číslo rezervace EKIS:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(249, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Rok:"
        '
        'txtPopis
        '
        Me.txtPopis.Location = New System.Drawing.Point(136, 55)
        Me.txtPopis.Name = "txtPopis"
        Me.txtPopis.ReadOnly = True
        Me.txtPopis.Size = New System.Drawing.Size(215, 20)
        Me.txtPopis.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(92, 58)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Popis:"
        '
        'frmRezervaceRucniVstup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnStorno
        Me.ClientSize = New System.Drawing.Size(363, 271)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtRok)
        Me.Controls.Add(Me.txtPopis)
        Me.Controls.Add(Me.txtCisloEkis)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grbCara)
        Me.Controls.Add(Me.txtIdRis)
        Me.Controls.Add(Me.cboStavRis)
        Me.Controls.Add(Me.dtpDatumRis)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnStorno)
        Me.Controls.Add(Me.btnUlozit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRezervaceRucniVstup"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ruční zadání zpracování rezervace"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnUlozit As System.Windows.Forms.Button
    Friend WithEvents btnStorno As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumRis As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboStavRis As System.Windows.Forms.ComboBox
    Friend WithEvents txtIdRis As System.Windows.Forms.TextBox
    Friend WithEvents grbCara As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCisloEkis As System.Windows.Forms.TextBox
    Friend WithEvents txtRok As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPopis As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
