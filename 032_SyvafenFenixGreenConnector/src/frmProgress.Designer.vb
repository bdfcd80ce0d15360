<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgress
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProgress))
        Me.pgbPrubeh = New System.Windows.Forms.ProgressBar()
        Me.lblAkce = New System.Windows.Forms.Label()
        Me.lblAktStav = New System.Windows.Forms.Label()
        Me.btnZavrit = New System.Windows.Forms.Button()
        Me.btnPrerusit = New System.Windows.Forms.Button()
        Me.tmrTimer = New System.Windows.Forms.Timer(Me.components)
        Me.lblStartTime = New System.Windows.Forms.Label()
        Me.lblDuration = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblIncident = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'pgbPrubeh
        '
        Me.pgbPrubeh.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pgbPrubeh.Location = New System.Drawing.Point(0, 209)
        Me.pgbPrubeh.Name = "pgbPrubeh"
        Me.pgbPrubeh.Size = New System.Drawing.Size(546, 23)
        Me.pgbPrubeh.TabIndex = 0
        '
        'lblAkce
        '
        Me.lblAkce.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAkce.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblAkce.ForeColor = System.Drawing.Color.Navy
        Me.lblAkce.Location = New System.Drawing.Point(12, 19)
        Me.lblAkce.Name = "lblAkce"
        Me.lblAkce.Size = New System.Drawing.Size(525, 24)
        Me.lblAkce.TabIndex = 1
        Me.lblAkce.Text = "Akce"
        '
        'lblAktStav
        '
        Me.lblAktStav.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAktStav.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAktStav.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblAktStav.ForeColor = System.Drawing.Color.Blue
        Me.lblAktStav.Location = New System.Drawing.Point(12, 59)
        Me.lblAktStav.Name = "lblAktStav"
        Me.lblAktStav.Size = New System.Drawing.Size(525, 101)
        Me.lblAktStav.TabIndex = 2
        Me.lblAktStav.Text = "Aktuální stav"
        '
        'btnZavrit
        '
        Me.btnZavrit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnZavrit.Location = New System.Drawing.Point(452, 172)
        Me.btnZavrit.Name = "btnZavrit"
        Me.btnZavrit.Size = New System.Drawing.Size(85, 30)
        Me.btnZavrit.TabIndex = 3
        Me.btnZavrit.Text = "Zavřít"
        Me.btnZavrit.UseVisualStyleBackColor = True
        Me.btnZavrit.Visible = False
        '
        'btnPrerusit
        '
        Me.btnPrerusit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrerusit.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnPrerusit.ForeColor = System.Drawing.Color.White
        Me.btnPrerusit.Location = New System.Drawing.Point(361, 172)
        Me.btnPrerusit.Name = "btnPrerusit"
        Me.btnPrerusit.Size = New System.Drawing.Size(85, 30)
        Me.btnPrerusit.TabIndex = 3
        Me.btnPrerusit.Text = "Přerušit"
        Me.btnPrerusit.UseVisualStyleBackColor = False
        Me.btnPrerusit.Visible = False
        '
        'tmrTimer
        '
        Me.tmrTimer.Enabled = True
        Me.tmrTimer.Interval = 10000
        '
        'lblStartTime
        '
        Me.lblStartTime.AutoSize = True
        Me.lblStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblStartTime.ForeColor = System.Drawing.Color.Navy
        Me.lblStartTime.Location = New System.Drawing.Point(75, 179)
        Me.lblStartTime.Name = "lblStartTime"
        Me.lblStartTime.Size = New System.Drawing.Size(44, 16)
        Me.lblStartTime.TabIndex = 4
        Me.lblStartTime.Text = "xxxxxx"
        '
        'lblDuration
        '
        Me.lblDuration.AutoSize = True
        Me.lblDuration.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblDuration.ForeColor = System.Drawing.Color.Navy
        Me.lblDuration.Location = New System.Drawing.Point(293, 179)
        Me.lblDuration.Name = "lblDuration"
        Me.lblDuration.Size = New System.Drawing.Size(32, 16)
        Me.lblDuration.TabIndex = 4
        Me.lblDuration.Text = "xxxx"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 179)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Spuštěno:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label2.Location = New System.Drawing.Point(209, 179)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Doba běhu:"
        '
        'lblIncident
        '
        Me.lblIncident.AutoSize = True
        Me.lblIncident.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.lblIncident.ForeColor = System.Drawing.Color.Red
        Me.lblIncident.Location = New System.Drawing.Point(9, 163)
        Me.lblIncident.Name = "lblIncident"
        Me.lblIncident.Size = New System.Drawing.Size(147, 13)
        Me.lblIncident.TabIndex = 5
        Me.lblIncident.Text = "Incident zahlcení portů: "
        Me.lblIncident.Visible = False
        '
        'frmProgress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(546, 232)
        Me.Controls.Add(Me.lblIncident)
        Me.Controls.Add(Me.lblStartTime)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblDuration)
        Me.Controls.Add(Me.btnPrerusit)
        Me.Controls.Add(Me.btnZavrit)
        Me.Controls.Add(Me.lblAktStav)
        Me.Controls.Add(Me.lblAkce)
        Me.Controls.Add(Me.pgbPrubeh)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProgress"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Vazba Fenix-Green - průběh zpracování"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pgbPrubeh As System.Windows.Forms.ProgressBar
    Friend WithEvents lblAkce As System.Windows.Forms.Label
    Friend WithEvents lblAktStav As System.Windows.Forms.Label
    Friend WithEvents btnZavrit As System.Windows.Forms.Button
    Friend WithEvents btnPrerusit As System.Windows.Forms.Button
    Friend WithEvents tmrTimer As System.Windows.Forms.Timer
    Friend WithEvents lblStartTime As System.Windows.Forms.Label
    Friend WithEvents lblDuration As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblIncident As System.Windows.Forms.Label
End Class
