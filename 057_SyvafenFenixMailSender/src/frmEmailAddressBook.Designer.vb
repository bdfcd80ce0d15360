<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmailAddressBook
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmailAddressBook))
        Me.lstEmaily = New System.Windows.Forms.ListBox
        Me.txtNewEmail = New System.Windows.Forms.TextBox
        Me.txtSearchEmail = New System.Windows.Forms.TextBox
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ttpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnKomu = New System.Windows.Forms.Button
        Me.btnSkryta = New System.Windows.Forms.Button
        Me.txtTo = New System.Windows.Forms.TextBox
        Me.btnKopie = New System.Windows.Forms.Button
        Me.txtCc = New System.Windows.Forms.TextBox
        Me.txtBc = New System.Windows.Forms.TextBox
        Me.grbCara = New System.Windows.Forms.GroupBox
        Me.SuspendLayout()
        '
        'lstEmaily
        '
        Me.lstEmaily.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lstEmaily.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lstEmaily.FormattingEnabled = True
        Me.lstEmaily.ItemHeight = 14
        Me.lstEmaily.Location = New System.Drawing.Point(108, 39)
        Me.lstEmaily.Name = "lstEmaily"
        Me.lstEmaily.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstEmaily.Size = New System.Drawing.Size(351, 298)
        Me.lstEmaily.Sorted = True
        Me.lstEmaily.TabIndex = 3
        Me.ttpToolTip.SetToolTip(Me.lstEmaily, "Seznam dříve použitých adresátů")
        '
        'txtNewEmail
        '
        Me.txtNewEmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtNewEmail.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtNewEmail.Location = New System.Drawing.Point(108, 13)
        Me.txtNewEmail.Name = "txtNewEmail"
        Me.txtNewEmail.Size = New System.Drawing.Size(351, 22)
        Me.txtNewEmail.TabIndex = 1
        Me.ttpToolTip.SetToolTip(Me.txtNewEmail, "vložení nového adresáta e-mailu")
        '
        'txtSearchEmail
        '
        Me.txtSearchEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearchEmail.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.txtSearchEmail.Location = New System.Drawing.Point(108, 345)
        Me.txtSearchEmail.Name = "txtSearchEmail"
        Me.txtSearchEmail.Size = New System.Drawing.Size(351, 22)
        Me.txtSearchEmail.TabIndex = 5
        Me.ttpToolTip.SetToolTip(Me.txtSearchEmail, "Vyhledání e-mailu v seznamu použitých")
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(303, 480)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 6
        Me.btnOk.Text = "&OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(384, 480)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Storno"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 348)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Vy&hledat e-mail:"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "&Použité e-maily:"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "&E-mail:"
        '
        'ttpToolTip
        '
        Me.ttpToolTip.IsBalloon = True
        '
        'btnKomu
        '
        Me.btnKomu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnKomu.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnKomu.Location = New System.Drawing.Point(44, 385)
        Me.btnKomu.Name = "btnKomu"
        Me.btnKomu.Size = New System.Drawing.Size(58, 23)
        Me.btnKomu.TabIndex = 16
        Me.btnKomu.Text = "Kom&u:"
        Me.btnKomu.UseVisualStyleBackColor = True
        '
        'btnSkryta
        '
        Me.btnSkryta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSkryta.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnSkryta.Location = New System.Drawing.Point(44, 448)
        Me.btnSkryta.Name = "btnSkryta"
        Me.btnSkryta.Size = New System.Drawing.Size(58, 23)
        Me.btnSkryta.TabIndex = 20
        Me.btnSkryta.Text = "Skry&tá:"
        Me.btnSkryta.UseVisualStyleBackColor = True
        '
        'txtTo
        '
        Me.txtTo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTo.Location = New System.Drawing.Point(108, 386)
        Me.txtTo.Name = "txtTo"
        Me.txtTo.Size = New System.Drawing.Size(351, 22)
        Me.txtTo.TabIndex = 17
        '
        'btnKopie
        '
        Me.btnKopie.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnKopie.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnKopie.Location = New System.Drawing.Point(44, 417)
        Me.btnKopie.Name = "btnKopie"
        Me.btnKopie.Size = New System.Drawing.Size(58, 23)
        Me.btnKopie.TabIndex = 18
        Me.btnKopie.Text = "Kopi&e:"
        Me.btnKopie.UseVisualStyleBackColor = True
        '
        'txtCc
        '
        Me.txtCc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCc.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtCc.Location = New System.Drawing.Point(108, 418)
        Me.txtCc.Name = "txtCc"
        Me.txtCc.Size = New System.Drawing.Size(351, 22)
        Me.txtCc.TabIndex = 19
        '
        'txtBc
        '
        Me.txtBc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBc.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtBc.Location = New System.Drawing.Point(108, 448)
        Me.txtBc.Name = "txtBc"
        Me.txtBc.Size = New System.Drawing.Size(351, 22)
        Me.txtBc.TabIndex = 21
        '
        'grbCara
        '
        Me.grbCara.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbCara.Location = New System.Drawing.Point(15, 373)
        Me.grbCara.Name = "grbCara"
        Me.grbCara.Size = New System.Drawing.Size(441, 4)
        Me.grbCara.TabIndex = 22
        Me.grbCara.TabStop = False
        '
        'frmEmailAddressBook
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(467, 509)
        Me.Controls.Add(Me.grbCara)
        Me.Controls.Add(Me.btnKomu)
        Me.Controls.Add(Me.btnSkryta)
        Me.Controls.Add(Me.txtTo)
        Me.Controls.Add(Me.btnKopie)
        Me.Controls.Add(Me.txtCc)
        Me.Controls.Add(Me.txtBc)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.txtSearchEmail)
        Me.Controls.Add(Me.txtNewEmail)
        Me.Controls.Add(Me.lstEmaily)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEmailAddressBook"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Seznam použitých e-mailů"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstEmaily As System.Windows.Forms.ListBox
    Friend WithEvents txtNewEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtSearchEmail As System.Windows.Forms.TextBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ttpToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents btnKomu As System.Windows.Forms.Button
    Friend WithEvents btnSkryta As System.Windows.Forms.Button
    Friend WithEvents txtTo As System.Windows.Forms.TextBox
    Friend WithEvents btnKopie As System.Windows.Forms.Button
    Friend WithEvents txtCc As System.Windows.Forms.TextBox
    Friend WithEvents txtBc As System.Windows.Forms.TextBox
    Friend WithEvents grbCara As System.Windows.Forms.GroupBox
End Class
