<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmUlozeniCert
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUlozeniCert))
        Me.btnVybratCert = New System.Windows.Forms.Button()
        Me.lblKLic = New System.Windows.Forms.Label()
        Me.txtKlic = New System.Windows.Forms.TextBox()
        Me.lblPopis = New System.Windows.Forms.Label()
        Me.txtPopis = New System.Windows.Forms.TextBox()
        Me.chkVyzadovatHeslo = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtHeslo1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtHeslo2 = New System.Windows.Forms.TextBox()
        Me.grbCert = New System.Windows.Forms.GroupBox()
        Me.btnNalistovatZeSouboru = New System.Windows.Forms.Button()
        Me.lblSubjectName = New System.Windows.Forms.Label()
        Me.btnUlozit = New System.Windows.Forms.Button()
        Me.btnStorno = New System.Windows.Forms.Button()
        Me.btnVymazat = New System.Windows.Forms.Button()
        Me.grbCert.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnVybratCert
        '
        Me.btnVybratCert.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnVybratCert.Location = New System.Drawing.Point(43, 17)
        Me.btnVybratCert.Name = "btnVybratCert"
        Me.btnVybratCert.Size = New System.Drawing.Size(212, 34)
        Me.btnVybratCert.TabIndex = 0
        Me.btnVybratCert.Text = "    Vybrat z lokálního uložiště ..."
        Me.btnVybratCert.UseVisualStyleBackColor = True
        '
        'lblKLic
        '
        Me.lblKLic.AutoSize = True
        Me.lblKLic.Location = New System.Drawing.Point(6, 106)
        Me.lblKLic.Name = "lblKLic"
        Me.lblKLic.Size = New System.Drawing.Size(29, 13)
        Me.lblKLic.TabIndex = 3
        Me.lblKLic.Text = "Klíč:"
        '
        'txtKlic
        '
        Me.txtKlic.Location = New System.Drawing.Point(43, 103)
        Me.txtKlic.MaxLength = 15
        Me.txtKlic.Name = "txtKlic"
        Me.txtKlic.Size = New System.Drawing.Size(171, 20)
        Me.txtKlic.TabIndex = 4
        '
        'lblPopis
        '
        Me.lblPopis.AutoSize = True
        Me.lblPopis.Location = New System.Drawing.Point(6, 142)
        Me.lblPopis.Name = "lblPopis"
        Me.lblPopis.Size = New System.Drawing.Size(36, 13)
        Me.lblPopis.TabIndex = 5
        Me.lblPopis.Text = "Popis:"
        '
        'txtPopis
        '
        Me.txtPopis.Location = New System.Drawing.Point(43, 139)
        Me.txtPopis.MaxLength = 255
        Me.txtPopis.Multiline = True
        Me.txtPopis.Name = "txtPopis"
        Me.txtPopis.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPopis.Size = New System.Drawing.Size(430, 50)
        Me.txtPopis.TabIndex = 6
        '
        'chkVyzadovatHeslo
        '
        Me.chkVyzadovatHeslo.AutoSize = True
        Me.chkVyzadovatHeslo.Enabled = False
        Me.chkVyzadovatHeslo.Location = New System.Drawing.Point(43, 199)
        Me.chkVyzadovatHeslo.Name = "chkVyzadovatHeslo"
        Me.chkVyzadovatHeslo.Size = New System.Drawing.Size(171, 17)
        Me.chkVyzadovatHeslo.TabIndex = 7
        Me.chkVyzadovatHeslo.Text = "před použitím vyžadovat heslo"
        Me.chkVyzadovatHeslo.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Enabled = False
        Me.Label1.Location = New System.Drawing.Point(6, 225)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Heslo:"
        '
        'txtHeslo1
        '
        Me.txtHeslo1.Enabled = False
        Me.txtHeslo1.Location = New System.Drawing.Point(43, 222)
        Me.txtHeslo1.MaxLength = 15
        Me.txtHeslo1.Name = "txtHeslo1"
        Me.txtHeslo1.Size = New System.Drawing.Size(171, 20)
        Me.txtHeslo1.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Enabled = False
        Me.Label2.Location = New System.Drawing.Point(215, 225)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Potvrzení hesla:"
        '
        'txtHeslo2
        '
        Me.txtHeslo2.Enabled = False
        Me.txtHeslo2.Location = New System.Drawing.Point(302, 222)
        Me.txtHeslo2.MaxLength = 15
        Me.txtHeslo2.Name = "txtHeslo2"
        Me.txtHeslo2.Size = New System.Drawing.Size(171, 20)
        Me.txtHeslo2.TabIndex = 11
        '
        'grbCert
        '
        Me.grbCert.Controls.Add(Me.btnNalistovatZeSouboru)
        Me.grbCert.Controls.Add(Me.lblSubjectName)
        Me.grbCert.Controls.Add(Me.btnVybratCert)
        Me.grbCert.Controls.Add(Me.chkVyzadovatHeslo)
        Me.grbCert.Controls.Add(Me.lblKLic)
        Me.grbCert.Controls.Add(Me.txtPopis)
        Me.grbCert.Controls.Add(Me.txtKlic)
        Me.grbCert.Controls.Add(Me.lblPopis)
        Me.grbCert.Controls.Add(Me.Label1)
        Me.grbCert.Controls.Add(Me.txtHeslo2)
        Me.grbCert.Controls.Add(Me.txtHeslo1)
        Me.grbCert.Controls.Add(Me.Label2)
        Me.grbCert.Location = New System.Drawing.Point(6, 3)
        Me.grbCert.Name = "grbCert"
        Me.grbCert.Size = New System.Drawing.Size(488, 257)
        Me.grbCert.TabIndex = 4
        Me.grbCert.TabStop = False
        '
        'btnNalistovatZeSouboru
        '
        Me.btnNalistovatZeSouboru.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNalistovatZeSouboru.Location = New System.Drawing.Point(261, 17)
        Me.btnNalistovatZeSouboru.Name = "btnNalistovatZeSouboru"
        Me.btnNalistovatZeSouboru.Size = New System.Drawing.Size(212, 34)
        Me.btnNalistovatZeSouboru.TabIndex = 1
        Me.btnNalistovatZeSouboru.Text = "  Nalistovat ze souboru ..."
        Me.btnNalistovatZeSouboru.UseVisualStyleBackColor = True
        '
        'lblSubjectName
        '
        Me.lblSubjectName.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSubjectName.Location = New System.Drawing.Point(40, 59)
        Me.lblSubjectName.Name = "lblSubjectName"
        Me.lblSubjectName.Size = New System.Drawing.Size(433, 33)
        Me.lblSubjectName.TabIndex = 2
        Me.lblSubjectName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnUlozit
        '
        Me.btnUlozit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUlozit.Location = New System.Drawing.Point(286, 264)
        Me.btnUlozit.Name = "btnUlozit"
        Me.btnUlozit.Size = New System.Drawing.Size(101, 28)
        Me.btnUlozit.TabIndex = 1
        Me.btnUlozit.Text = "Uložit"
        Me.btnUlozit.UseVisualStyleBackColor = True
        '
        'btnStorno
        '
        Me.btnStorno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStorno.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnStorno.Location = New System.Drawing.Point(393, 264)
        Me.btnStorno.Name = "btnStorno"
        Me.btnStorno.Size = New System.Drawing.Size(101, 28)
        Me.btnStorno.TabIndex = 2
        Me.btnStorno.Text = "Storno"
        Me.btnStorno.UseVisualStyleBackColor = True
        '
        'btnVymazat
        '
        Me.btnVymazat.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVymazat.Location = New System.Drawing.Point(179, 264)
        Me.btnVymazat.Name = "btnVymazat"
        Me.btnVymazat.Size = New System.Drawing.Size(101, 28)
        Me.btnVymazat.TabIndex = 0
        Me.btnVymazat.Text = "Vymazat"
        Me.btnVymazat.UseVisualStyleBackColor = True
        Me.btnVymazat.Visible = False
        '
        'frmUlozeniCert
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnStorno
        Me.ClientSize = New System.Drawing.Size(499, 295)
        Me.Controls.Add(Me.btnStorno)
        Me.Controls.Add(Me.btnVymazat)
        Me.Controls.Add(Me.btnUlozit)
        Me.Controls.Add(Me.grbCert)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUlozeniCert"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Uložení certifikátu do databáze"
        Me.grbCert.ResumeLayout(False)
        Me.grbCert.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnVybratCert As System.Windows.Forms.Button
    Friend WithEvents lblKLic As System.Windows.Forms.Label
    Friend WithEvents txtKlic As System.Windows.Forms.TextBox
    Friend WithEvents lblPopis As System.Windows.Forms.Label
    Friend WithEvents txtPopis As System.Windows.Forms.TextBox
    Friend WithEvents chkVyzadovatHeslo As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtHeslo1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtHeslo2 As System.Windows.Forms.TextBox
    Friend WithEvents grbCert As System.Windows.Forms.GroupBox
    Friend WithEvents btnUlozit As System.Windows.Forms.Button
    Friend WithEvents btnStorno As System.Windows.Forms.Button
    Friend WithEvents btnVymazat As System.Windows.Forms.Button
    Friend WithEvents lblSubjectName As System.Windows.Forms.Label
    Friend WithEvents btnNalistovatZeSouboru As System.Windows.Forms.Button
End Class
