<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDekodovatIdentifikacniUdaje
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDekodovatIdentifikacniUdaje))
        Me.lblSourceZipPath = New System.Windows.Forms.Label()
        Me.txtSourceZipPath = New System.Windows.Forms.TextBox()
        Me.btnBrowSourceZipPath = New System.Windows.Forms.Button()
        Me.lblOsobniDekodovaciKod = New System.Windows.Forms.Label()
        Me.txtOsobniDekodovaciKod = New System.Windows.Forms.TextBox()
        Me.lblHesloNadpis = New System.Windows.Forms.Label()
        Me.lblNoveHeslo = New System.Windows.Forms.Label()
        Me.lblPotvrdHeslo = New System.Windows.Forms.Label()
        Me.txtNoveHeslo = New System.Windows.Forms.TextBox()
        Me.txtPotvrdHeslo = New System.Windows.Forms.TextBox()
        Me.btnDekodovat = New System.Windows.Forms.Button()
        Me.picLine = New System.Windows.Forms.PictureBox()
        Me.lblNadpisUdajeCSUIS = New System.Windows.Forms.Label()
        Me.lblLoginCSUIS = New System.Windows.Forms.Label()
        Me.lblHesloCSUIS = New System.Windows.Forms.Label()
        Me.lblKontrolniSoucetCSUIS = New System.Windows.Forms.Label()
        Me.txtLoginCSUIS = New System.Windows.Forms.TextBox()
        Me.txtHesloCSUIS = New System.Windows.Forms.TextBox()
        Me.txtKontrolniSoucetCSUIS = New System.Windows.Forms.TextBox()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.picLine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblSourceZipPath
        '
        Me.lblSourceZipPath.AutoSize = True
        Me.lblSourceZipPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblSourceZipPath.Location = New System.Drawing.Point(12, 11)
        Me.lblSourceZipPath.Name = "lblSourceZipPath"
        Me.lblSourceZipPath.Size = New System.Drawing.Size(437, 13)
        Me.lblSourceZipPath.TabIndex = 0
        Me.lblSourceZipPath.Text = "Zadejte cestu k ZIP souboru, který jste obdržel(a) od statutárního zástupce účetní" & _
    " jednotky"
        '
        'txtSourceZipPath
        '
        Me.txtSourceZipPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSourceZipPath.Location = New System.Drawing.Point(12, 29)
        Me.txtSourceZipPath.Name = "txtSourceZipPath"
        Me.txtSourceZipPath.Size = New System.Drawing.Size(749, 20)
        Me.txtSourceZipPath.TabIndex = 1
        '
        'btnBrowSourceZipPath
        '
        Me.btnBrowSourceZipPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowSourceZipPath.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnBrowSourceZipPath.Location = New System.Drawing.Point(762, 28)
        Me.btnBrowSourceZipPath.Name = "btnBrowSourceZipPath"
        Me.btnBrowSourceZipPath.Size = New System.Drawing.Size(22, 22)
        Me.btnBrowSourceZipPath.TabIndex = 2
        Me.btnBrowSourceZipPath.Text = "…"
        Me.btnBrowSourceZipPath.UseVisualStyleBackColor = True
        '
        'lblOsobniDekodovaciKod
        '
        Me.lblOsobniDekodovaciKod.AutoSize = True
        Me.lblOsobniDekodovaciKod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblOsobniDekodovaciKod.Location = New System.Drawing.Point(12, 64)
        Me.lblOsobniDekodovaciKod.Name = "lblOsobniDekodovaciKod"
        Me.lblOsobniDekodovaciKod.Size = New System.Drawing.Size(435, 13)
        Me.lblOsobniDekodovaciKod.TabIndex = 3
        Me.lblOsobniDekodovaciKod.Text = "Zadejte osobní dekódovací kód, který jste obdržel(a) od CSÚIS poštou do vlastních" & _
    " rukou"
        '
        'txtOsobniDekodovaciKod
        '
        Me.txtOsobniDekodovaciKod.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtOsobniDekodovaciKod.Location = New System.Drawing.Point(13, 82)
        Me.txtOsobniDekodovaciKod.Name = "txtOsobniDekodovaciKod"
        Me.txtOsobniDekodovaciKod.Size = New System.Drawing.Size(748, 20)
        Me.txtOsobniDekodovaciKod.TabIndex = 4
        '
        'lblHesloNadpis
        '
        Me.lblHesloNadpis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblHesloNadpis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblHesloNadpis.Location = New System.Drawing.Point(12, 117)
        Me.lblHesloNadpis.Name = "lblHesloNadpis"
        Me.lblHesloNadpis.Size = New System.Drawing.Size(756, 68)
        Me.lblHesloNadpis.TabIndex = 5
        Me.lblHesloNadpis.Text = resources.GetString("lblHesloNadpis.Text")
        '
        'lblNoveHeslo
        '
        Me.lblNoveHeslo.AutoSize = True
        Me.lblNoveHeslo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblNoveHeslo.Location = New System.Drawing.Point(12, 189)
        Me.lblNoveHeslo.Name = "lblNoveHeslo"
        Me.lblNoveHeslo.Size = New System.Drawing.Size(131, 13)
        Me.lblNoveHeslo.TabIndex = 6
        Me.lblNoveHeslo.Text = "Nové heslo k ZIP archivu:"
        '
        'lblPotvrdHeslo
        '
        Me.lblPotvrdHeslo.AutoSize = True
        Me.lblPotvrdHeslo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblPotvrdHeslo.Location = New System.Drawing.Point(12, 217)
        Me.lblPotvrdHeslo.Name = "lblPotvrdHeslo"
        Me.lblPotvrdHeslo.Size = New System.Drawing.Size(151, 13)
        Me.lblPotvrdHeslo.TabIndex = 7
        Me.lblPotvrdHeslo.Text = "Potvrzení hesla k ZIP archivu:"
        '
        'txtNoveHeslo
        '
        Me.txtNoveHeslo.Location = New System.Drawing.Point(167, 186)
        Me.txtNoveHeslo.Name = "txtNoveHeslo"
        Me.txtNoveHeslo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNoveHeslo.Size = New System.Drawing.Size(152, 20)
        Me.txtNoveHeslo.TabIndex = 8
        '
        'txtPotvrdHeslo
        '
        Me.txtPotvrdHeslo.Location = New System.Drawing.Point(167, 215)
        Me.txtPotvrdHeslo.Name = "txtPotvrdHeslo"
        Me.txtPotvrdHeslo.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPotvrdHeslo.Size = New System.Drawing.Size(152, 20)
        Me.txtPotvrdHeslo.TabIndex = 9
        '
        'btnDekodovat
        '
        Me.btnDekodovat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDekodovat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnDekodovat.Location = New System.Drawing.Point(685, 203)
        Me.btnDekodovat.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btnDekodovat.Name = "btnDekodovat"
        Me.btnDekodovat.Size = New System.Drawing.Size(76, 30)
        Me.btnDekodovat.TabIndex = 10
        Me.btnDekodovat.Text = "Dekódovat"
        Me.btnDekodovat.UseVisualStyleBackColor = True
        '
        'picLine
        '
        Me.picLine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picLine.BackColor = System.Drawing.SystemColors.ControlDark
        Me.picLine.Location = New System.Drawing.Point(13, 253)
        Me.picLine.Name = "picLine"
        Me.picLine.Size = New System.Drawing.Size(748, 2)
        Me.picLine.TabIndex = 12
        Me.picLine.TabStop = False
        '
        'lblNadpisUdajeCSUIS
        '
        Me.lblNadpisUdajeCSUIS.AutoSize = True
        Me.lblNadpisUdajeCSUIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblNadpisUdajeCSUIS.Location = New System.Drawing.Point(12, 271)
        Me.lblNadpisUdajeCSUIS.Name = "lblNadpisUdajeCSUIS"
        Me.lblNadpisUdajeCSUIS.Size = New System.Drawing.Size(192, 13)
        Me.lblNadpisUdajeCSUIS.TabIndex = 13
        Me.lblNadpisUdajeCSUIS.Text = "Dekódované osobní přístupové údaje:"
        '
        'lblLoginCSUIS
        '
        Me.lblLoginCSUIS.AutoSize = True
        Me.lblLoginCSUIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblLoginCSUIS.Location = New System.Drawing.Point(12, 304)
        Me.lblLoginCSUIS.Name = "lblLoginCSUIS"
        Me.lblLoginCSUIS.Size = New System.Drawing.Size(206, 13)
        Me.lblLoginCSUIS.TabIndex = 14
        Me.lblLoginCSUIS.Text = "Přístupové jméno pro přihlášení k CSÚIS:"
        '
        'lblHesloCSUIS
        '
        Me.lblHesloCSUIS.AutoSize = True
        Me.lblHesloCSUIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblHesloCSUIS.Location = New System.Drawing.Point(12, 330)
        Me.lblHesloCSUIS.Name = "lblHesloCSUIS"
        Me.lblHesloCSUIS.Size = New System.Drawing.Size(203, 13)
        Me.lblHesloCSUIS.TabIndex = 15
        Me.lblHesloCSUIS.Text = "Přístupové heslo pro přihlášení k CSÚIS:"
        '
        'lblKontrolniSoucetCSUIS
        '
        Me.lblKontrolniSoucetCSUIS.AutoSize = True
        Me.lblKontrolniSoucetCSUIS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lblKontrolniSoucetCSUIS.Location = New System.Drawing.Point(12, 356)
        Me.lblKontrolniSoucetCSUIS.Name = "lblKontrolniSoucetCSUIS"
        Me.lblKontrolniSoucetCSUIS.Size = New System.Drawing.Size(254, 13)
        Me.lblKontrolniSoucetCSUIS.TabIndex = 16
        Me.lblKontrolniSoucetCSUIS.Text = "Ověřovací kontrolní součet pro odeslání do CSÚIS:"
        '
        'txtLoginCSUIS
        '
        Me.txtLoginCSUIS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLoginCSUIS.BackColor = System.Drawing.SystemColors.Control
        Me.txtLoginCSUIS.Location = New System.Drawing.Point(271, 297)
        Me.txtLoginCSUIS.Name = "txtLoginCSUIS"
        Me.txtLoginCSUIS.ReadOnly = True
        Me.txtLoginCSUIS.Size = New System.Drawing.Size(490, 20)
        Me.txtLoginCSUIS.TabIndex = 17
        '
        'txtHesloCSUIS
        '
        Me.txtHesloCSUIS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHesloCSUIS.BackColor = System.Drawing.SystemColors.Control
        Me.txtHesloCSUIS.Location = New System.Drawing.Point(271, 323)
        Me.txtHesloCSUIS.Name = "txtHesloCSUIS"
        Me.txtHesloCSUIS.ReadOnly = True
        Me.txtHesloCSUIS.Size = New System.Drawing.Size(490, 20)
        Me.txtHesloCSUIS.TabIndex = 18
        '
        'txtKontrolniSoucetCSUIS
        '
        Me.txtKontrolniSoucetCSUIS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtKontrolniSoucetCSUIS.BackColor = System.Drawing.SystemColors.Control
        Me.txtKontrolniSoucetCSUIS.Location = New System.Drawing.Point(271, 349)
        Me.txtKontrolniSoucetCSUIS.Name = "txtKontrolniSoucetCSUIS"
        Me.txtKontrolniSoucetCSUIS.ReadOnly = True
        Me.txtKontrolniSoucetCSUIS.Size = New System.Drawing.Size(490, 20)
        Me.txtKontrolniSoucetCSUIS.TabIndex = 19
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.btnClose.Location = New System.Drawing.Point(685, 392)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(76, 30)
        Me.btnClose.TabIndex = 20
        Me.btnClose.Text = "Zavřít"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmDekodovatIdentifikacniUdaje
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 444)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txtKontrolniSoucetCSUIS)
        Me.Controls.Add(Me.txtHesloCSUIS)
        Me.Controls.Add(Me.txtLoginCSUIS)
        Me.Controls.Add(Me.lblKontrolniSoucetCSUIS)
        Me.Controls.Add(Me.lblHesloCSUIS)
        Me.Controls.Add(Me.lblLoginCSUIS)
        Me.Controls.Add(Me.lblNadpisUdajeCSUIS)
        Me.Controls.Add(Me.picLine)
        Me.Controls.Add(Me.btnDekodovat)
        Me.Controls.Add(Me.txtPotvrdHeslo)
        Me.Controls.Add(Me.txtNoveHeslo)
        Me.Controls.Add(Me.lblPotvrdHeslo)
        Me.Controls.Add(Me.lblNoveHeslo)
        Me.Controls.Add(Me.lblHesloNadpis)
        Me.Controls.Add(Me.txtOsobniDekodovaciKod)
        Me.Controls.Add(Me.lblOsobniDekodovaciKod)
        Me.Controls.Add(Me.btnBrowSourceZipPath)
        Me.Controls.Add(Me.txtSourceZipPath)
        Me.Controls.Add(Me.lblSourceZipPath)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(409, 460)
        Me.Name = "frmDekodovatIdentifikacniUdaje"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dekódovat osobní přístupové údaje"
        CType(Me.picLine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSourceZipPath As System.Windows.Forms.Label
    Friend WithEvents txtSourceZipPath As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowSourceZipPath As System.Windows.Forms.Button
    Friend WithEvents lblOsobniDekodovaciKod As System.Windows.Forms.Label
    Friend WithEvents txtOsobniDekodovaciKod As System.Windows.Forms.TextBox
    Friend WithEvents lblHesloNadpis As System.Windows.Forms.Label
    Friend WithEvents lblNoveHeslo As System.Windows.Forms.Label
    Friend WithEvents lblPotvrdHeslo As System.Windows.Forms.Label
    Friend WithEvents txtNoveHeslo As System.Windows.Forms.TextBox
    Friend WithEvents txtPotvrdHeslo As System.Windows.Forms.TextBox
    Friend WithEvents btnDekodovat As System.Windows.Forms.Button
    Friend WithEvents picLine As System.Windows.Forms.PictureBox
    Friend WithEvents lblNadpisUdajeCSUIS As System.Windows.Forms.Label
    Friend WithEvents lblLoginCSUIS As System.Windows.Forms.Label
    Friend WithEvents lblHesloCSUIS As System.Windows.Forms.Label
    Friend WithEvents lblKontrolniSoucetCSUIS As System.Windows.Forms.Label
    Friend WithEvents txtLoginCSUIS As System.Windows.Forms.TextBox
    Friend WithEvents txtHesloCSUIS As System.Windows.Forms.TextBox
    Friend WithEvents txtKontrolniSoucetCSUIS As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
