<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSmlouvaSeznam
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
        Me.dgvSmlouvy = New System.Windows.Forms.DataGridView
        Me.btnZavrit = New System.Windows.Forms.Button
        Me.btnDetailSmlouvy = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnVybratSmlouvu = New System.Windows.Forms.Button
        CType(Me.dgvSmlouvy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvSmlouvy
        '
        Me.dgvSmlouvy.AllowUserToAddRows = False
        Me.dgvSmlouvy.AllowUserToDeleteRows = False
        Me.dgvSmlouvy.AllowUserToOrderColumns = True
        Me.dgvSmlouvy.AllowUserToResizeRows = False
        Me.dgvSmlouvy.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvSmlouvy.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.dgvSmlouvy.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvSmlouvy.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvSmlouvy.Location = New System.Drawing.Point(5, 23)
        Me.dgvSmlouvy.Name = "dgvSmlouvy"
        Me.dgvSmlouvy.RowHeadersVisible = False
        Me.dgvSmlouvy.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvSmlouvy.Size = New System.Drawing.Size(790, 347)
        Me.dgvSmlouvy.TabIndex = 0
        '
        'btnZavrit
        '
        Me.btnZavrit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnZavrit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnZavrit.Location = New System.Drawing.Point(662, 377)
        Me.btnZavrit.Name = "btnZavrit"
        Me.btnZavrit.Size = New System.Drawing.Size(125, 23)
        Me.btnZavrit.TabIndex = 1
        Me.btnZavrit.Text = "&Zavřít"
        Me.btnZavrit.UseVisualStyleBackColor = True
        '
        'btnDetailSmlouvy
        '
        Me.btnDetailSmlouvy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDetailSmlouvy.DialogResult = System.Windows.Forms.DialogResult.None
        Me.btnDetailSmlouvy.Location = New System.Drawing.Point(531, 377)
        Me.btnDetailSmlouvy.Name = "btnDetailSmlouvy"
        Me.btnDetailSmlouvy.Size = New System.Drawing.Size(125, 23)
        Me.btnDetailSmlouvy.TabIndex = 3
        Me.btnDetailSmlouvy.Text = " &Detail smlouvy ..."
        Me.btnDetailSmlouvy.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Seznam smluv"
        '
        'btnVybratSmlouvu
        '
        Me.btnVybratSmlouvu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVybratSmlouvu.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnVybratSmlouvu.Location = New System.Drawing.Point(397, 377)
        Me.btnVybratSmlouvu.Name = "btnVybratSmlouvu"
        Me.btnVybratSmlouvu.Size = New System.Drawing.Size(125, 23)
        Me.btnVybratSmlouvu.TabIndex = 4
        Me.btnVybratSmlouvu.Text = " &Vybrat smlouvu ..."
        Me.btnVybratSmlouvu.UseVisualStyleBackColor = True
        '
        'frmSmlouvaSeznam
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnZavrit
        Me.ClientSize = New System.Drawing.Size(799, 404)
        Me.Controls.Add(Me.btnVybratSmlouvu)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnDetailSmlouvy)
        Me.Controls.Add(Me.btnZavrit)
        Me.Controls.Add(Me.dgvSmlouvy)
        Me.MinimizeBox = False
        Me.Name = "frmSmlouvaSeznam"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Seznam smluv"
        CType(Me.dgvSmlouvy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvSmlouvy As System.Windows.Forms.DataGridView
    Friend WithEvents btnZavrit As System.Windows.Forms.Button
    Friend WithEvents btnDetailSmlouvy As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnVybratSmlouvu As System.Windows.Forms.Button
End Class
