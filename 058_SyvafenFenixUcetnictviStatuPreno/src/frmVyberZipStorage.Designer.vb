<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVyberZipStorage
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
        Me.btnStorno = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtHeslo = New System.Windows.Forms.TextBox()
        Me.lblHeslo = New System.Windows.Forms.Label()
        Me.txtCesta = New System.Windows.Forms.TextBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.lblCesta = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.picObrazek = New System.Windows.Forms.PictureBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblDbDescription = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.picObrazek, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnStorno
        '
        Me.btnStorno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStorno.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnStorno.Location = New System.Drawing.Point(467, 176)
        Me.btnStorno.Name = "btnStorno"
        Me.btnStorno.Size = New System.Drawing.Size(85, 23)
        Me.btnStorno.TabIndex = 2
        Me.btnStorno.Text = "Storno"
        Me.btnStorno.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(376, 176)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(85, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'txtHeslo
        '
        Me.txtHeslo.Location = New System.Drawing.Point(12, 139)
        Me.txtHeslo.MaxLength = 25
        Me.txtHeslo.Name = "txtHeslo"
        Me.txtHeslo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtHeslo.Size = New System.Drawing.Size(164, 20)
        Me.txtHeslo.TabIndex = 5
        '
        'lblHeslo
        '
        Me.lblHeslo.AutoSize = True
        Me.lblHeslo.Location = New System.Drawing.Point(12, 123)
        Me.lblHeslo.Name = "lblHeslo"
        Me.lblHeslo.Size = New System.Drawing.Size(104, 13)
        Me.lblHeslo.TabIndex = 4
        Me.lblHeslo.Text = "Heslo k ZIP-archivu:"
        '
        'txtCesta
        '
        Me.txtCesta.Location = New System.Drawing.Point(12, 91)
        Me.txtCesta.Name = "txtCesta"
        Me.txtCesta.ReadOnly = True
        Me.txtCesta.Size = New System.Drawing.Size(443, 20)
        Me.txtCesta.TabIndex = 2
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(461, 89)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowse.TabIndex = 3
        Me.btnBrowse.Text = "&Nalistovat ..."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'lblCesta
        '
        Me.lblCesta.AutoSize = True
        Me.lblCesta.Location = New System.Drawing.Point(12, 75)
        Me.lblCesta.Name = "lblCesta"
        Me.lblCesta.Size = New System.Drawing.Size(241, 13)
        Me.lblCesta.TabIndex = 1
        Me.lblCesta.Text = "Cesta k ZIP-archivu ""PersonalCodesStorage.zip"":"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.picObrazek)
        Me.GroupBox1.Controls.Add(Me.lblDescription)
        Me.GroupBox1.Controls.Add(Me.btnBrowse)
        Me.GroupBox1.Controls.Add(Me.txtHeslo)
        Me.GroupBox1.Controls.Add(Me.txtCesta)
        Me.GroupBox1.Controls.Add(Me.lblHeslo)
        Me.GroupBox1.Controls.Add(Me.lblCesta)
        Me.GroupBox1.Controls.Add(Me.lblDbDescription)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(549, 168)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'picObrazek
        '
        Me.picObrazek.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picObrazek.Image = My.Resources.Resources.ProtectFormHS
        Me.picObrazek.Location = New System.Drawing.Point(12, 10)
        Me.picObrazek.Name = "picObrazek"
        Me.picObrazek.Size = New System.Drawing.Size(55, 50)
        Me.picObrazek.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picObrazek.TabIndex = 6
        Me.picObrazek.TabStop = False
        '
        'lblDescription
        '
        Me.lblDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDescription.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDescription.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblDescription.Location = New System.Drawing.Point(88, 16)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Padding = New System.Windows.Forms.Padding(3)
        Me.lblDescription.Size = New System.Drawing.Size(448, 36)
        Me.lblDescription.TabIndex = 0
        Me.lblDescription.Text = "Zadejte cestu a heslo k souboru PersonalCodesStorage.zip, ve kterém jsou uloženy v" & _
            "aše osobní přístupové kódy pro komunikaci s CSÚIS"
        '
        'lblDbDescription
        '
        Me.lblDbDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDbDescription.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDbDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDbDescription.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblDbDescription.Location = New System.Drawing.Point(12, 69)
        Me.lblDbDescription.Name = "lblDbDescription"
        Me.lblDbDescription.Padding = New System.Windows.Forms.Padding(3)
        Me.lblDbDescription.Size = New System.Drawing.Size(524, 46)
        Me.lblDbDescription.TabIndex = 7
        Me.lblDbDescription.Text = "Osobn" & ChrW(237) & " p" & ChrW(345) & "ístupové údaje pro komunikaci s CS" & ChrW(218) & "IS pro zodpov" & ChrW(283) & "dnou osobu ""####""" & _
            "  jsou v zašifrované podobě uloženy v databázi."
        Me.lblDbDescription.Visible = False
        '
        'frmVyberZipStorage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnStorno
        Me.ClientSize = New System.Drawing.Size(559, 205)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnStorno)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVyberZipStorage"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Výběr cesty k přístupovým údajům"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.picObrazek, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnStorno As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents txtHeslo As System.Windows.Forms.TextBox
    Friend WithEvents lblHeslo As System.Windows.Forms.Label
    Friend WithEvents txtCesta As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents lblCesta As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents picObrazek As System.Windows.Forms.PictureBox
    Friend WithEvents lblDbDescription As System.Windows.Forms.Label
End Class
