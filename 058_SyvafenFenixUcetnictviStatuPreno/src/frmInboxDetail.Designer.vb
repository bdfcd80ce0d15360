<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInboxDetail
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
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.chkOpenAfterSave = New System.Windows.Forms.CheckBox
        Me.spcDetailInboxu = New System.Windows.Forms.SplitContainer
        Me.dgvDetaily = New System.Windows.Forms.DataGridView
        Me.txtId = New System.Windows.Forms.TextBox
        Me.txtDetail = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtPopis = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtNazev = New System.Windows.Forms.TextBox
        Me.txtRefIdPrenosu = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtTyp = New System.Windows.Forms.TextBox
        CType(Me.spcDetailInboxu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcDetailInboxu.Panel1.SuspendLayout()
        Me.spcDetailInboxu.Panel2.SuspendLayout()
        Me.spcDetailInboxu.SuspendLayout()
        CType(Me.dgvDetaily, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(690, 461)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(92, 26)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Zavřít"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Location = New System.Drawing.Point(475, 461)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(92, 26)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = " Uložit ..."
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'chkOpenAfterSave
        '
        Me.chkOpenAfterSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkOpenAfterSave.AutoSize = True
        Me.chkOpenAfterSave.Checked = True
        Me.chkOpenAfterSave.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOpenAfterSave.Location = New System.Drawing.Point(573, 467)
        Me.chkOpenAfterSave.Name = "chkOpenAfterSave"
        Me.chkOpenAfterSave.Size = New System.Drawing.Size(111, 17)
        Me.chkOpenAfterSave.TabIndex = 5
        Me.chkOpenAfterSave.Text = "po uložení otevřít"
        Me.chkOpenAfterSave.UseVisualStyleBackColor = True
        '
        'spcDetailInboxu
        '
        Me.spcDetailInboxu.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spcDetailInboxu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spcDetailInboxu.Location = New System.Drawing.Point(6, 6)
        Me.spcDetailInboxu.Name = "spcDetailInboxu"
        Me.spcDetailInboxu.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcDetailInboxu.Panel1
        '
        Me.spcDetailInboxu.Panel1.Controls.Add(Me.dgvDetaily)
        '
        'spcDetailInboxu.Panel2
        '
        Me.spcDetailInboxu.Panel2.Controls.Add(Me.txtId)
        Me.spcDetailInboxu.Panel2.Controls.Add(Me.txtDetail)
        Me.spcDetailInboxu.Panel2.Controls.Add(Me.Label1)
        Me.spcDetailInboxu.Panel2.Controls.Add(Me.Label6)
        Me.spcDetailInboxu.Panel2.Controls.Add(Me.Label3)
        Me.spcDetailInboxu.Panel2.Controls.Add(Me.txtPopis)
        Me.spcDetailInboxu.Panel2.Controls.Add(Me.Label2)
        Me.spcDetailInboxu.Panel2.Controls.Add(Me.Label4)
        Me.spcDetailInboxu.Panel2.Controls.Add(Me.txtNazev)
        Me.spcDetailInboxu.Panel2.Controls.Add(Me.txtRefIdPrenosu)
        Me.spcDetailInboxu.Panel2.Controls.Add(Me.Label5)
        Me.spcDetailInboxu.Panel2.Controls.Add(Me.txtTyp)
        Me.spcDetailInboxu.Size = New System.Drawing.Size(796, 449)
        Me.spcDetailInboxu.SplitterDistance = 236
        Me.spcDetailInboxu.TabIndex = 9
        '
        'dgvDetaily
        '
        Me.dgvDetaily.AllowUserToAddRows = False
        Me.dgvDetaily.AllowUserToDeleteRows = False
        Me.dgvDetaily.AllowUserToResizeRows = False
        Me.dgvDetaily.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvDetaily.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvDetaily.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDetaily.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvDetaily.Location = New System.Drawing.Point(48, 4)
        Me.dgvDetaily.Name = "dgvDetaily"
        Me.dgvDetaily.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDetaily.Size = New System.Drawing.Size(737, 225)
        Me.dgvDetaily.TabIndex = 1
        '
        'txtId
        '
        Me.txtId.Location = New System.Drawing.Point(48, 3)
        Me.txtId.Name = "txtId"
        Me.txtId.ReadOnly = True
        Me.txtId.Size = New System.Drawing.Size(139, 20)
        Me.txtId.TabIndex = 13
        '
        'txtDetail
        '
        Me.txtDetail.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDetail.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtDetail.Location = New System.Drawing.Point(48, 119)
        Me.txtDetail.Multiline = True
        Me.txtDetail.Name = "txtDetail"
        Me.txtDetail.ReadOnly = True
        Me.txtDetail.Size = New System.Drawing.Size(738, 83)
        Me.txtDetail.TabIndex = 16
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(19, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Id:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 122)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Detail:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Název:"
        '
        'txtPopis
        '
        Me.txtPopis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPopis.Location = New System.Drawing.Point(48, 55)
        Me.txtPopis.Multiline = True
        Me.txtPopis.Name = "txtPopis"
        Me.txtPopis.ReadOnly = True
        Me.txtPopis.Size = New System.Drawing.Size(738, 57)
        Me.txtPopis.TabIndex = 18
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(194, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Typ:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 58)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 13)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Popis:"
        '
        'txtNazev
        '
        Me.txtNazev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNazev.Location = New System.Drawing.Point(48, 29)
        Me.txtNazev.Name = "txtNazev"
        Me.txtNazev.ReadOnly = True
        Me.txtNazev.Size = New System.Drawing.Size(738, 20)
        Me.txtNazev.TabIndex = 20
        '
        'txtRefIdPrenosu
        '
        Me.txtRefIdPrenosu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRefIdPrenosu.Location = New System.Drawing.Point(475, 3)
        Me.txtRefIdPrenosu.Name = "txtRefIdPrenosu"
        Me.txtRefIdPrenosu.ReadOnly = True
        Me.txtRefIdPrenosu.Size = New System.Drawing.Size(310, 20)
        Me.txtRefIdPrenosu.TabIndex = 14
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(383, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Ref. ID přenosu:"
        '
        'txtTyp
        '
        Me.txtTyp.Location = New System.Drawing.Point(228, 3)
        Me.txtTyp.Name = "txtTyp"
        Me.txtTyp.ReadOnly = True
        Me.txtTyp.Size = New System.Drawing.Size(138, 20)
        Me.txtTyp.TabIndex = 12
        '
        'frmInboxDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(804, 491)
        Me.Controls.Add(Me.spcDetailInboxu)
        Me.Controls.Add(Me.chkOpenAfterSave)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnClose)
        Me.MinimizeBox = False
        Me.Name = "frmInboxDetail"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Detail zprávy z Inboxu"
        Me.spcDetailInboxu.Panel1.ResumeLayout(False)
        Me.spcDetailInboxu.Panel2.ResumeLayout(False)
        Me.spcDetailInboxu.Panel2.PerformLayout()
        CType(Me.spcDetailInboxu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcDetailInboxu.ResumeLayout(False)
        CType(Me.dgvDetaily, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents chkOpenAfterSave As System.Windows.Forms.CheckBox
    Friend WithEvents spcDetailInboxu As System.Windows.Forms.SplitContainer
    Friend WithEvents txtDetail As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPopis As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtRefIdPrenosu As System.Windows.Forms.TextBox
    Friend WithEvents txtTyp As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNazev As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtId As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgvDetaily As System.Windows.Forms.DataGridView
End Class
