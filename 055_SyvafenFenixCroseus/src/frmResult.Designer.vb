<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmResult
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmResult))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtRetCode = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.ID = New System.Windows.Forms.Label()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtEID = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtStavId = New System.Windows.Forms.TextBox()
        Me.txtStav = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.llbLink = New System.Windows.Forms.LinkLabel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.picStav = New System.Windows.Forms.PictureBox()
        Me.imlObrazky = New System.Windows.Forms.ImageList(Me.components)
        Me.txtStavDetail = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.picStav, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(89, 193)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Volání webové služby:"
        '
        'txtRetCode
        '
        Me.txtRetCode.Location = New System.Drawing.Point(209, 190)
        Me.txtRetCode.Name = "txtRetCode"
        Me.txtRetCode.ReadOnly = True
        Me.txtRetCode.Size = New System.Drawing.Size(100, 20)
        Me.txtRetCode.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(89, 221)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Popis chyby:"
        '
        'txtMessage
        '
        Me.txtMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMessage.Location = New System.Drawing.Point(209, 218)
        Me.txtMessage.Multiline = True
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ReadOnly = True
        Me.txtMessage.Size = New System.Drawing.Size(448, 91)
        Me.txtMessage.TabIndex = 1
        '
        'ID
        '
        Me.ID.AutoSize = True
        Me.ID.Location = New System.Drawing.Point(321, 15)
        Me.ID.Name = "ID"
        Me.ID.Size = New System.Drawing.Size(115, 13)
        Me.ID.TabIndex = 0
        Me.ID.Text = "Identifikátor v Croseus:"
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(445, 12)
        Me.txtID.Name = "txtID"
        Me.txtID.ReadOnly = True
        Me.txtID.Size = New System.Drawing.Size(100, 20)
        Me.txtID.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(93, 15)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Externí identifikátor:"
        '
        'txtEID
        '
        Me.txtEID.Location = New System.Drawing.Point(197, 12)
        Me.txtEID.Name = "txtEID"
        Me.txtEID.ReadOnly = True
        Me.txtEID.Size = New System.Drawing.Size(100, 20)
        Me.txtEID.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(93, 52)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Stav v Croseus:"
        '
        'txtStavId
        '
        Me.txtStavId.Location = New System.Drawing.Point(197, 49)
        Me.txtStavId.Name = "txtStavId"
        Me.txtStavId.ReadOnly = True
        Me.txtStavId.Size = New System.Drawing.Size(30, 20)
        Me.txtStavId.TabIndex = 1
        '
        'txtStav
        '
        Me.txtStav.Location = New System.Drawing.Point(233, 49)
        Me.txtStav.Name = "txtStav"
        Me.txtStav.ReadOnly = True
        Me.txtStav.Size = New System.Drawing.Size(424, 20)
        Me.txtStav.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(93, 131)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(82, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "URL v Croseus:"
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnOk.Location = New System.Drawing.Point(582, 326)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 2
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Location = New System.Drawing.Point(86, 176)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(571, 4)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'llbLink
        '
        Me.llbLink.Location = New System.Drawing.Point(194, 131)
        Me.llbLink.Name = "llbLink"
        Me.llbLink.Size = New System.Drawing.Size(467, 45)
        Me.llbLink.TabIndex = 4
        Me.llbLink.TabStop = True
        Me.llbLink.Text = "https:// ....."
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Location = New System.Drawing.Point(86, 315)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(571, 4)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        '
        'picStav
        '
        Me.picStav.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picStav.Location = New System.Drawing.Point(10, 15)
        Me.picStav.Name = "picStav"
        Me.picStav.Size = New System.Drawing.Size(75, 75)
        Me.picStav.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picStav.TabIndex = 6
        Me.picStav.TabStop = False
        '
        'imlObrazky
        '
        Me.imlObrazky.ImageStream = CType(resources.GetObject("imlObrazky.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlObrazky.TransparentColor = System.Drawing.Color.Transparent
        Me.imlObrazky.Images.SetKeyName(0, "1-UZadavatele.png")
        Me.imlObrazky.Images.SetKeyName(1, "2-VeSchvalovani.png")
        Me.imlObrazky.Images.SetKeyName(2, "4-Zamitnuto.png")
        Me.imlObrazky.Images.SetKeyName(3, "5-Schvaleno.png")
        Me.imlObrazky.Images.SetKeyName(4, "6-Zruseno.png")
        Me.imlObrazky.Images.SetKeyName(5, "7-VracenoArchiv.png")
        Me.imlObrazky.Images.SetKeyName(6, "8-ManulaImport.png")
        '
        'txtStavDetail
        '
        Me.txtStavDetail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtStavDetail.Location = New System.Drawing.Point(197, 79)
        Me.txtStavDetail.Multiline = True
        Me.txtStavDetail.Name = "txtStavDetail"
        Me.txtStavDetail.ReadOnly = True
        Me.txtStavDetail.Size = New System.Drawing.Size(460, 49)
        Me.txtStavDetail.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(93, 82)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Stav detail:"
        '
        'frmResult
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnOk
        Me.ClientSize = New System.Drawing.Size(669, 354)
        Me.Controls.Add(Me.txtStavDetail)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.picStav)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.llbLink)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.txtStav)
        Me.Controls.Add(Me.txtEID)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtStavId)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtMessage)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ID)
        Me.Controls.Add(Me.txtRetCode)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmResult"
        Me.Text = "Stav průvodního dokladu"
        CType(Me.picStav, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtRetCode As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents ID As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtEID As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtStavId As System.Windows.Forms.TextBox
    Friend WithEvents txtStav As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents llbLink As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents picStav As System.Windows.Forms.PictureBox
    Friend WithEvents imlObrazky As System.Windows.Forms.ImageList
    Friend WithEvents txtStavDetail As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
