''' <summary>
''' About dialog that shows the application title and version over an embedded background image and
''' icon, which the constructor loads. The MouseDown, MouseMove and MouseUp handlers share drag,
''' mousex and mousey so the form can be dragged by its client area, and keys change its opacity.
''' btnHistorieDb and btnDetaily open modal child dialogs and then reset DialogResult so this dialog
''' stays open. ShowAsTitleScreen shows the same form centered with all three buttons hidden.
''' </summary>
Public Class frmAbout

    Private mEmbeddedResourcesHelper As New EmbeddedResourcesHelper
    ''' <summary>
    ''' True only between MouseDown and MouseUp; while it is set, MouseMove moves the form.
    ''' </summary>
    Private drag As Boolean
    ''' <summary>
    ''' Cursor offset from the form's top-left corner in screen coordinates, taken at MouseDown so
    ''' the grab point stays under the cursor.
    ''' </summary>
    Private mousex As Integer
    Private mousey As Integer

#Region "Klávesové akcelerátory + pod ou číselného bloku - průhlednost formuláře"
    Private Sub frmAbout_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Add Or e.KeyCode = Keys.PageUp Then
            Opacity += 0.05
        End If
        If e.KeyCode = Keys.Subtract Or e.KeyCode = Keys.PageDown Then
            ' The test runs before subtracting, so opacity can end one step below 0.2 but no
            ' lower.
            If Opacity > 0.2 Then
                Opacity -= 0.05
            End If
        End If
    End Sub

    Private Sub frmAbout_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Ctrl+F8 deliberately throws so the application's error handling can be tried; the
        ' message tells the user to continue.
        If e.KeyCode = Keys.F8 And e.Control Then
            Throw New Exception("Toto je testovací vyvolání výjimky pro testování reakce systému na chybu." & vbCrLf & "Nyní pokračujte klepnutím na <Pokračovat>")
        End If
    End Sub
#End Region

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim temNazevApp As String

        ' Falls back to the assembly name without extension when no title is set.
        If My.Application.Info.Title <> "" Then
            temNazevApp = My.Application.Info.Title
        Else
            temNazevApp = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("O aplikaci {0}", temNazevApp)

#Disable Warning BC42016, BC42016
        With My.Application.Info.Version
            Me.lblVersion.Text = .Major & "." & Format(.Minor, "00") & "." & Format(.MinorRevision, "000")
        End With
#Enable Warning BC42016, BC42016
        Me.Opacity = 0.9
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' Cancel closes the modal dialog; callers get Cancel, not OK.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnHistorieDb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHistorieDb.Click
        Using frmHistorieDb_ As New frmHistorieDb
            frmHistorieDb_.ShowDialog()
        End Using
        ' Setting None after the child dialog closes keeps this dialog open even if a DialogResult
        ' was set for the button.
        Me.DialogResult = Windows.Forms.DialogResult.None
    End Sub

    Private Sub btnDetaily_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetaily.Click
        Using frmSysInfo_ As New frmSysInfo
            frmSysInfo_.ShowDialog()
        End Using
        Me.DialogResult = Windows.Forms.DialogResult.None
    End Sub

#Region "Constructor"
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        LoadPictures()
    End Sub

    Private Sub LoadPictures()
        Me.BackgroundImage = mEmbeddedResourcesHelper.GetResourceImage("LogonScreenFenix.png")
        Icon = mEmbeddedResourcesHelper.GetResourceIcon("101_Fenix.ico")
    End Sub
#End Region

    Private Sub frm_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        drag = True
        mousex = Cursor.Position.X - Me.Left
        mousey = Cursor.Position.Y - Me.Top
    End Sub

    Private Sub frm_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If drag Then
            Me.Top = Cursor.Position.Y - mousey
            Me.Left = Cursor.Position.X - mousex
        End If
    End Sub

    Private Sub frmL_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        drag = False
    End Sub

    Public Sub ShowAsTitleScreen()
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.btnDetaily.Visible = False
        Me.btnHistorieDb.Visible = False
        Me.btnOk.Visible = False
        ' The buttons are hidden before ShowDialog, which blocks the caller until the form closes.
        Me.ShowDialog()
    End Sub
End Class
