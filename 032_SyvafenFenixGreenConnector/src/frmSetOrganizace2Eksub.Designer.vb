<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetOrganizace2Eksub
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
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnStorno = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCisloSubjektu = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtEksId = New System.Windows.Forms.TextBox()
        Me.grbFenix = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtEksIC = New System.Windows.Forms.TextBox()
        Me.txtEksNazev = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtOrgNazev = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtOrgTrida = New System.Windows.Forms.TextBox()
        Me.btnPropojitOdpojit = New System.Windows.Forms.Button()
        Me.btnVyhledat = New System.Windows.Forms.Button()
        Me.grbGreen = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtOrgRcIc = New System.Windows.Forms.TextBox()
        Me.txtOrgReference = New System.Windows.Forms.TextBox()
        Me.grbFenix.SuspendLayout()
        Me.grbGreen.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnOk.Location = New System.Drawing.Point(485, 232)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(75, 23)
        Me.btnOk.TabIndex = 0
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        Me.btnOk.Visible = False
        '
        'btnStorno
        '
        Me.btnStorno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStorno.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnStorno.Location = New System.Drawing.Point(566, 232)
        Me.btnStorno.Name = "btnStorno"
        Me.btnStorno.Size = New System.Drawing.Size(75, 23)
        Me.btnStorno.TabIndex = 1
        Me.btnStorno.Text = "Zavřít"
        Me.btnStorno.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Číslo subjektu:"
        '
        'txtCisloSubjektu
        '
        Me.txtCisloSubjektu.Location = New System.Drawing.Point(89, 23)
        Me.txtCisloSubjektu.MaxLength = 8
        Me.txtCisloSubjektu.Name = "txtCisloSubjektu"
        Me.txtCisloSubjektu.ReadOnly = True
        Me.txtCisloSubjektu.Size = New System.Drawing.Size(100, 20)
        Me.txtCisloSubjektu.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "ID ek. subjektu:"
        '
        'txtEksId
        '
        Me.txtEksId.Location = New System.Drawing.Point(89, 23)
        Me.txtEksId.Name = "txtEksId"
        Me.txtEksId.ReadOnly = True
        Me.txtEksId.Size = New System.Drawing.Size(100, 20)
        Me.txtEksId.TabIndex = 3
        '
        'grbFenix
        '
        Me.grbFenix.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbFenix.Controls.Add(Me.Label2)
        Me.grbFenix.Controls.Add(Me.txtEksId)
        Me.grbFenix.Controls.Add(Me.Label4)
        Me.grbFenix.Controls.Add(Me.txtEksIC)
        Me.grbFenix.Controls.Add(Me.txtEksNazev)
        Me.grbFenix.Controls.Add(Me.Label3)
        Me.grbFenix.Location = New System.Drawing.Point(2, 3)
        Me.grbFenix.Name = "grbFenix"
        Me.grbFenix.Size = New System.Drawing.Size(639, 84)
        Me.grbFenix.TabIndex = 4
        Me.grbFenix.TabStop = False
        Me.grbFenix.Text = "Fenix"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(195, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "IČ/RČ:"
        '
        'txtEksIC
        '
        Me.txtEksIC.Location = New System.Drawing.Point(238, 23)
        Me.txtEksIC.Name = "txtEksIC"
        Me.txtEksIC.ReadOnly = True
        Me.txtEksIC.Size = New System.Drawing.Size(113, 20)
        Me.txtEksIC.TabIndex = 3
        '
        'txtEksNazev
        '
        Me.txtEksNazev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEksNazev.Location = New System.Drawing.Point(89, 49)
        Me.txtEksNazev.Name = "txtEksNazev"
        Me.txtEksNazev.ReadOnly = True
        Me.txtEksNazev.Size = New System.Drawing.Size(544, 20)
        Me.txtEksNazev.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Název subjektu:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Název v HeG:"
        '
        'txtOrgNazev
        '
        Me.txtOrgNazev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOrgNazev.Location = New System.Drawing.Point(89, 84)
        Me.txtOrgNazev.Name = "txtOrgNazev"
        Me.txtOrgNazev.ReadOnly = True
        Me.txtOrgNazev.Size = New System.Drawing.Size(544, 20)
        Me.txtOrgNazev.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(46, 61)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Třída:"
        '
        'txtOrgTrida
        '
        Me.txtOrgTrida.Location = New System.Drawing.Point(89, 58)
        Me.txtOrgTrida.Name = "txtOrgTrida"
        Me.txtOrgTrida.ReadOnly = True
        Me.txtOrgTrida.Size = New System.Drawing.Size(100, 20)
        Me.txtOrgTrida.TabIndex = 3
        '
        'btnPropojitOdpojit
        '
        Me.btnPropojitOdpojit.Location = New System.Drawing.Point(290, 23)
        Me.btnPropojitOdpojit.Name = "btnPropojitOdpojit"
        Me.btnPropojitOdpojit.Size = New System.Drawing.Size(89, 23)
        Me.btnPropojitOdpojit.TabIndex = 5
        Me.btnPropojitOdpojit.Text = "Propojit"
        Me.btnPropojitOdpojit.UseVisualStyleBackColor = True
        '
        'btnVyhledat
        '
        Me.btnVyhledat.Location = New System.Drawing.Point(195, 23)
        Me.btnVyhledat.Name = "btnVyhledat"
        Me.btnVyhledat.Size = New System.Drawing.Size(89, 23)
        Me.btnVyhledat.TabIndex = 5
        Me.btnVyhledat.Text = "Vyhledat"
        Me.btnVyhledat.UseVisualStyleBackColor = True
        '
        'grbGreen
        '
        Me.grbGreen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbGreen.Controls.Add(Me.btnVyhledat)
        Me.grbGreen.Controls.Add(Me.Label1)
        Me.grbGreen.Controls.Add(Me.btnPropojitOdpojit)
        Me.grbGreen.Controls.Add(Me.txtCisloSubjektu)
        Me.grbGreen.Controls.Add(Me.Label8)
        Me.grbGreen.Controls.Add(Me.Label7)
        Me.grbGreen.Controls.Add(Me.txtOrgRcIc)
        Me.grbGreen.Controls.Add(Me.Label6)
        Me.grbGreen.Controls.Add(Me.txtOrgReference)
        Me.grbGreen.Controls.Add(Me.txtOrgTrida)
        Me.grbGreen.Controls.Add(Me.txtOrgNazev)
        Me.grbGreen.Controls.Add(Me.Label5)
        Me.grbGreen.Location = New System.Drawing.Point(2, 93)
        Me.grbGreen.Name = "grbGreen"
        Me.grbGreen.Size = New System.Drawing.Size(639, 129)
        Me.grbGreen.TabIndex = 4
        Me.grbGreen.TabStop = False
        Me.grbGreen.Text = "Green"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(385, 61)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "IČ/RČ:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(200, 61)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Reference:"
        '
        'txtOrgRcIc
        '
        Me.txtOrgRcIc.Location = New System.Drawing.Point(431, 58)
        Me.txtOrgRcIc.Name = "txtOrgRcIc"
        Me.txtOrgRcIc.ReadOnly = True
        Me.txtOrgRcIc.Size = New System.Drawing.Size(113, 20)
        Me.txtOrgRcIc.TabIndex = 3
        '
        'txtOrgReference
        '
        Me.txtOrgReference.Location = New System.Drawing.Point(266, 58)
        Me.txtOrgReference.Name = "txtOrgReference"
        Me.txtOrgReference.ReadOnly = True
        Me.txtOrgReference.Size = New System.Drawing.Size(113, 20)
        Me.txtOrgReference.TabIndex = 3
        '
        'frmSetOrganizace2Eksub
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnStorno
        Me.ClientSize = New System.Drawing.Size(647, 267)
        Me.Controls.Add(Me.grbGreen)
        Me.Controls.Add(Me.grbFenix)
        Me.Controls.Add(Me.btnStorno)
        Me.Controls.Add(Me.btnOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MinimizeBox = False
        Me.Name = "frmSetOrganizace2Eksub"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Propojení ekonomického subjektu a Organizace/Občana"
        Me.grbFenix.ResumeLayout(False)
        Me.grbFenix.PerformLayout()
        Me.grbGreen.ResumeLayout(False)
        Me.grbGreen.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnStorno As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCisloSubjektu As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtEksId As System.Windows.Forms.TextBox
    Friend WithEvents grbFenix As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtEksNazev As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtEksIC As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtOrgNazev As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtOrgTrida As System.Windows.Forms.TextBox
    Friend WithEvents btnPropojitOdpojit As System.Windows.Forms.Button
    Friend WithEvents btnVyhledat As System.Windows.Forms.Button
    Friend WithEvents grbGreen As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtOrgRcIc As System.Windows.Forms.TextBox
    Friend WithEvents txtOrgReference As System.Windows.Forms.TextBox
End Class
