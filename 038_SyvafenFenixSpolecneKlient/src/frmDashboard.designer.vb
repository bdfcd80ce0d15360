<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDashboard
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
        Me.picBackground = New System.Windows.Forms.PictureBox
        Me.btnSettings = New System.Windows.Forms.Button
        Me.LiveBackground = New Syvafen.Fenix.SpolecneKlient.ctlLiveBackground(Me)
        Me.tmrTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.picBackground, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picBackground
        '
        Me.picBackground.Location = New System.Drawing.Point(608, 216)
        Me.picBackground.Name = "picBackground"
        Me.picBackground.Size = New System.Drawing.Size(100, 50)
        Me.picBackground.TabIndex = 1
        Me.picBackground.TabStop = False
        '
        'btnSettings
        '
        Me.btnSettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnSettings.Location = New System.Drawing.Point(618, 307)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(33, 23)
        Me.btnSettings.TabIndex = 2
        Me.btnSettings.Text = "..."
        Me.btnSettings.UseVisualStyleBackColor = True
        Me.btnSettings.Visible = False
        '
        'LiveBackground
        '
        Me.LiveBackground.Location = New System.Drawing.Point(1, 0)
        Me.LiveBackground.Name = "LiveBackground"
        Me.LiveBackground.Size = New System.Drawing.Size(601, 287)
        Me.LiveBackground.TabIndex = 0
        '
        'tmrTimer
        '
        Me.tmrTimer.Interval = 6000
        '
        'frmDashboard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(653, 331)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnSettings)
        Me.Controls.Add(Me.picBackground)
        Me.Controls.Add(Me.LiveBackground)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmDashboard"
        Me.Text = "frmDashboard"
        CType(Me.picBackground, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents LiveBackground As Syvafen.Fenix.SpolecneKlient.ctlLiveBackground
    Public WithEvents picBackground As System.Windows.Forms.PictureBox
    Public WithEvents btnSettings As System.Windows.Forms.Button
    Friend WithEvents tmrTimer As System.Windows.Forms.Timer
End Class
