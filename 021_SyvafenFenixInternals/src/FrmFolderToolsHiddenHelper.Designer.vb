<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFolderToolsHiddenHelper
  Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTipMain As System.Windows.Forms.ToolTip
	Public HelperOpen As System.Windows.Forms.OpenFileDialog
	Public HelperSave As System.Windows.Forms.SaveFileDialog
	Public HelperFont As System.Windows.Forms.FontDialog
	Public HelperColor As System.Windows.Forms.ColorDialog
	Public HelperPrint As System.Windows.Forms.PrintDialog
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFolderToolsHiddenHelper))
		Me.ToolTipMain = New System.Windows.Forms.ToolTip(Me.components)
		Me.HelperOpen = New System.Windows.Forms.OpenFileDialog
		Me.HelperSave = New System.Windows.Forms.SaveFileDialog
		Me.HelperFont = New System.Windows.Forms.FontDialog
		Me.HelperColor = New System.Windows.Forms.ColorDialog
		Me.HelperPrint = New System.Windows.Forms.PrintDialog
		Me.FolderBrowserHelper = New System.Windows.Forms.FolderBrowserDialog
		Me.SuspendLayout()
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(439, 372)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(308, 293)
		Me.Name = "FrmFolderToolsHiddenHelper"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Form1"
		Me.ResumeLayout(False)
	End Sub
  Friend WithEvents FolderBrowserHelper As System.Windows.Forms.FolderBrowserDialog
#End Region 
End Class
