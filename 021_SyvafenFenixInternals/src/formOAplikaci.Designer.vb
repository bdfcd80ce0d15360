<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formOAplikaci
	Inherits System.Windows.Forms.Form

    Friend WithEvents HeliosLabel As System.Windows.Forms.Label

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTipMain As System.Windows.Forms.ToolTip
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdDetaily As System.Windows.Forms.Button
	Public WithEvents cmdVerzeDb As System.Windows.Forms.Button
	Public WithEvents lblVer As System.Windows.Forms.Label
	Public WithEvents lblApl As System.Windows.Forms.Label
	Public WithEvents imgAplicon As System.Windows.Forms.PictureBox
	Public WithEvents lblVerzeInstalace As System.Windows.Forms.Label
	Public WithEvents lblCopyright As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents GrayBackground As System.Windows.Forms.Panel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTipMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.GrayBackground = New System.Windows.Forms.Panel()
        Me.HeliosLabel = New System.Windows.Forms.Label()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdDetaily = New System.Windows.Forms.Button()
        Me.cmdVerzeDb = New System.Windows.Forms.Button()
        Me.lblVer = New System.Windows.Forms.Label()
        Me.lblApl = New System.Windows.Forms.Label()
        Me.imgAplicon = New System.Windows.Forms.PictureBox()
        Me.lblVerzeInstalace = New System.Windows.Forms.Label()
        Me.lblCopyright = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GrayBackground.SuspendLayout()
        CType(Me.imgAplicon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GrayBackground
        '
        Me.GrayBackground.BackColor = System.Drawing.SystemColors.Control
        Me.GrayBackground.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.GrayBackground.Controls.Add(Me.HeliosLabel)
        Me.GrayBackground.Controls.Add(Me.cmdOK)
        Me.GrayBackground.Controls.Add(Me.cmdDetaily)
        Me.GrayBackground.Controls.Add(Me.cmdVerzeDb)
        Me.GrayBackground.Controls.Add(Me.lblVer)
        Me.GrayBackground.Controls.Add(Me.lblApl)
        Me.GrayBackground.Controls.Add(Me.imgAplicon)
        Me.GrayBackground.Controls.Add(Me.lblVerzeInstalace)
        Me.GrayBackground.Controls.Add(Me.lblCopyright)
        Me.GrayBackground.Controls.Add(Me.Label1)
        Me.GrayBackground.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.GrayBackground.Location = New System.Drawing.Point(-1, 75)
        Me.GrayBackground.Name = "GrayBackground"
        Me.GrayBackground.Size = New System.Drawing.Size(411, 216)
        Me.GrayBackground.TabIndex = 0
        '
        'HeliosLabel
        '
        Me.HeliosLabel.AutoSize = True
        Me.HeliosLabel.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.HeliosLabel.Location = New System.Drawing.Point(69, 5)
        Me.HeliosLabel.Name = "HeliosLabel"
        Me.HeliosLabel.Size = New System.Drawing.Size(107, 23)
        Me.HeliosLabel.TabIndex = 10
        Me.HeliosLabel.Text = "Helios Fenix"
        '
        'cmdOK
        '
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.Location = New System.Drawing.Point(301, 179)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(72, 26)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "&OK"
        '
        'cmdDetaily
        '
        Me.cmdDetaily.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDetaily.Location = New System.Drawing.Point(102, 179)
        Me.cmdDetaily.Name = "cmdDetaily"
        Me.cmdDetaily.Size = New System.Drawing.Size(72, 26)
        Me.cmdDetaily.TabIndex = 2
        Me.cmdDetaily.Text = "&Detaily"
        '
        'cmdVerzeDb
        '
        Me.cmdVerzeDb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVerzeDb.Location = New System.Drawing.Point(24, 179)
        Me.cmdVerzeDb.Name = "cmdVerzeDb"
        Me.cmdVerzeDb.Size = New System.Drawing.Size(72, 26)
        Me.cmdVerzeDb.TabIndex = 3
        Me.cmdVerzeDb.Text = "&Historie DB"
        '
        'lblVer
        '
        Me.lblVer.AutoSize = True
        Me.lblVer.BackColor = System.Drawing.Color.Transparent
        Me.lblVer.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVer.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblVer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblVer.Location = New System.Drawing.Point(69, 55)
        Me.lblVer.Name = "lblVer"
        Me.lblVer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVer.Size = New System.Drawing.Size(130, 16)
        Me.lblVer.TabIndex = 8
        Me.lblVer.Text = "Verze číslo (beta)"
        '
        'lblApl
        '
        Me.lblApl.AutoSize = True
        Me.lblApl.BackColor = System.Drawing.Color.Transparent
        Me.lblApl.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblApl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblApl.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblApl.Location = New System.Drawing.Point(69, 32)
        Me.lblApl.Name = "lblApl"
        Me.lblApl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblApl.Size = New System.Drawing.Size(117, 16)
        Me.lblApl.TabIndex = 7
        Me.lblApl.Text = "Název Aplikace"
        '
        'imgAplicon
        '
        Me.imgAplicon.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgAplicon.Location = New System.Drawing.Point(24, 22)
        Me.imgAplicon.Name = "imgAplicon"
        Me.imgAplicon.Size = New System.Drawing.Size(32, 32)
        Me.imgAplicon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgAplicon.TabIndex = 9
        Me.imgAplicon.TabStop = False
        '
        'lblVerzeInstalace
        '
        Me.lblVerzeInstalace.AutoSize = True
        Me.lblVerzeInstalace.BackColor = System.Drawing.Color.Transparent
        Me.lblVerzeInstalace.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVerzeInstalace.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblVerzeInstalace.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblVerzeInstalace.Location = New System.Drawing.Point(24, 76)
        Me.lblVerzeInstalace.Name = "lblVerzeInstalace"
        Me.lblVerzeInstalace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVerzeInstalace.Size = New System.Drawing.Size(96, 15)
        Me.lblVerzeInstalace.TabIndex = 6
        Me.lblVerzeInstalace.Text = "package version"
        '
        'lblCopyright
        '
        Me.lblCopyright.AutoSize = True
        Me.lblCopyright.BackColor = System.Drawing.Color.Transparent
        Me.lblCopyright.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCopyright.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblCopyright.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblCopyright.Location = New System.Drawing.Point(24, 97)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCopyright.Size = New System.Drawing.Size(227, 13)
        Me.lblCopyright.TabIndex = 5
        Me.lblCopyright.Text = "Copyright© 1994 - 2025 Syvafen Solutions, a.s."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(23, 129)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(350, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Tento program je chráněn autorským právem a mezinárodními dohodami."
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.HeliosProReporty
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel1.Location = New System.Drawing.Point(208, 10)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(164, 49)
        Me.Panel1.TabIndex = 1
        '
        'formOAplikaci
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(409, 289)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GrayBackground)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(553, 326)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "formOAplikaci"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.GrayBackground.ResumeLayout(False)
        Me.GrayBackground.PerformLayout()
        CType(Me.imgAplicon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
