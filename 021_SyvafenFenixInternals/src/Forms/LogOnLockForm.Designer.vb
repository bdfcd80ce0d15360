Imports System.ComponentModel
Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LogOnLockForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Public WithEvents MessageText As System.Windows.Forms.TextBox
    <DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LogOnLockForm))
        Me.ToolTipMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.tmrTimer = New System.Windows.Forms.Timer(Me.components)
        Me.pnlCas = New System.Windows.Forms.Panel
        Me.CurrentTimeLabel = New System.Windows.Forms.Label
        Me.MessageText = New System.Windows.Forms.TextBox
        Me.FromGroup = New System.Windows.Forms.Panel
        Me.FromTime = New System.Windows.Forms.DateTimePicker
        Me.FromDate = New System.Windows.Forms.DateTimePicker
        Me._lblZamek_0 = New System.Windows.Forms.Label
        Me.LockModeLockedWithExpiration = New System.Windows.Forms.RadioButton
        Me.LockModeLocked = New System.Windows.Forms.RadioButton
        Me.LockModeUnlocked = New System.Windows.Forms.RadioButton
        Me.SaveCommand = New System.Windows.Forms.Button
        Me.CancelCommand = New System.Windows.Forms.Button
        Me.ExpirationGroup = New System.Windows.Forms.Panel
        Me.ExpirationTime = New System.Windows.Forms.DateTimePicker
        Me.ExpirationDate = New System.Windows.Forms.DateTimePicker
        Me._lblZamek_1 = New System.Windows.Forms.Label
        Me._lblZamek_2 = New System.Windows.Forms.Label
        Me.pnlCas.SuspendLayout()
        Me.FromGroup.SuspendLayout()
        Me.ExpirationGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'tmrTimer
        '
        Me.tmrTimer.Enabled = True
        Me.tmrTimer.Interval = 2000
        '
        'pnlCas
        '
        Me.pnlCas.Controls.Add(Me.CurrentTimeLabel)
        Me.pnlCas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.pnlCas.Location = New System.Drawing.Point(12, 158)
        Me.pnlCas.Name = "pnlCas"
        Me.pnlCas.Size = New System.Drawing.Size(285, 27)
        Me.pnlCas.TabIndex = 15
        '
        'CurrentTimeLabel
        '
        Me.CurrentTimeLabel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CurrentTimeLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CurrentTimeLabel.Location = New System.Drawing.Point(0, 0)
        Me.CurrentTimeLabel.Name = "CurrentTimeLabel"
        Me.CurrentTimeLabel.Size = New System.Drawing.Size(285, 27)
        Me.CurrentTimeLabel.TabIndex = 0
        Me.CurrentTimeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MessageText
        '
        Me.MessageText.AcceptsReturn = True
        Me.MessageText.BackColor = System.Drawing.SystemColors.Window
        Me.MessageText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.MessageText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MessageText.Location = New System.Drawing.Point(11, 110)
        Me.MessageText.MaxLength = 0
        Me.MessageText.Multiline = True
        Me.MessageText.Name = "MessageText"
        Me.MessageText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MessageText.Size = New System.Drawing.Size(488, 41)
        Me.MessageText.TabIndex = 12
        '
        'FromGroup
        '
        Me.FromGroup.Controls.Add(Me.FromTime)
        Me.FromGroup.Controls.Add(Me.FromDate)
        Me.FromGroup.Controls.Add(Me._lblZamek_0)
        Me.FromGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.FromGroup.Location = New System.Drawing.Point(254, 36)
        Me.FromGroup.Name = "FromGroup"
        Me.FromGroup.Size = New System.Drawing.Size(247, 26)
        Me.FromGroup.TabIndex = 13
        Me.FromGroup.Visible = False
        '
        'FromTime
        '
        Me.FromTime.CustomFormat = "HH:mm"
        Me.FromTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.FromTime.Location = New System.Drawing.Point(184, 2)
        Me.FromTime.Name = "FromTime"
        Me.FromTime.ShowUpDown = True
        Me.FromTime.Size = New System.Drawing.Size(58, 20)
        Me.FromTime.TabIndex = 7
        '
        'FromDate
        '
        Me.FromDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.FromDate.Location = New System.Drawing.Point(92, 3)
        Me.FromDate.Name = "FromDate"
        Me.FromDate.Size = New System.Drawing.Size(81, 20)
        Me.FromDate.TabIndex = 6
        '
        '_lblZamek_0
        '
        Me._lblZamek_0.AutoSize = True
        Me._lblZamek_0.BackColor = System.Drawing.Color.Transparent
        Me._lblZamek_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblZamek_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblZamek_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblZamek_0.Location = New System.Drawing.Point(8, 6)
        Me._lblZamek_0.Name = "_lblZamek_0"
        Me._lblZamek_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblZamek_0.Size = New System.Drawing.Size(73, 13)
        Me._lblZamek_0.TabIndex = 5
        Me._lblZamek_0.Text = "Zamknout &od:"
        '
        'LockModeLockedWithExpiration
        '
        Me.LockModeLockedWithExpiration.BackColor = System.Drawing.SystemColors.Control
        Me.LockModeLockedWithExpiration.Cursor = System.Windows.Forms.Cursors.Default
        Me.LockModeLockedWithExpiration.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.LockModeLockedWithExpiration.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LockModeLockedWithExpiration.Location = New System.Drawing.Point(8, 68)
        Me.LockModeLockedWithExpiration.Name = "LockModeLockedWithExpiration"
        Me.LockModeLockedWithExpiration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LockModeLockedWithExpiration.Size = New System.Drawing.Size(240, 21)
        Me.LockModeLockedWithExpiration.TabIndex = 4
        Me.LockModeLockedWithExpiration.TabStop = True
        Me.LockModeLockedWithExpiration.Text = "Zamknout do nastavené do&by"
        Me.LockModeLockedWithExpiration.UseVisualStyleBackColor = False
        '
        'LockModeLocked
        '
        Me.LockModeLocked.BackColor = System.Drawing.SystemColors.Control
        Me.LockModeLocked.Cursor = System.Windows.Forms.Cursors.Default
        Me.LockModeLocked.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.LockModeLocked.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LockModeLocked.Location = New System.Drawing.Point(8, 38)
        Me.LockModeLocked.Name = "LockModeLocked"
        Me.LockModeLocked.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LockModeLocked.Size = New System.Drawing.Size(240, 21)
        Me.LockModeLocked.TabIndex = 3
        Me.LockModeLocked.TabStop = True
        Me.LockModeLocked.Text = "Zamknout do od&volání"
        Me.LockModeLocked.UseVisualStyleBackColor = False
        '
        'LockModeUnlocked
        '
        Me.LockModeUnlocked.BackColor = System.Drawing.SystemColors.Control
        Me.LockModeUnlocked.Checked = True
        Me.LockModeUnlocked.Cursor = System.Windows.Forms.Cursors.Default
        Me.LockModeUnlocked.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.LockModeUnlocked.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LockModeUnlocked.Location = New System.Drawing.Point(8, 8)
        Me.LockModeUnlocked.Name = "LockModeUnlocked"
        Me.LockModeUnlocked.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LockModeUnlocked.Size = New System.Drawing.Size(305, 21)
        Me.LockModeUnlocked.TabIndex = 2
        Me.LockModeUnlocked.TabStop = True
        Me.LockModeUnlocked.Text = "&Nezamykat (přístup do aplikací povolen)"
        Me.LockModeUnlocked.UseVisualStyleBackColor = False
        '
        'SaveCommand
        '
        Me.SaveCommand.BackColor = System.Drawing.SystemColors.Control
        Me.SaveCommand.Cursor = System.Windows.Forms.Cursors.Default
        Me.SaveCommand.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.SaveCommand.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SaveCommand.Location = New System.Drawing.Point(312, 158)
        Me.SaveCommand.Name = "SaveCommand"
        Me.SaveCommand.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SaveCommand.Size = New System.Drawing.Size(88, 27)
        Me.SaveCommand.TabIndex = 1
        Me.SaveCommand.Text = "&Uložit"
        Me.SaveCommand.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.SaveCommand.UseVisualStyleBackColor = False
        '
        'CancelCommand
        '
        Me.CancelCommand.BackColor = System.Drawing.SystemColors.Control
        Me.CancelCommand.Cursor = System.Windows.Forms.Cursors.Default
        Me.CancelCommand.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelCommand.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelCommand.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelCommand.Location = New System.Drawing.Point(416, 158)
        Me.CancelCommand.Name = "CancelCommand"
        Me.CancelCommand.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CancelCommand.Size = New System.Drawing.Size(85, 27)
        Me.CancelCommand.TabIndex = 0
        Me.CancelCommand.Text = "Storno"
        Me.CancelCommand.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CancelCommand.UseVisualStyleBackColor = False
        '
        'ExpirationGroup
        '
        Me.ExpirationGroup.Controls.Add(Me.ExpirationTime)
        Me.ExpirationGroup.Controls.Add(Me.ExpirationDate)
        Me.ExpirationGroup.Controls.Add(Me._lblZamek_1)
        Me.ExpirationGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ExpirationGroup.Location = New System.Drawing.Point(254, 66)
        Me.ExpirationGroup.Name = "ExpirationGroup"
        Me.ExpirationGroup.Size = New System.Drawing.Size(247, 26)
        Me.ExpirationGroup.TabIndex = 14
        Me.ExpirationGroup.Visible = False
        '
        'ExpirationTime
        '
        Me.ExpirationTime.CustomFormat = "HH:mm"
        Me.ExpirationTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.ExpirationTime.Location = New System.Drawing.Point(184, 2)
        Me.ExpirationTime.Name = "ExpirationTime"
        Me.ExpirationTime.ShowUpDown = True
        Me.ExpirationTime.Size = New System.Drawing.Size(58, 20)
        Me.ExpirationTime.TabIndex = 10
        '
        'ExpirationDate
        '
        Me.ExpirationDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.ExpirationDate.Location = New System.Drawing.Point(92, 3)
        Me.ExpirationDate.Name = "ExpirationDate"
        Me.ExpirationDate.Size = New System.Drawing.Size(81, 20)
        Me.ExpirationDate.TabIndex = 9
        '
        '_lblZamek_1
        '
        Me._lblZamek_1.AutoSize = True
        Me._lblZamek_1.BackColor = System.Drawing.Color.Transparent
        Me._lblZamek_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblZamek_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblZamek_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblZamek_1.Location = New System.Drawing.Point(8, 6)
        Me._lblZamek_1.Name = "_lblZamek_1"
        Me._lblZamek_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblZamek_1.Size = New System.Drawing.Size(73, 13)
        Me._lblZamek_1.TabIndex = 8
        Me._lblZamek_1.Text = "Zamknout &do:"
        '
        '_lblZamek_2
        '
        Me._lblZamek_2.AutoSize = True
        Me._lblZamek_2.BackColor = System.Drawing.Color.Transparent
        Me._lblZamek_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblZamek_2.Enabled = False
        Me._lblZamek_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me._lblZamek_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblZamek_2.Location = New System.Drawing.Point(8, 94)
        Me._lblZamek_2.Name = "_lblZamek_2"
        Me._lblZamek_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblZamek_2.Size = New System.Drawing.Size(179, 15)
        Me._lblZamek_2.TabIndex = 11
        Me._lblZamek_2.Text = "&Komentář - zpráva pro uživatele"
        '
        'LogOnLockForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.CancelCommand
        Me.ClientSize = New System.Drawing.Size(508, 188)
        Me.Controls.Add(Me.pnlCas)
        Me.Controls.Add(Me.MessageText)
        Me.Controls.Add(Me.FromGroup)
        Me.Controls.Add(Me.LockModeLockedWithExpiration)
        Me.Controls.Add(Me.LockModeLocked)
        Me.Controls.Add(Me.LockModeUnlocked)
        Me.Controls.Add(Me.SaveCommand)
        Me.Controls.Add(Me.CancelCommand)
        Me.Controls.Add(Me.ExpirationGroup)
        Me.Controls.Add(Me._lblZamek_2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(181, 364)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LogonLockForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nastavení uzamčení přístupu"
        Me.pnlCas.ResumeLayout(False)
        Me.FromGroup.ResumeLayout(False)
        Me.FromGroup.PerformLayout()
        Me.ExpirationGroup.ResumeLayout(False)
        Me.ExpirationGroup.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public Sub InitializepnlPodklad()
        Me.pnlPodklad(0) = FromGroup
        Me.pnlPodklad(1) = ExpirationGroup
    End Sub
    Public Sub InitializeoptZamek()
        Me.optZamek(2) = LockModeLockedWithExpiration
        Me.optZamek(1) = LockModeLocked
        Me.optZamek(0) = LockModeUnlocked
    End Sub
    Public Sub InitializelblZamek()
        Me.lblZamek(0) = _lblZamek_0
        Me.lblZamek(1) = _lblZamek_1
        Me.lblZamek(2) = _lblZamek_2
    End Sub
    Public Sub InitializedtpDatum()
        Me.dtpDatum(0) = FromDate
        Me.dtpDatum(1) = ExpirationDate
    End Sub
    Public Sub InitializedtpCas()
        Me.dtpCas(0) = FromTime
        Me.dtpCas(1) = ExpirationTime
    End Sub
    Public Sub InitializecmdZamek()
        Me.cmdZamek(1) = SaveCommand
        Me.cmdZamek(0) = CancelCommand
    End Sub
    Public WithEvents FromTime As System.Windows.Forms.DateTimePicker
    Public WithEvents FromDate As System.Windows.Forms.DateTimePicker
    Public WithEvents LockModeLockedWithExpiration As System.Windows.Forms.RadioButton
    Public WithEvents LockModeLocked As System.Windows.Forms.RadioButton
    Public WithEvents LockModeUnlocked As System.Windows.Forms.RadioButton
    Public WithEvents SaveCommand As System.Windows.Forms.Button
    Public WithEvents CancelCommand As System.Windows.Forms.Button
    Public ToolTipMain As System.Windows.Forms.ToolTip
    Public WithEvents ExpirationTime As System.Windows.Forms.DateTimePicker
    Public WithEvents ExpirationDate As System.Windows.Forms.DateTimePicker
    Public WithEvents CurrentTimeLabel As System.Windows.Forms.Label
    Public WithEvents tmrTimer As System.Windows.Forms.Timer
    Private WithEvents _lblZamek_2 As System.Windows.Forms.Label
    Private WithEvents _lblZamek_0 As System.Windows.Forms.Label
    Private WithEvents _lblZamek_1 As System.Windows.Forms.Label
    Private WithEvents pnlCas As System.Windows.Forms.Panel
    Public WithEvents FromGroup As System.Windows.Forms.Panel
    Public WithEvents ExpirationGroup As System.Windows.Forms.Panel
    Public cmdZamek(1) As System.Windows.Forms.Button
    Public dtpCas(1) As System.Windows.Forms.DateTimePicker
    Public dtpDatum(1) As System.Windows.Forms.DateTimePicker
    Public lblZamek(2) As System.Windows.Forms.Label
    Public optZamek(2) As System.Windows.Forms.RadioButton
    Public pnlPodklad(1) As System.Windows.Forms.Panel
End Class
End Namespace
