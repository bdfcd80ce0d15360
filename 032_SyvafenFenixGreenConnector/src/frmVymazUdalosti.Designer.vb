<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVymazUdalosti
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
        Me.grbCara = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.rbtVymazAll = New System.Windows.Forms.RadioButton()
        Me.rbtVymazDen = New System.Windows.Forms.RadioButton()
        Me.rbtVymazTyden = New System.Windows.Forms.RadioButton()
        Me.rbtVymazMesic = New System.Windows.Forms.RadioButton()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnStorno = New System.Windows.Forms.Button()
        Me.grbCara.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grbCara
        '
        Me.grbCara.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grbCara.Controls.Add(Me.PictureBox1)
        Me.grbCara.Controls.Add(Me.rbtVymazAll)
        Me.grbCara.Controls.Add(Me.rbtVymazDen)
        Me.grbCara.Controls.Add(Me.rbtVymazTyden)
        Me.grbCara.Controls.Add(Me.rbtVymazMesic)
        Me.grbCara.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.grbCara.Location = New System.Drawing.Point(6, 3)
        Me.grbCara.Name = "grbCara"
        Me.grbCara.Size = New System.Drawing.Size(247, 116)
        Me.grbCara.TabIndex = 0
        Me.grbCara.TabStop = False
        Me.grbCara.Text = " Vymazat události: "
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Image = Global.Syvafen.Fenix.GreenConnector.My.Resources.Resources.Exclamation
        Me.PictureBox1.Location = New System.Drawing.Point(15, 19)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(60, 56)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'rbtVymazAll
        '
        Me.rbtVymazAll.AutoSize = True
        Me.rbtVymazAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbtVymazAll.Location = New System.Drawing.Point(97, 88)
        Me.rbtVymazAll.Name = "rbtVymazAll"
        Me.rbtVymazAll.Size = New System.Drawing.Size(65, 17)
        Me.rbtVymazAll.TabIndex = 0
        Me.rbtVymazAll.Text = "&všechny"
        Me.rbtVymazAll.UseVisualStyleBackColor = True
        '
        'rbtVymazDen
        '
        Me.rbtVymazDen.AutoSize = True
        Me.rbtVymazDen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbtVymazDen.Location = New System.Drawing.Point(97, 65)
        Me.rbtVymazDen.Name = "rbtVymazDen"
        Me.rbtVymazDen.Size = New System.Drawing.Size(101, 17)
        Me.rbtVymazDen.TabIndex = 0
        Me.rbtVymazDen.Text = "starší než 1 &den"
        Me.rbtVymazDen.UseVisualStyleBackColor = True
        '
        'rbtVymazTyden
        '
        Me.rbtVymazTyden.AutoSize = True
        Me.rbtVymazTyden.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbtVymazTyden.Location = New System.Drawing.Point(97, 42)
        Me.rbtVymazTyden.Name = "rbtVymazTyden"
        Me.rbtVymazTyden.Size = New System.Drawing.Size(109, 17)
        Me.rbtVymazTyden.TabIndex = 0
        Me.rbtVymazTyden.Text = "starší než 1 &týden"
        Me.rbtVymazTyden.UseVisualStyleBackColor = True
        '
        'rbtVymazMesic
        '
        Me.rbtVymazMesic.AutoSize = True
        Me.rbtVymazMesic.Checked = True
        Me.rbtVymazMesic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.rbtVymazMesic.Location = New System.Drawing.Point(97, 19)
        Me.rbtVymazMesic.Name = "rbtVymazMesic"
        Me.rbtVymazMesic.Size = New System.Drawing.Size(112, 17)
        Me.rbtVymazMesic.TabIndex = 0
        Me.rbtVymazMesic.TabStop = True
        Me.rbtVymazMesic.Text = "starší než 1 &měsíc"
        Me.rbtVymazMesic.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.Location = New System.Drawing.Point(93, 125)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 29)
        Me.btnOk.TabIndex = 1
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnStorno
        '
        Me.btnStorno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStorno.Location = New System.Drawing.Point(178, 125)
        Me.btnStorno.Name = "btnStorno"
        Me.btnStorno.Size = New System.Drawing.Size(75, 29)
        Me.btnStorno.TabIndex = 1
        Me.btnStorno.Text = "Storno"
        Me.btnStorno.UseVisualStyleBackColor = True
        '
        'frmVymazUdalosti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(257, 156)
        Me.Controls.Add(Me.btnStorno)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.grbCara)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmVymazUdalosti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Výmaz událostí"
        Me.grbCara.ResumeLayout(False)
        Me.grbCara.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grbCara As System.Windows.Forms.GroupBox
    Friend WithEvents rbtVymazTyden As System.Windows.Forms.RadioButton
    Friend WithEvents rbtVymazMesic As System.Windows.Forms.RadioButton
    Friend WithEvents rbtVymazAll As System.Windows.Forms.RadioButton
    Friend WithEvents rbtVymazDen As System.Windows.Forms.RadioButton
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnStorno As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
