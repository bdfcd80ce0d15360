<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPreSynchroInfo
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtEksuby = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtKonecSyn = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPosledniPlaKal = New System.Windows.Forms.TextBox()
        Me.txtPlaKal = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtStartSyn = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtOrganizace = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnZavrit
        '
        Me.btnZavrit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnZavrit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnZavrit.Location = New System.Drawing.Point(261, 276)
        Me.btnZavrit.Name = "btnZavrit"
        Me.btnZavrit.Size = New System.Drawing.Size(78, 24)
        Me.btnZavrit.TabIndex = 0
        Me.btnZavrit.Text = "Zavřít"
        Me.btnZavrit.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(43, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Eksuby (Fenix -> Green) :"
        '
        'txtEksuby
        '
        Me.txtEksuby.Location = New System.Drawing.Point(226, 41)
        Me.txtEksuby.Name = "txtEksuby"
        Me.txtEksuby.ReadOnly = True
        Me.txtEksuby.Size = New System.Drawing.Size(100, 20)
        Me.txtEksuby.TabIndex = 2
        Me.txtEksuby.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtKonecSyn)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtPosledniPlaKal)
        Me.GroupBox1.Controls.Add(Me.txtPlaKal)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtStartSyn)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtOrganizace)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtEksuby)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(345, 268)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Počty záznamů, které jsou  nyní určeny k synchronizaci:"
        '
        'txtKonecSyn
        '
        Me.txtKonecSyn.Location = New System.Drawing.Point(226, 149)
        Me.txtKonecSyn.Name = "txtKonecSyn"
        Me.txtKonecSyn.ReadOnly = True
        Me.txtKonecSyn.Size = New System.Drawing.Size(100, 20)
        Me.txtKonecSyn.TabIndex = 2
        Me.txtKonecSyn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(43, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(159, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Konec poslední synchronizace :"
        '
        'txtPosledniPlaKal
        '
        Me.txtPosledniPlaKal.Location = New System.Drawing.Point(226, 221)
        Me.txtPosledniPlaKal.Name = "txtPosledniPlaKal"
        Me.txtPosledniPlaKal.ReadOnly = True
        Me.txtPosledniPlaKal.Size = New System.Drawing.Size(100, 20)
        Me.txtPosledniPlaKal.TabIndex = 2
        Me.txtPosledniPlaKal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPlaKal
        '
        Me.txtPlaKal.Location = New System.Drawing.Point(226, 186)
        Me.txtPlaKal.Name = "txtPlaKal"
        Me.txtPlaKal.ReadOnly = True
        Me.txtPlaKal.Size = New System.Drawing.Size(100, 20)
        Me.txtPlaKal.TabIndex = 2
        Me.txtPlaKal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(43, 224)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(164, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Poslední synchronizace Pla.kal. :"
        '
        'txtStartSyn
        '
        Me.txtStartSyn.Location = New System.Drawing.Point(226, 114)
        Me.txtStartSyn.Name = "txtStartSyn"
        Me.txtStartSyn.ReadOnly = True
        Me.txtStartSyn.Size = New System.Drawing.Size(100, 20)
        Me.txtStartSyn.TabIndex = 2
        Me.txtStartSyn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(43, 189)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(179, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Platební kalendáře (Green -> Fenix):"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(43, 117)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(150, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Start poslední synchronizace :"
        '
        'txtOrganizace
        '
        Me.txtOrganizace.Location = New System.Drawing.Point(226, 77)
        Me.txtOrganizace.Name = "txtOrganizace"
        Me.txtOrganizace.ReadOnly = True
        Me.txtOrganizace.Size = New System.Drawing.Size(100, 20)
        Me.txtOrganizace.TabIndex = 2
        Me.txtOrganizace.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(43, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(145, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Organizace (Green -> Fenix) :"
        '
        'frmPreSynchroInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnZavrit
        Me.ClientSize = New System.Drawing.Size(351, 304)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnZavrit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPreSynchroInfo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Počty záznamů k synchronizaci"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnZavrit As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtEksuby As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPlaKal As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtOrganizace As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtKonecSyn As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtStartSyn As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPosledniPlaKal As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
