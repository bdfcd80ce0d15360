<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSendMail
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSendMail))
        Me.txtTo = New System.Windows.Forms.TextBox()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.txtCc = New System.Windows.Forms.TextBox()
        Me.txtBc = New System.Windows.Forms.TextBox()
        Me.txtSubject = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtBody = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lstAttach = New System.Windows.Forms.ListBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.btnNastaveni = New System.Windows.Forms.Button()
        Me.btnKomu = New System.Windows.Forms.Button()
        Me.btnKopie = New System.Windows.Forms.Button()
        Me.btnSkryta = New System.Windows.Forms.Button()
        Me.ttpToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.spcMailMessage = New System.Windows.Forms.SplitContainer()
        CType(Me.spcMailMessage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcMailMessage.Panel1.SuspendLayout()
        Me.spcMailMessage.Panel2.SuspendLayout()
        Me.spcMailMessage.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtTo
        '
        Me.txtTo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtTo.Location = New System.Drawing.Point(76, 7)
        Me.txtTo.Name = "txtTo"
        Me.txtTo.Size = New System.Drawing.Size(626, 22)
        Me.txtTo.TabIndex = 1
        '
        'btnSend
        '
        Me.btnSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnSend.Location = New System.Drawing.Point(580, 378)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(120, 28)
        Me.btnSend.TabIndex = 15
        Me.btnSend.Text = "&Odeslat!"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'txtCc
        '
        Me.txtCc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCc.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtCc.Location = New System.Drawing.Point(76, 39)
        Me.txtCc.Name = "txtCc"
        Me.txtCc.Size = New System.Drawing.Size(626, 22)
        Me.txtCc.TabIndex = 3
        '
        'txtBc
        '
        Me.txtBc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBc.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtBc.Location = New System.Drawing.Point(76, 69)
        Me.txtBc.Name = "txtBc"
        Me.txtBc.Size = New System.Drawing.Size(626, 22)
        Me.txtBc.TabIndex = 5
        '
        'txtSubject
        '
        Me.txtSubject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubject.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtSubject.Location = New System.Drawing.Point(76, 100)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(626, 22)
        Me.txtSubject.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Předmět:"
        '
        'txtBody
        '
        Me.txtBody.AllowDrop = True
        Me.txtBody.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtBody.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.txtBody.Location = New System.Drawing.Point(76, 130)
        Me.txtBody.Multiline = True
        Me.txtBody.Name = "txtBody"
        Me.txtBody.Size = New System.Drawing.Size(626, 139)
        Me.txtBody.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 130)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Tělo zprávy:"
        '
        'lstAttach
        '
        Me.lstAttach.AllowDrop = True
        Me.lstAttach.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstAttach.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.lstAttach.FormattingEnabled = True
        Me.lstAttach.IntegralHeight = False
        Me.lstAttach.ItemHeight = 16
        Me.lstAttach.Location = New System.Drawing.Point(76, 3)
        Me.lstAttach.Name = "lstAttach"
        Me.lstAttach.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstAttach.Size = New System.Drawing.Size(626, 79)
        Me.lstAttach.TabIndex = 11
        Me.ttpToolTip.SetToolTip(Me.lstAttach, "Seznam příloh e-mailové zprávy - přidávat další lze přetažením souborů myší")
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Přílohy:"
        '
        'btnAdd
        '
        Me.btnAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAdd.Location = New System.Drawing.Point(202, 378)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(120, 28)
        Me.btnAdd.TabIndex = 12
        Me.btnAdd.Text = "  &Přidat přílohu ..."
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRemove.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRemove.Location = New System.Drawing.Point(328, 378)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(120, 28)
        Me.btnRemove.TabIndex = 13
        Me.btnRemove.Text = "O&dstranit přílohu"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'btnNastaveni
        '
        Me.btnNastaveni.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNastaveni.Location = New System.Drawing.Point(454, 378)
        Me.btnNastaveni.Name = "btnNastaveni"
        Me.btnNastaveni.Size = New System.Drawing.Size(120, 28)
        Me.btnNastaveni.TabIndex = 14
        Me.btnNastaveni.Text = " &Nastavení ..."
        Me.btnNastaveni.UseVisualStyleBackColor = True
        '
        'btnKomu
        '
        Me.btnKomu.Location = New System.Drawing.Point(12, 6)
        Me.btnKomu.Name = "btnKomu"
        Me.btnKomu.Size = New System.Drawing.Size(58, 23)
        Me.btnKomu.TabIndex = 0
        Me.btnKomu.Text = "Komu:"
        Me.btnKomu.UseVisualStyleBackColor = True
        '
        'btnKopie
        '
        Me.btnKopie.Location = New System.Drawing.Point(12, 38)
        Me.btnKopie.Name = "btnKopie"
        Me.btnKopie.Size = New System.Drawing.Size(58, 23)
        Me.btnKopie.TabIndex = 2
        Me.btnKopie.Text = "Kopie:"
        Me.btnKopie.UseVisualStyleBackColor = True
        '
        'btnSkryta
        '
        Me.btnSkryta.Location = New System.Drawing.Point(12, 69)
        Me.btnSkryta.Name = "btnSkryta"
        Me.btnSkryta.Size = New System.Drawing.Size(58, 23)
        Me.btnSkryta.TabIndex = 4
        Me.btnSkryta.Text = "Skrytá:"
        Me.btnSkryta.UseVisualStyleBackColor = True
        '
        'ttpToolTip
        '
        Me.ttpToolTip.IsBalloon = True
        '
        'spcMailMessage
        '
        Me.spcMailMessage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spcMailMessage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.spcMailMessage.Location = New System.Drawing.Point(3, 3)
        Me.spcMailMessage.Name = "spcMailMessage"
        Me.spcMailMessage.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcMailMessage.Panel1
        '
        Me.spcMailMessage.Panel1.Controls.Add(Me.btnKomu)
        Me.spcMailMessage.Panel1.Controls.Add(Me.btnSkryta)
        Me.spcMailMessage.Panel1.Controls.Add(Me.txtTo)
        Me.spcMailMessage.Panel1.Controls.Add(Me.btnKopie)
        Me.spcMailMessage.Panel1.Controls.Add(Me.txtCc)
        Me.spcMailMessage.Panel1.Controls.Add(Me.txtBc)
        Me.spcMailMessage.Panel1.Controls.Add(Me.txtSubject)
        Me.spcMailMessage.Panel1.Controls.Add(Me.txtBody)
        Me.spcMailMessage.Panel1.Controls.Add(Me.Label4)
        Me.spcMailMessage.Panel1.Controls.Add(Me.Label5)
        '
        'spcMailMessage.Panel2
        '
        Me.spcMailMessage.Panel2.Controls.Add(Me.lstAttach)
        Me.spcMailMessage.Panel2.Controls.Add(Me.Label6)
        Me.spcMailMessage.Size = New System.Drawing.Size(709, 368)
        Me.spcMailMessage.SplitterDistance = 276
        Me.spcMailMessage.TabIndex = 16
        '
        'frmSendMail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(712, 408)
        Me.Controls.Add(Me.spcMailMessage)
        Me.Controls.Add(Me.btnNastaveni)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.btnSend)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmSendMail"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nová e-mailová zpráva"
        Me.spcMailMessage.Panel1.ResumeLayout(False)
        Me.spcMailMessage.Panel1.PerformLayout()
        Me.spcMailMessage.Panel2.ResumeLayout(False)
        Me.spcMailMessage.Panel2.PerformLayout()
        CType(Me.spcMailMessage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcMailMessage.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtTo As System.Windows.Forms.TextBox
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents txtCc As System.Windows.Forms.TextBox
    Friend WithEvents txtBc As System.Windows.Forms.TextBox
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtBody As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lstAttach As System.Windows.Forms.ListBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnNastaveni As System.Windows.Forms.Button
    Friend WithEvents btnKomu As System.Windows.Forms.Button
    Friend WithEvents btnKopie As System.Windows.Forms.Button
    Friend WithEvents btnSkryta As System.Windows.Forms.Button
    Friend WithEvents ttpToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents spcMailMessage As System.Windows.Forms.SplitContainer
End Class
