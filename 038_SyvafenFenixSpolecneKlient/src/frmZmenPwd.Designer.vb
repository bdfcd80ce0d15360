<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZmenPwd
    Inherits System.Windows.Forms.Form

    'Form reflects over the base class to determine components in order to preserve them
    'during auto resize. Therefore, this is required for proper function.
    'Form overrides the Dispose method to clean up the component list.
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

    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlSecurityInfo = New System.Windows.Forms.Panel()
        Me.lblInfoDescription_2 = New System.Windows.Forms.Label()
        Me.lblInfoDescription_1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.pnlBaseControls = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.txtCheckPwd = New System.Windows.Forms.TextBox()
        Me.txtNewPwd = New System.Windows.Forms.TextBox()
        Me.lblNewPwd = New System.Windows.Forms.Label()
        Me.lblCheckPwd = New System.Windows.Forms.Label()
        Me.btnCheckPwdShow = New System.Windows.Forms.Button()
        Me.btnNewPwdShow = New System.Windows.Forms.Button()
        Me.pnlSecurityInfo.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBaseControls.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlSecurityInfo
        '
        Me.pnlSecurityInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSecurityInfo.Controls.Add(Me.lblInfoDescription_2)
        Me.pnlSecurityInfo.Controls.Add(Me.lblInfoDescription_1)
        Me.pnlSecurityInfo.Controls.Add(Me.PictureBox1)
        Me.pnlSecurityInfo.Location = New System.Drawing.Point(16, 11)
        Me.pnlSecurityInfo.Name = "pnlSecurityInfo"
        Me.pnlSecurityInfo.Size = New System.Drawing.Size(366, 53)
        Me.pnlSecurityInfo.TabIndex = 9
        Me.pnlSecurityInfo.Visible = False
        '
        'lblInfoDescription_2
        '
        Me.lblInfoDescription_2.Location = New System.Drawing.Point(70, 27)
        Me.lblInfoDescription_2.Name = "lblInfoDescription_2"
        Me.lblInfoDescription_2.Size = New System.Drawing.Size(264, 13)
        Me.lblInfoDescription_2.TabIndex = 2
        Me.lblInfoDescription_2.Text = "Pokud chcete pokračovat, musíte toto heslo změnit !"
        Me.lblInfoDescription_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblInfoDescription_1
        '
        Me.lblInfoDescription_1.Location = New System.Drawing.Point(75, 9)
        Me.lblInfoDescription_1.Name = "lblInfoDescription_1"
        Me.lblInfoDescription_1.Size = New System.Drawing.Size(252, 18)
        Me.lblInfoDescription_1.TabIndex = 1
        Me.lblInfoDescription_1.Text = "Pro přihlášení bylo použito jednorázové heslo."
        Me.lblInfoDescription_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.Location = New System.Drawing.Point(8, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(44, 43)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'pnlBaseControls
        '
        Me.pnlBaseControls.Controls.Add(Me.btnCheckPwdShow)
        Me.pnlBaseControls.Controls.Add(Me.btnNewPwdShow)
        Me.pnlBaseControls.Controls.Add(Me.btnCancel)
        Me.pnlBaseControls.Controls.Add(Me.btnOK)
        Me.pnlBaseControls.Controls.Add(Me.txtCheckPwd)
        Me.pnlBaseControls.Controls.Add(Me.txtNewPwd)
        Me.pnlBaseControls.Controls.Add(Me.lblNewPwd)
        Me.pnlBaseControls.Controls.Add(Me.lblCheckPwd)
        Me.pnlBaseControls.Location = New System.Drawing.Point(5, 74)
        Me.pnlBaseControls.Name = "pnlBaseControls"
        Me.pnlBaseControls.Size = New System.Drawing.Size(386, 110)
        Me.pnlBaseControls.TabIndex = 0
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.btnCancel.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.White
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(287, 70)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(89, 28)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "&Zrušit"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(145, Byte), Integer), CType(CType(148, Byte), Integer))
        Me.btnOK.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnOK.ForeColor = System.Drawing.Color.White
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(287, 18)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(89, 28)
        Me.btnOK.TabIndex = 7
        Me.btnOK.Text = "&OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'txtCheckPwd
        '
        Me.txtCheckPwd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCheckPwd.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.txtCheckPwd.Location = New System.Drawing.Point(10, 74)
        Me.txtCheckPwd.Name = "txtCheckPwd"
        Me.txtCheckPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(8226)
        Me.txtCheckPwd.Size = New System.Drawing.Size(230, 23)
        Me.txtCheckPwd.TabIndex = 5
        '
        'txtNewPwd
        '
        Me.txtNewPwd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNewPwd.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.txtNewPwd.Location = New System.Drawing.Point(10, 22)
        Me.txtNewPwd.Name = "txtNewPwd"
        Me.txtNewPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(8226)
        Me.txtNewPwd.Size = New System.Drawing.Size(230, 23)
        Me.txtNewPwd.TabIndex = 2
        '
        'lblNewPwd
        '
        Me.lblNewPwd.AutoSize = True
        Me.lblNewPwd.Location = New System.Drawing.Point(10, 6)
        Me.lblNewPwd.Name = "lblNewPwd"
        Me.lblNewPwd.Size = New System.Drawing.Size(64, 13)
        Me.lblNewPwd.TabIndex = 1
        Me.lblNewPwd.Text = "Nové heslo:"
        '
        'lblCheckPwd
        '
        Me.lblCheckPwd.AutoSize = True
        Me.lblCheckPwd.Location = New System.Drawing.Point(10, 58)
        Me.lblCheckPwd.Name = "lblCheckPwd"
        Me.lblCheckPwd.Size = New System.Drawing.Size(84, 13)
        Me.lblCheckPwd.TabIndex = 4
        Me.lblCheckPwd.Text = "Potvrzení hesla:"
        '
        'btnCheckPwdShow
        '
        Me.btnCheckPwdShow.BackColor = System.Drawing.SystemColors.Window
        Me.btnCheckPwdShow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCheckPwdShow.FlatAppearance.BorderColor = System.Drawing.Color.Gray
        Me.btnCheckPwdShow.FlatAppearance.BorderSize = 0
        Me.btnCheckPwdShow.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Window
        Me.btnCheckPwdShow.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Window
        Me.btnCheckPwdShow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCheckPwdShow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnCheckPwdShow.ForeColor = System.Drawing.Color.White
        Me.btnCheckPwdShow.Location = New System.Drawing.Point(245, 74)
        Me.btnCheckPwdShow.Margin = New System.Windows.Forms.Padding(0)
        Me.btnCheckPwdShow.Name = "btnCheckPwdShow"
        Me.btnCheckPwdShow.Size = New System.Drawing.Size(25, 22)
        Me.btnCheckPwdShow.TabIndex = 6
        Me.btnCheckPwdShow.TabStop = False
        Me.btnCheckPwdShow.UseVisualStyleBackColor = False
        '
        'btnNewPwdShow
        '
        Me.btnNewPwdShow.BackColor = System.Drawing.SystemColors.Window
        Me.btnNewPwdShow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnNewPwdShow.FlatAppearance.BorderColor = System.Drawing.SystemColors.Window
        Me.btnNewPwdShow.FlatAppearance.BorderSize = 0
        Me.btnNewPwdShow.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Window
        Me.btnNewPwdShow.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Window
        Me.btnNewPwdShow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNewPwdShow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnNewPwdShow.ForeColor = System.Drawing.Color.White
        Me.btnNewPwdShow.Location = New System.Drawing.Point(245, 22)
        Me.btnNewPwdShow.Margin = New System.Windows.Forms.Padding(0)
        Me.btnNewPwdShow.Name = "btnNewPwdShow"
        Me.btnNewPwdShow.Size = New System.Drawing.Size(25, 22)
        Me.btnNewPwdShow.TabIndex = 3
        Me.btnNewPwdShow.TabStop = False
        Me.btnNewPwdShow.UseVisualStyleBackColor = False
        '
        'frmZmenPwd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(395, 193)
        Me.Controls.Add(Me.pnlBaseControls)
        Me.Controls.Add(Me.pnlSecurityInfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmZmenPwd"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Změna hesla pro uživatele: "
        Me.pnlSecurityInfo.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBaseControls.ResumeLayout(False)
        Me.pnlBaseControls.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlSecurityInfo As Panel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents lblInfoDescription_2 As Label
    Friend WithEvents lblInfoDescription_1 As Label
    Friend WithEvents pnlBaseControls As Panel
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnOK As Button
    Friend WithEvents txtCheckPwd As TextBox
    Friend WithEvents txtNewPwd As TextBox
    Friend WithEvents lblNewPwd As Label
    Friend WithEvents lblCheckPwd As Label
    Friend WithEvents btnCheckPwdShow As Button
    Friend WithEvents btnNewPwdShow As Button
End Class
