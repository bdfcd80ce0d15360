<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmailZipConfig
    Inherits System.Windows.Forms.Form

    'Form esp. přepisuje metodu Dispose pro uvolnění prostředků. Je-li formulář překryt v návrháři tříd, vyžaduje se dále uvedená zásuvka.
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

    'Vyžadováno návrhářem formulářů systému Windows
    Private components As System.ComponentModel.IContainer

    'POZNÁMKA: Následující postup je vyžadován návrhářem formulářů systému Windows
    'Lze jej upravovat pomocí návrháře formulářů systému Windows. 
    'Neupravujte jej v editoru kódu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grbZipConfigVykaz = New System.Windows.Forms.GroupBox
        Me.grbCara = New System.Windows.Forms.GroupBox
        Me.chkZipFileVykaz = New System.Windows.Forms.CheckBox
        Me.txtZipConfigFileNameVykaz = New System.Windows.Forms.TextBox
        Me.lblZipConfigFileNameVykaz = New System.Windows.Forms.Label
        Me.rbtZipConfigVykaz_N = New System.Windows.Forms.RadioButton
        Me.rbtZipConfigVykaz_1 = New System.Windows.Forms.RadioButton
        Me.chkZipEmailVykaz = New System.Windows.Forms.CheckBox
        Me.grbZipConfigPRI = New System.Windows.Forms.GroupBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkZipFilePRI = New System.Windows.Forms.CheckBox
        Me.txtZipConfigFileNamePRI = New System.Windows.Forms.TextBox
        Me.lblZipConfigFileNamePRI = New System.Windows.Forms.Label
        Me.rbtZipConfigPRI_N = New System.Windows.Forms.RadioButton
        Me.rbtZipConfigPRI_1 = New System.Windows.Forms.RadioButton
        Me.chkZipEmailPRI = New System.Windows.Forms.CheckBox
        Me.grbZipConfigJASU = New System.Windows.Forms.GroupBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkZipFileJASU = New System.Windows.Forms.CheckBox
        Me.txtZipConfigFileNameJASU = New System.Windows.Forms.TextBox
        Me.lblZipConfigFileNameJASU = New System.Windows.Forms.Label
        Me.rbtZipConfigJASU_N = New System.Windows.Forms.RadioButton
        Me.rbtZipConfigJASU_1 = New System.Windows.Forms.RadioButton
        Me.chkZipEmailJASU = New System.Windows.Forms.CheckBox
        Me.btnStorno = New System.Windows.Forms.Button
        Me.btnPouzit = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.grbZipConfigVykaz.SuspendLayout()
        Me.grbZipConfigPRI.SuspendLayout()
        Me.grbZipConfigJASU.SuspendLayout()
        Me.SuspendLayout()
        '
        'grbZipConfigVykaz
        '
        Me.grbZipConfigVykaz.Controls.Add(Me.grbCara)
        Me.grbZipConfigVykaz.Controls.Add(Me.chkZipFileVykaz)
        Me.grbZipConfigVykaz.Controls.Add(Me.txtZipConfigFileNameVykaz)
        Me.grbZipConfigVykaz.Controls.Add(Me.lblZipConfigFileNameVykaz)
        Me.grbZipConfigVykaz.Controls.Add(Me.rbtZipConfigVykaz_N)
        Me.grbZipConfigVykaz.Controls.Add(Me.rbtZipConfigVykaz_1)
        Me.grbZipConfigVykaz.Controls.Add(Me.chkZipEmailVykaz)
        Me.grbZipConfigVykaz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.grbZipConfigVykaz.Location = New System.Drawing.Point(12, 12)
        Me.grbZipConfigVykaz.Name = "grbZipConfigVykaz"
        Me.grbZipConfigVykaz.Size = New System.Drawing.Size(640, 72)
        Me.grbZipConfigVykaz.TabIndex = 0
        Me.grbZipConfigVykaz.TabStop = False
        Me.grbZipConfigVykaz.Text = "Sestavení XML výkazů a pomocných konsolidačních záznamů"
        '
        'grbCara
        '
        Me.grbCara.Location = New System.Drawing.Point(204, 15)
        Me.grbCara.Name = "grbCara"
        Me.grbCara.Size = New System.Drawing.Size(2, 45)
        Me.grbCara.TabIndex = 6
        Me.grbCara.TabStop = False
        '
        'chkZipFileVykaz
        '
        Me.chkZipFileVykaz.AutoSize = True
        Me.chkZipFileVykaz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkZipFileVykaz.Location = New System.Drawing.Point(17, 45)
        Me.chkZipFileVykaz.Name = "chkZipFileVykaz"
        Me.chkZipFileVykaz.Size = New System.Drawing.Size(176, 17)
        Me.chkZipFileVykaz.TabIndex = 5
        Me.chkZipFileVykaz.Text = "Ukládat soubory do ZIP archivu"
        Me.chkZipFileVykaz.UseVisualStyleBackColor = True
        '
        'txtZipConfigFileNameVykaz
        '
        Me.txtZipConfigFileNameVykaz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtZipConfigFileNameVykaz.Location = New System.Drawing.Point(415, 42)
        Me.txtZipConfigFileNameVykaz.Name = "txtZipConfigFileNameVykaz"
        Me.txtZipConfigFileNameVykaz.Size = New System.Drawing.Size(211, 20)
        Me.txtZipConfigFileNameVykaz.TabIndex = 4
        '
        'lblZipConfigFileNameVykaz
        '
        Me.lblZipConfigFileNameVykaz.AutoSize = True
        Me.lblZipConfigFileNameVykaz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblZipConfigFileNameVykaz.Location = New System.Drawing.Point(412, 23)
        Me.lblZipConfigFileNameVykaz.Name = "lblZipConfigFileNameVykaz"
        Me.lblZipConfigFileNameVykaz.Size = New System.Drawing.Size(120, 13)
        Me.lblZipConfigFileNameVykaz.TabIndex = 3
        Me.lblZipConfigFileNameVykaz.Text = "Název souboru archivu:"
        '
        'rbtZipConfigVykaz_N
        '
        Me.rbtZipConfigVykaz_N.AutoSize = True
        Me.rbtZipConfigVykaz_N.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbtZipConfigVykaz_N.Location = New System.Drawing.Point(222, 44)
        Me.rbtZipConfigVykaz_N.Name = "rbtZipConfigVykaz_N"
        Me.rbtZipConfigVykaz_N.Size = New System.Drawing.Size(187, 17)
        Me.rbtZipConfigVykaz_N.TabIndex = 2
        Me.rbtZipConfigVykaz_N.TabStop = True
        Me.rbtZipConfigVykaz_N.Text = "Jeden archiv pro všechny soubory"
        Me.rbtZipConfigVykaz_N.UseVisualStyleBackColor = True
        '
        'rbtZipConfigVykaz_1
        '
        Me.rbtZipConfigVykaz_1.AutoSize = True
        Me.rbtZipConfigVykaz_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbtZipConfigVykaz_1.Location = New System.Drawing.Point(222, 21)
        Me.rbtZipConfigVykaz_1.Name = "rbtZipConfigVykaz_1"
        Me.rbtZipConfigVykaz_1.Size = New System.Drawing.Size(120, 17)
        Me.rbtZipConfigVykaz_1.TabIndex = 1
        Me.rbtZipConfigVykaz_1.TabStop = True
        Me.rbtZipConfigVykaz_1.Text = "Každý soubor zvlášť"
        Me.rbtZipConfigVykaz_1.UseVisualStyleBackColor = True
        '
        'chkZipEmailVykaz
        '
        Me.chkZipEmailVykaz.AutoSize = True
        Me.chkZipEmailVykaz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkZipEmailVykaz.Location = New System.Drawing.Point(17, 22)
        Me.chkZipEmailVykaz.Name = "chkZipEmailVykaz"
        Me.chkZipEmailVykaz.Size = New System.Drawing.Size(169, 17)
        Me.chkZipEmailVykaz.TabIndex = 0
        Me.chkZipEmailVykaz.Text = "Přílohy e-mailu do ZIP archivu"
        Me.chkZipEmailVykaz.UseVisualStyleBackColor = True
        '
        'grbZipConfigPRI
        '
        Me.grbZipConfigPRI.Controls.Add(Me.GroupBox1)
        Me.grbZipConfigPRI.Controls.Add(Me.chkZipFilePRI)
        Me.grbZipConfigPRI.Controls.Add(Me.txtZipConfigFileNamePRI)
        Me.grbZipConfigPRI.Controls.Add(Me.lblZipConfigFileNamePRI)
        Me.grbZipConfigPRI.Controls.Add(Me.rbtZipConfigPRI_N)
        Me.grbZipConfigPRI.Controls.Add(Me.rbtZipConfigPRI_1)
        Me.grbZipConfigPRI.Controls.Add(Me.chkZipEmailPRI)
        Me.grbZipConfigPRI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.grbZipConfigPRI.Location = New System.Drawing.Point(12, 90)
        Me.grbZipConfigPRI.Name = "grbZipConfigPRI"
        Me.grbZipConfigPRI.Size = New System.Drawing.Size(640, 72)
        Me.grbZipConfigPRI.TabIndex = 1
        Me.grbZipConfigPRI.TabStop = False
        Me.grbZipConfigPRI.Text = "Výstup obratů a textů přílohy"
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(204, 15)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(2, 45)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        '
        'chkZipFilePRI
        '
        Me.chkZipFilePRI.AutoSize = True
        Me.chkZipFilePRI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkZipFilePRI.Location = New System.Drawing.Point(17, 45)
        Me.chkZipFilePRI.Name = "chkZipFilePRI"
        Me.chkZipFilePRI.Size = New System.Drawing.Size(176, 17)
        Me.chkZipFilePRI.TabIndex = 5
        Me.chkZipFilePRI.Text = "Ukládat soubory do ZIP archivu"
        Me.chkZipFilePRI.UseVisualStyleBackColor = True
        '
        'txtZipConfigFileNamePRI
        '
        Me.txtZipConfigFileNamePRI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtZipConfigFileNamePRI.Location = New System.Drawing.Point(415, 42)
        Me.txtZipConfigFileNamePRI.Name = "txtZipConfigFileNamePRI"
        Me.txtZipConfigFileNamePRI.Size = New System.Drawing.Size(211, 20)
        Me.txtZipConfigFileNamePRI.TabIndex = 4
        '
        'lblZipConfigFileNamePRI
        '
        Me.lblZipConfigFileNamePRI.AutoSize = True
        Me.lblZipConfigFileNamePRI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblZipConfigFileNamePRI.Location = New System.Drawing.Point(412, 25)
        Me.lblZipConfigFileNamePRI.Name = "lblZipConfigFileNamePRI"
        Me.lblZipConfigFileNamePRI.Size = New System.Drawing.Size(120, 13)
        Me.lblZipConfigFileNamePRI.TabIndex = 3
        Me.lblZipConfigFileNamePRI.Text = "Název souboru archivu:"
        '
        'rbtZipConfigPRI_N
        '
        Me.rbtZipConfigPRI_N.AutoSize = True
        Me.rbtZipConfigPRI_N.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbtZipConfigPRI_N.Location = New System.Drawing.Point(222, 44)
        Me.rbtZipConfigPRI_N.Name = "rbtZipConfigPRI_N"
        Me.rbtZipConfigPRI_N.Size = New System.Drawing.Size(187, 17)
        Me.rbtZipConfigPRI_N.TabIndex = 2
        Me.rbtZipConfigPRI_N.TabStop = True
        Me.rbtZipConfigPRI_N.Text = "Jeden archiv pro všechny soubory"
        Me.rbtZipConfigPRI_N.UseVisualStyleBackColor = True
        '
        'rbtZipConfigPRI_1
        '
        Me.rbtZipConfigPRI_1.AutoSize = True
        Me.rbtZipConfigPRI_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbtZipConfigPRI_1.Location = New System.Drawing.Point(222, 21)
        Me.rbtZipConfigPRI_1.Name = "rbtZipConfigPRI_1"
        Me.rbtZipConfigPRI_1.Size = New System.Drawing.Size(120, 17)
        Me.rbtZipConfigPRI_1.TabIndex = 1
        Me.rbtZipConfigPRI_1.TabStop = True
        Me.rbtZipConfigPRI_1.Text = "Každý soubor zvlášť"
        Me.rbtZipConfigPRI_1.UseVisualStyleBackColor = True
        '
        'chkZipEmailPRI
        '
        Me.chkZipEmailPRI.AutoSize = True
        Me.chkZipEmailPRI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkZipEmailPRI.Location = New System.Drawing.Point(17, 22)
        Me.chkZipEmailPRI.Name = "chkZipEmailPRI"
        Me.chkZipEmailPRI.Size = New System.Drawing.Size(169, 17)
        Me.chkZipEmailPRI.TabIndex = 0
        Me.chkZipEmailPRI.Text = "Přílohy e-mailu do ZIP archivu"
        Me.chkZipEmailPRI.UseVisualStyleBackColor = True
        '
        'grbZipConfigJASU
        '
        Me.grbZipConfigJASU.Controls.Add(Me.GroupBox2)
        Me.grbZipConfigJASU.Controls.Add(Me.chkZipFileJASU)
        Me.grbZipConfigJASU.Controls.Add(Me.txtZipConfigFileNameJASU)
        Me.grbZipConfigJASU.Controls.Add(Me.lblZipConfigFileNameJASU)
        Me.grbZipConfigJASU.Controls.Add(Me.rbtZipConfigJASU_N)
        Me.grbZipConfigJASU.Controls.Add(Me.rbtZipConfigJASU_1)
        Me.grbZipConfigJASU.Controls.Add(Me.chkZipEmailJASU)
        Me.grbZipConfigJASU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.grbZipConfigJASU.Location = New System.Drawing.Point(12, 168)
        Me.grbZipConfigJASU.Name = "grbZipConfigJASU"
        Me.grbZipConfigJASU.Size = New System.Drawing.Size(640, 72)
        Me.grbZipConfigJASU.TabIndex = 2
        Me.grbZipConfigJASU.TabStop = False
        Me.grbZipConfigJASU.Text = "Soubory pro výstup speciálních výkazů"
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(204, 15)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(2, 45)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        '
        'chkZipFileJASU
        '
        Me.chkZipFileJASU.AutoSize = True
        Me.chkZipFileJASU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkZipFileJASU.Location = New System.Drawing.Point(17, 45)
        Me.chkZipFileJASU.Name = "chkZipFileJASU"
        Me.chkZipFileJASU.Size = New System.Drawing.Size(176, 17)
        Me.chkZipFileJASU.TabIndex = 5
        Me.chkZipFileJASU.Text = "Ukládat soubory do ZIP archivu"
        Me.chkZipFileJASU.UseVisualStyleBackColor = True
        '
        'txtZipConfigFileNameJASU
        '
        Me.txtZipConfigFileNameJASU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtZipConfigFileNameJASU.Location = New System.Drawing.Point(415, 42)
        Me.txtZipConfigFileNameJASU.Name = "txtZipConfigFileNameJASU"
        Me.txtZipConfigFileNameJASU.Size = New System.Drawing.Size(211, 20)
        Me.txtZipConfigFileNameJASU.TabIndex = 4
        '
        'lblZipConfigFileNameJASU
        '
        Me.lblZipConfigFileNameJASU.AutoSize = True
        Me.lblZipConfigFileNameJASU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblZipConfigFileNameJASU.Location = New System.Drawing.Point(412, 25)
        Me.lblZipConfigFileNameJASU.Name = "lblZipConfigFileNameJASU"
        Me.lblZipConfigFileNameJASU.Size = New System.Drawing.Size(120, 13)
        Me.lblZipConfigFileNameJASU.TabIndex = 3
        Me.lblZipConfigFileNameJASU.Text = "Název souboru archivu:"
        '
        'rbtZipConfigJASU_N
        '
        Me.rbtZipConfigJASU_N.AutoSize = True
        Me.rbtZipConfigJASU_N.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbtZipConfigJASU_N.Location = New System.Drawing.Point(222, 44)
        Me.rbtZipConfigJASU_N.Name = "rbtZipConfigJASU_N"
        Me.rbtZipConfigJASU_N.Size = New System.Drawing.Size(187, 17)
        Me.rbtZipConfigJASU_N.TabIndex = 2
        Me.rbtZipConfigJASU_N.TabStop = True
        Me.rbtZipConfigJASU_N.Text = "Jeden archiv pro všechny soubory"
        Me.rbtZipConfigJASU_N.UseVisualStyleBackColor = True
        '
        'rbtZipConfigJASU_1
        '
        Me.rbtZipConfigJASU_1.AutoSize = True
        Me.rbtZipConfigJASU_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbtZipConfigJASU_1.Location = New System.Drawing.Point(222, 21)
        Me.rbtZipConfigJASU_1.Name = "rbtZipConfigJASU_1"
        Me.rbtZipConfigJASU_1.Size = New System.Drawing.Size(120, 17)
        Me.rbtZipConfigJASU_1.TabIndex = 1
        Me.rbtZipConfigJASU_1.TabStop = True
        Me.rbtZipConfigJASU_1.Text = "Každý soubor zvlášť"
        Me.rbtZipConfigJASU_1.UseVisualStyleBackColor = True
        '
        'chkZipEmailJASU
        '
        Me.chkZipEmailJASU.AutoSize = True
        Me.chkZipEmailJASU.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.chkZipEmailJASU.Location = New System.Drawing.Point(17, 22)
        Me.chkZipEmailJASU.Name = "chkZipEmailJASU"
        Me.chkZipEmailJASU.Size = New System.Drawing.Size(169, 17)
        Me.chkZipEmailJASU.TabIndex = 0
        Me.chkZipEmailJASU.Text = "Přílohy e-mailu do ZIP archivu"
        Me.chkZipEmailJASU.UseVisualStyleBackColor = True
        '
        'btnStorno
        '
        Me.btnStorno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStorno.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnStorno.Location = New System.Drawing.Point(565, 266)
        Me.btnStorno.Name = "btnStorno"
        Me.btnStorno.Size = New System.Drawing.Size(85, 28)
        Me.btnStorno.TabIndex = 6
        Me.btnStorno.Text = "Storno"
        Me.btnStorno.UseVisualStyleBackColor = True
        '
        'btnPouzit
        '
        Me.btnPouzit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPouzit.Location = New System.Drawing.Point(474, 266)
        Me.btnPouzit.Name = "btnPouzit"
        Me.btnPouzit.Size = New System.Drawing.Size(85, 28)
        Me.btnPouzit.TabIndex = 5
        Me.btnPouzit.Text = "Použít"
        Me.btnPouzit.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Location = New System.Drawing.Point(383, 266)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(85, 28)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'frmEmailZipConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(662, 306)
        Me.Controls.Add(Me.btnStorno)
        Me.Controls.Add(Me.btnPouzit)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.grbZipConfigJASU)
        Me.Controls.Add(Me.grbZipConfigPRI)
        Me.Controls.Add(Me.grbZipConfigVykaz)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEmailZipConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nastavení pro ukládání souborů do ZIP archivu"
        Me.grbZipConfigVykaz.ResumeLayout(False)
        Me.grbZipConfigVykaz.PerformLayout()
        Me.grbZipConfigPRI.ResumeLayout(False)
        Me.grbZipConfigPRI.PerformLayout()
        Me.grbZipConfigJASU.ResumeLayout(False)
        Me.grbZipConfigJASU.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grbZipConfigVykaz As System.Windows.Forms.GroupBox
    Friend WithEvents txtZipConfigFileNameVykaz As System.Windows.Forms.TextBox
    Friend WithEvents lblZipConfigFileNameVykaz As System.Windows.Forms.Label
    Friend WithEvents rbtZipConfigVykaz_N As System.Windows.Forms.RadioButton
    Friend WithEvents rbtZipConfigVykaz_1 As System.Windows.Forms.RadioButton
    Friend WithEvents chkZipEmailVykaz As System.Windows.Forms.CheckBox
    Friend WithEvents grbZipConfigPRI As System.Windows.Forms.GroupBox
    Friend WithEvents txtZipConfigFileNamePRI As System.Windows.Forms.TextBox
    Friend WithEvents lblZipConfigFileNamePRI As System.Windows.Forms.Label
    Friend WithEvents rbtZipConfigPRI_N As System.Windows.Forms.RadioButton
    Friend WithEvents rbtZipConfigPRI_1 As System.Windows.Forms.RadioButton
    Friend WithEvents chkZipEmailPRI As System.Windows.Forms.CheckBox
    Friend WithEvents grbZipConfigJASU As System.Windows.Forms.GroupBox
    Friend WithEvents txtZipConfigFileNameJASU As System.Windows.Forms.TextBox
    Friend WithEvents lblZipConfigFileNameJASU As System.Windows.Forms.Label
    Friend WithEvents rbtZipConfigJASU_N As System.Windows.Forms.RadioButton
    Friend WithEvents rbtZipConfigJASU_1 As System.Windows.Forms.RadioButton
    Friend WithEvents chkZipEmailJASU As System.Windows.Forms.CheckBox
    Friend WithEvents btnStorno As System.Windows.Forms.Button
    Friend WithEvents btnPouzit As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents chkZipFileVykaz As System.Windows.Forms.CheckBox
    Friend WithEvents chkZipFilePRI As System.Windows.Forms.CheckBox
    Friend WithEvents chkZipFileJASU As System.Windows.Forms.CheckBox
    Friend WithEvents grbCara As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
End Class
