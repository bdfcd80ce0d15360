<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVyberOdbc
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
        Me.listViewOdbcPripojeni = New System.Windows.Forms.ListView
        Me.btnVybrat = New System.Windows.Forms.Button
        Me.btnAktualizoat = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'listViewOdbcPripojeni
        '
        Me.listViewOdbcPripojeni.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.listViewOdbcPripojeni.HideSelection = False
        Me.listViewOdbcPripojeni.Location = New System.Drawing.Point(13, 13)
        Me.listViewOdbcPripojeni.Name = "listViewOdbcPripojeni"
        Me.listViewOdbcPripojeni.Size = New System.Drawing.Size(754, 293)
        Me.listViewOdbcPripojeni.TabIndex = 0
        Me.listViewOdbcPripojeni.UseCompatibleStateImageBehavior = False
        '
        'btnVybrat
        '
        Me.btnVybrat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVybrat.Location = New System.Drawing.Point(773, 12)
        Me.btnVybrat.Name = "btnVybrat"
        Me.btnVybrat.Size = New System.Drawing.Size(91, 23)
        Me.btnVybrat.TabIndex = 1
        Me.btnVybrat.Text = "Vybrat"
        Me.btnVybrat.UseVisualStyleBackColor = True
        '
        'btnAktualizoat
        '
        Me.btnAktualizoat.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAktualizoat.Location = New System.Drawing.Point(773, 41)
        Me.btnAktualizoat.Name = "btnAktualizoat"
        Me.btnAktualizoat.Size = New System.Drawing.Size(91, 23)
        Me.btnAktualizoat.TabIndex = 2
        Me.btnAktualizoat.Text = "Aktualizovat"
        Me.btnAktualizoat.UseVisualStyleBackColor = True
        '
        'frmVyberOdbc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(876, 318)
        Me.Controls.Add(Me.btnAktualizoat)
        Me.Controls.Add(Me.btnVybrat)
        Me.Controls.Add(Me.listViewOdbcPripojeni)
        Me.Name = "frmVyberOdbc"
        Me.Text = "Výběr ODBC připojení"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents listViewOdbcPripojeni As System.Windows.Forms.ListView
    Friend WithEvents btnVybrat As System.Windows.Forms.Button
    Friend WithEvents btnAktualizoat As System.Windows.Forms.Button
End Class
