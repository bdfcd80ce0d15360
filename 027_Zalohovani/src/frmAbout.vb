Imports System.Windows.Forms

Friend Class frmAbout
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Closing is the only way out of the form that this class itself provides; the OK button does
	''' nothing else.
	''' </summary>
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

		Me.Close()
		
	End Sub
	
	Private Sub frmAbout_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		lblPopis.Text = My.Application.Info.Title
		' The path is assembled from the assembly name plus ".exe", so it matches the real file
		' only when the executable carries that name.
		lblFile.Text = My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & ".exe"
		lblVerze.Text = "Verze: " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision.ToString("000")
		lblCopyRight.Text = My.Application.Info.Copyright
		IconImage.Image = My.Resources.ZalohaW
	End Sub
End Class
