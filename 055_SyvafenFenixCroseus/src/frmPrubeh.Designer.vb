<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrubeh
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
        Me.components = New System.ComponentModel.Container()
        Me.picNastaveni = New System.Windows.Forms.PictureBox()
        Me.lblUdalost = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        CType(Me.picNastaveni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picNastaveni
        '
        Me.picNastaveni.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picNastaveni.Image = My.Resources.Resources.base_cog_32
        Me.picNastaveni.Location = New System.Drawing.Point(3, 2)
        Me.picNastaveni.Margin = New System.Windows.Forms.Padding(4)
        Me.picNastaveni.Name = "picNastaveni"
        Me.picNastaveni.Size = New System.Drawing.Size(59, 54)
        Me.picNastaveni.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picNastaveni.TabIndex = 16
        Me.picNastaveni.TabStop = False
        '
        'lblUdalost
        '
        Me.lblUdalost.Location = New System.Drawing.Point(69, 9)
        Me.lblUdalost.Name = "lblUdalost"
        Me.lblUdalost.Size = New System.Drawing.Size(297, 17)
        Me.lblUdalost.TabIndex = 17
        Me.lblUdalost.Text = "Zpracování údálosti"
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(69, 32)
        Me.ProgressBar1.Maximum = 10
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(297, 15)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.TabIndex = 18
        '
        'frmPrubeh
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(378, 59)
        Me.ControlBox = False
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.lblUdalost)
        Me.Controls.Add(Me.picNastaveni)
        Me.Name = "frmPrubeh"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Čekání na odpověď"
        CType(Me.picNastaveni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picNastaveni As System.Windows.Forms.PictureBox
    Friend WithEvents lblUdalost As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
End Class
