<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLiveBackgroundSettings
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
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnStorno = New System.Windows.Forms.Button
        Me.grbCara = New System.Windows.Forms.GroupBox
        Me.rbtInfoPanel = New System.Windows.Forms.RadioButton
        Me.rbtPictures = New System.Windows.Forms.RadioButton
        Me.txtPictureFolder = New System.Windows.Forms.TextBox
        Me.nudPictureFrequency = New System.Windows.Forms.NumericUpDown
        Me.btnPictureFolderBrowse = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.grbZobrazovat = New System.Windows.Forms.GroupBox
        Me.cboZpusobZobrazeni = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.pnlBackColor = New System.Windows.Forms.Panel
        Me.lblForeColor = New System.Windows.Forms.Label
        Me.btnSetColor = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.pnlBackColorDef = New System.Windows.Forms.Panel
        Me.btnSetColorDefault = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnSetFontColor = New System.Windows.Forms.Button
        Me.btnSetFontColorDefault = New System.Windows.Forms.Button
        CType(Me.nudPictureFrequency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbZobrazovat.SuspendLayout()
        Me.pnlBackColor.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(271, 270)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 0
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnStorno
        '
        Me.btnStorno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStorno.Location = New System.Drawing.Point(352, 270)
        Me.btnStorno.Name = "btnStorno"
        Me.btnStorno.Size = New System.Drawing.Size(75, 23)
        Me.btnStorno.TabIndex = 1
        Me.btnStorno.Text = "Storno"
        Me.btnStorno.UseVisualStyleBackColor = True
        '
        'grbCara
        '
        Me.grbCara.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbCara.Location = New System.Drawing.Point(6, 260)
        Me.grbCara.Name = "grbCara"
        Me.grbCara.Size = New System.Drawing.Size(420, 4)
        Me.grbCara.TabIndex = 2
        Me.grbCara.TabStop = False
        '
        'rbtInfoPanel
        '
        Me.rbtInfoPanel.AutoSize = True
        Me.rbtInfoPanel.Checked = True
        Me.rbtInfoPanel.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbtInfoPanel.Location = New System.Drawing.Point(13, 24)
        Me.rbtInfoPanel.Name = "rbtInfoPanel"
        Me.rbtInfoPanel.Size = New System.Drawing.Size(162, 22)
        Me.rbtInfoPanel.TabIndex = 4
        Me.rbtInfoPanel.TabStop = True
        Me.rbtInfoPanel.Text = "Základní infopanel"
        Me.rbtInfoPanel.UseVisualStyleBackColor = True
        '
        'rbtPictures
        '
        Me.rbtPictures.AutoSize = True
        Me.rbtPictures.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbtPictures.Location = New System.Drawing.Point(13, 47)
        Me.rbtPictures.Name = "rbtPictures"
        Me.rbtPictures.Size = New System.Drawing.Size(200, 22)
        Me.rbtPictures.TabIndex = 5
        Me.rbtPictures.Text = "Obrázky z vybrané složky:"
        Me.rbtPictures.UseVisualStyleBackColor = True
        '
        'txtPictureFolder
        '
        Me.txtPictureFolder.Location = New System.Drawing.Point(27, 70)
        Me.txtPictureFolder.Name = "txtPictureFolder"
        Me.txtPictureFolder.ReadOnly = True
        Me.txtPictureFolder.Size = New System.Drawing.Size(375, 23)
        Me.txtPictureFolder.TabIndex = 6
        '
        'nudPictureFrequency
        '
        Me.nudPictureFrequency.Location = New System.Drawing.Point(164, 103)
        Me.nudPictureFrequency.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.nudPictureFrequency.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.nudPictureFrequency.Name = "nudPictureFrequency"
        Me.nudPictureFrequency.Size = New System.Drawing.Size(71, 23)
        Me.nudPictureFrequency.TabIndex = 7
        Me.nudPictureFrequency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudPictureFrequency.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'btnPictureFolderBrowse
        '
        Me.btnPictureFolderBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnPictureFolderBrowse.Location = New System.Drawing.Point(327, 44)
        Me.btnPictureFolderBrowse.Name = "btnPictureFolderBrowse"
        Me.btnPictureFolderBrowse.Size = New System.Drawing.Size(75, 23)
        Me.btnPictureFolderBrowse.TabIndex = 8
        Me.btnPictureFolderBrowse.Text = "Na&listovat ..."
        Me.btnPictureFolderBrowse.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(27, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(131, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Střídání obrázku každých"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(241, 105)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 17)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "s"
        '
        'grbZobrazovat
        '
        Me.grbZobrazovat.Controls.Add(Me.cboZpusobZobrazeni)
        Me.grbZobrazovat.Controls.Add(Me.Label4)
        Me.grbZobrazovat.Controls.Add(Me.btnPictureFolderBrowse)
        Me.grbZobrazovat.Controls.Add(Me.Label3)
        Me.grbZobrazovat.Controls.Add(Me.rbtInfoPanel)
        Me.grbZobrazovat.Controls.Add(Me.Label2)
        Me.grbZobrazovat.Controls.Add(Me.rbtPictures)
        Me.grbZobrazovat.Controls.Add(Me.txtPictureFolder)
        Me.grbZobrazovat.Controls.Add(Me.nudPictureFrequency)
        Me.grbZobrazovat.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.grbZobrazovat.Location = New System.Drawing.Point(6, 12)
        Me.grbZobrazovat.Name = "grbZobrazovat"
        Me.grbZobrazovat.Size = New System.Drawing.Size(418, 169)
        Me.grbZobrazovat.TabIndex = 10
        Me.grbZobrazovat.TabStop = False
        Me.grbZobrazovat.Text = "Na aktivní ploše zobrazovat:"
        '
        'cboZpusobZobrazeni
        '
        Me.cboZpusobZobrazeni.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZpusobZobrazeni.FormattingEnabled = True
        Me.cboZpusobZobrazeni.Location = New System.Drawing.Point(132, 132)
        Me.cboZpusobZobrazeni.Name = "cboZpusobZobrazeni"
        Me.cboZpusobZobrazeni.Size = New System.Drawing.Size(121, 24)
        Me.cboZpusobZobrazeni.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label4.Location = New System.Drawing.Point(27, 135)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Způsob zobrazení:"
        '
        'pnlBackColor
        '
        Me.pnlBackColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlBackColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlBackColor.Controls.Add(Me.lblForeColor)
        Me.pnlBackColor.Location = New System.Drawing.Point(126, 191)
        Me.pnlBackColor.Name = "pnlBackColor"
        Me.pnlBackColor.Size = New System.Drawing.Size(91, 50)
        Me.pnlBackColor.TabIndex = 17
        '
        'lblForeColor
        '
        Me.lblForeColor.AutoSize = True
        Me.lblForeColor.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblForeColor.Location = New System.Drawing.Point(10, 15)
        Me.lblForeColor.Name = "lblForeColor"
        Me.lblForeColor.Size = New System.Drawing.Size(67, 18)
        Me.lblForeColor.TabIndex = 0
        Me.lblForeColor.Text = "Abcdefg"
        '
        'btnSetColor
        '
        Me.btnSetColor.Location = New System.Drawing.Point(223, 189)
        Me.btnSetColor.Name = "btnSetColor"
        Me.btnSetColor.Size = New System.Drawing.Size(75, 23)
        Me.btnSetColor.TabIndex = 18
        Me.btnSetColor.Text = " Vy&brat ..."
        Me.btnSetColor.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 193)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(108, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Barva pozadí plochy:"
        '
        'pnlBackColorDef
        '
        Me.pnlBackColorDef.BackColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlBackColorDef.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlBackColorDef.Location = New System.Drawing.Point(386, 187)
        Me.pnlBackColorDef.Name = "pnlBackColorDef"
        Me.pnlBackColorDef.Size = New System.Drawing.Size(25, 19)
        Me.pnlBackColorDef.TabIndex = 17
        Me.pnlBackColorDef.Visible = False
        '
        'btnSetColorDefault
        '
        Me.btnSetColorDefault.Location = New System.Drawing.Point(304, 189)
        Me.btnSetColorDefault.Name = "btnSetColorDefault"
        Me.btnSetColorDefault.Size = New System.Drawing.Size(75, 23)
        Me.btnSetColorDefault.TabIndex = 18
        Me.btnSetColorDefault.Text = "Výchozí"
        Me.btnSetColorDefault.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 222)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Barva písma:"
        '
        'btnSetFontColor
        '
        Me.btnSetFontColor.Location = New System.Drawing.Point(223, 218)
        Me.btnSetFontColor.Name = "btnSetFontColor"
        Me.btnSetFontColor.Size = New System.Drawing.Size(75, 23)
        Me.btnSetFontColor.TabIndex = 18
        Me.btnSetFontColor.Text = " Vy&brat ..."
        Me.btnSetFontColor.UseVisualStyleBackColor = True
        '
        'btnSetFontColorDefault
        '
        Me.btnSetFontColorDefault.Location = New System.Drawing.Point(304, 218)
        Me.btnSetFontColorDefault.Name = "btnSetFontColorDefault"
        Me.btnSetFontColorDefault.Size = New System.Drawing.Size(75, 23)
        Me.btnSetFontColorDefault.TabIndex = 18
        Me.btnSetFontColorDefault.Text = "Výchozí"
        Me.btnSetFontColorDefault.UseVisualStyleBackColor = True
        '
        'frmLiveBackgroundSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(431, 299)
        Me.Controls.Add(Me.btnSetFontColorDefault)
        Me.Controls.Add(Me.btnSetColorDefault)
        Me.Controls.Add(Me.pnlBackColorDef)
        Me.Controls.Add(Me.btnSetFontColor)
        Me.Controls.Add(Me.pnlBackColor)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnSetColor)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.grbZobrazovat)
        Me.Controls.Add(Me.grbCara)
        Me.Controls.Add(Me.btnStorno)
        Me.Controls.Add(Me.btnOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmLiveBackgroundSettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nastavení Aktivní plochy"
        CType(Me.nudPictureFrequency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbZobrazovat.ResumeLayout(False)
        Me.grbZobrazovat.PerformLayout()
        Me.pnlBackColor.ResumeLayout(False)
        Me.pnlBackColor.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnStorno As System.Windows.Forms.Button
    Friend WithEvents grbCara As System.Windows.Forms.GroupBox
    Friend WithEvents rbtInfoPanel As System.Windows.Forms.RadioButton
    Friend WithEvents rbtPictures As System.Windows.Forms.RadioButton
    Friend WithEvents txtPictureFolder As System.Windows.Forms.TextBox
    Friend WithEvents nudPictureFrequency As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnPictureFolderBrowse As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents grbZobrazovat As System.Windows.Forms.GroupBox
    Friend WithEvents pnlBackColor As System.Windows.Forms.Panel
    Friend WithEvents btnSetColor As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents pnlBackColorDef As System.Windows.Forms.Panel
    Friend WithEvents btnSetColorDefault As System.Windows.Forms.Button
    Friend WithEvents cboZpusobZobrazeni As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblForeColor As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSetFontColor As System.Windows.Forms.Button
    Friend WithEvents btnSetFontColorDefault As System.Windows.Forms.Button
End Class
