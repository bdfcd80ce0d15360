<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInboxRisre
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInboxRisre))
        Me.btnNactiInboxRisre = New System.Windows.Forms.Button()
        Me.dgvInboxRisre = New System.Windows.Forms.DataGridView()
        CType(Me.dgvInboxRisre, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnNactiInboxRisre
        '
        Me.btnNactiInboxRisre.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNactiInboxRisre.Location = New System.Drawing.Point(468, 12)
        Me.btnNactiInboxRisre.Name = "btnNactiInboxRisre"
        Me.btnNactiInboxRisre.Size = New System.Drawing.Size(75, 23)
        Me.btnNactiInboxRisre.TabIndex = 0
        Me.btnNactiInboxRisre.Text = "Načíst ..."
        Me.btnNactiInboxRisre.UseVisualStyleBackColor = True
        '
        'dgvInboxRisre
        '
        Me.dgvInboxRisre.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvInboxRisre.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvInboxRisre.Location = New System.Drawing.Point(4, 41)
        Me.dgvInboxRisre.Name = "dgvInboxRisre"
        Me.dgvInboxRisre.Size = New System.Drawing.Size(546, 216)
        Me.dgvInboxRisre.TabIndex = 1
        '
        'frmInboxRisre
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(555, 261)
        Me.Controls.Add(Me.dgvInboxRisre)
        Me.Controls.Add(Me.btnNactiInboxRisre)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmInboxRisre"
        Me.Text = "Inbox RISRE"
        CType(Me.dgvInboxRisre, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnNactiInboxRisre As System.Windows.Forms.Button
    Friend WithEvents dgvInboxRisre As System.Windows.Forms.DataGridView
End Class
