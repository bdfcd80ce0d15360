<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTypVykazuSeznam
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
        Me.lblRok = New System.Windows.Forms.Label()
        Me.cboRok = New System.Windows.Forms.ComboBox()
        Me.dgvTypyVykazu = New System.Windows.Forms.DataGridView()
        CType(Me.dgvTypyVykazu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblRok
        '
        Me.lblRok.AutoSize = True
        Me.lblRok.Location = New System.Drawing.Point(12, 7)
        Me.lblRok.Name = "lblRok"
        Me.lblRok.Size = New System.Drawing.Size(162, 13)
        Me.lblRok.TabIndex = 0
        Me.lblRok.Text = "Typy výkazů definované pro rok:"
        '
        'cboRok
        '
        Me.cboRok.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRok.FormattingEnabled = True
        Me.cboRok.Location = New System.Drawing.Point(180, 4)
        Me.cboRok.Name = "cboRok"
        Me.cboRok.Size = New System.Drawing.Size(121, 21)
        Me.cboRok.TabIndex = 1
        '
        'dgvTypyVykazu
        '
        Me.dgvTypyVykazu.AllowUserToAddRows = False
        Me.dgvTypyVykazu.AllowUserToDeleteRows = False
        Me.dgvTypyVykazu.AllowUserToResizeRows = False
        Me.dgvTypyVykazu.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvTypyVykazu.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvTypyVykazu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTypyVykazu.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvTypyVykazu.Location = New System.Drawing.Point(12, 31)
        Me.dgvTypyVykazu.MultiSelect = False
        Me.dgvTypyVykazu.Name = "dgvTypyVykazu"
        Me.dgvTypyVykazu.RowHeadersVisible = False
        Me.dgvTypyVykazu.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTypyVykazu.Size = New System.Drawing.Size(700, 374)
        Me.dgvTypyVykazu.TabIndex = 2
        '
        'frmTypVykazuSeznam
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(725, 417)
        Me.Controls.Add(Me.dgvTypyVykazu)
        Me.Controls.Add(Me.cboRok)
        Me.Controls.Add(Me.lblRok)
        Me.Name = "frmTypVykazuSeznam"
        Me.Text = "Typy výkazů"
        CType(Me.dgvTypyVykazu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblRok As System.Windows.Forms.Label
    Friend WithEvents cboRok As System.Windows.Forms.ComboBox
    Friend WithEvents dgvTypyVykazu As System.Windows.Forms.DataGridView
End Class
