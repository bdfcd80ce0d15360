' Builds a message dialog on top of MessageWithDetailForm, adding a title, message, icon and one
' or two result buttons to the expandable detail text. The constructors fill in the texts. arrange
' then pushes the current icon and button set onto the controls and presets the result to the
' rightmost button's meaning. The five-argument constructor runs arrange a second time, after the
' icon and button set are stored. Only the second button's click replaces the preset through
' setResult, and callers read the outcome from Result.
Imports System.Drawing

Partial Public Class MessageBoxWithDetailForm
    Inherits Syvafen.Fenix.SpolecneKlient.MessageWithDetailForm


    ''' <summary>
    ''' Button positions are counted from the right edge: btnOK is the first and btnResultButtonTwo
    ''' the second, and setResult interprets them against _buttons.
    ''' </summary>
    Private Enum ButtonNumber
        FirstFromRight = 0
        SecondFromRight = 1
    End Enum

    ''' <summary>
    ''' Holds the choice callers read once the dialog is done; arrange presets it and
    ''' btnResultButtonTwo_Click replaces it.
    ''' </summary>
    Private _result As MessageBoxWithDetailResult
    ''' <summary>
    ''' These defaults drive the first arrange pass in the three-argument constructor, before any
    ''' caller-supplied icon or buttons exist.
    ''' </summary>
    Private _iconType As MessageBoxIcon = MessageBoxIcon.Information
    Private _buttons As MessageBoxWithDetailButtons = MessageBoxWithDetailButtons.OK

    Private mEmbeddedResourcesHelper As New EmbeddedResourcesHelper

    Friend Property Title() As String
        Get
            Return Me.Text
        End Get
        Set(ByVal value As String)
            Me.Text = value
        End Set
    End Property

    Friend Property Message() As String
        Get
            Return Me.lblText.Text
        End Get
        Set(ByVal value As String)
            Me.lblText.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Setting the icon also refreshes the picture box and the window icon; MessageBoxIcon.None
    ''' yields no icon, so the picture is hidden and the form icon cleared.
    ''' </summary>
    Friend Property IconType() As MessageBoxIcon
        Get
            Return _iconType
        End Get
        Set(ByVal value As MessageBoxIcon)
            _iconType = value

            Dim messageIcon As System.Drawing.Icon = GetMessageIcon(value)
            If messageIcon IsNot Nothing Then
                Me.picError.Image = messageIcon.ToBitmap()
                Me.picError.Visible = True
                Me.Icon = messageIcon
            Else
                Me.picError.Visible = False
                Me.Icon = Nothing
            End If
        End Set
    End Property

    Friend ReadOnly Property Buttons() As MessageBoxWithDetailButtons
        Get
            Return _buttons
        End Get
    End Property

    Friend ReadOnly Property Result() As MessageBoxWithDetailResult
        Get
            Return _result
        End Get
    End Property

    ''' <summary>
    ''' For OK, only the first position is valid and the second throws. For PokracovatUkoncit, the
    ''' first gives Ukoncit and the second Pokracovat. Any other button set leaves newResult at the
    ''' enum's zero value.
    ''' </summary>
    Private Sub setResult(ByVal pressedButtonNumber As ButtonNumber)
        Dim newResult As New MessageBoxWithDetailResult

        Select Case pressedButtonNumber
            Case ButtonNumber.FirstFromRight
                Select Case _buttons
                    Case MessageBoxWithDetailButtons.OK
                        newResult = MessageBoxWithDetailResult.OK
                    Case MessageBoxWithDetailButtons.PokracovatUkoncit
                        newResult = MessageBoxWithDetailResult.Ukoncit
                End Select

            Case ButtonNumber.SecondFromRight
                Select Case _buttons
                    Case MessageBoxWithDetailButtons.OK
                        Throw New Exception("Chyba dialogového okna. Zvoleno neplatné tlačítko.")
                    Case MessageBoxWithDetailButtons.PokracovatUkoncit
                        newResult = MessageBoxWithDetailResult.Pokracovat
                End Select
        End Select

        _result = newResult
    End Sub

    ''' <summary>
    ''' With OK, only btnOK shows and Enter triggers it. With PokracovatUkoncit, btnOK shows Ukončit
    ''' for Enter and btnResultButtonTwo shows Pokračovat for Esc. The leading '&amp;' makes the
    ''' first letter an Alt mnemonic. The final preset means a dialog closed without the second
    ''' button reports OK or Ukoncit.
    ''' </summary>
    Private Sub arrange()
        Me.Text = Title
        Me.lblText.Text = Message
        ' Assigning through the property rather than the field reruns the setter, so the picture
        ' and window icon match _iconType.
        Me.IconType = _iconType

        Select Case _buttons
            Case MessageBoxWithDetailButtons.OK
                btnResultButtonTwo.Visible = False

                btnOK.Visible = True
                btnOK.Text = "&" & GetButtonText(MessageBoxWithDetailResult.OK)
                btnOK.Focus()

                Me.AcceptButton = btnOK
                Me.CancelButton = Nothing

            Case MessageBoxWithDetailButtons.PokracovatUkoncit
                With Me.btnOK
                    .Text = "&" & GetButtonText(MessageBoxWithDetailResult.Ukoncit)
                    .Visible = True
                    .Focus()
                End With

                With Me.btnResultButtonTwo
                    .Text = "&" & GetButtonText(MessageBoxWithDetailResult.Pokracovat)
                    .Visible = True
                End With

                Me.AcceptButton = btnOK
                Me.CancelButton = btnResultButtonTwo

        End Select

        Me.setResult(ButtonNumber.FirstFromRight)
    End Sub

    ''' <summary>
    ''' MessageBoxIcon aliases such as Asterisk, Exclamation, Hand and Stop share values with the
    ''' listed members and land in their cases; only values outside the enum reach WinLogo.
    ''' </summary>
    Public Overloads Shared Function GetMessageIcon(ByVal iconType As MessageBoxIcon) As System.Drawing.Icon
        Dim messageIcon As System.Drawing.Icon

        Select Case iconType
            Case MessageBoxIcon.Information
                messageIcon = System.Drawing.SystemIcons.Asterisk

            Case MessageBoxIcon.Error
                messageIcon = System.Drawing.SystemIcons.Error

            Case MessageBoxIcon.Warning
                messageIcon = System.Drawing.SystemIcons.Exclamation

            Case MessageBoxIcon.None
                messageIcon = Nothing

            Case MessageBoxIcon.Question
                messageIcon = System.Drawing.SystemIcons.Question

            Case Else
                messageIcon = System.Drawing.SystemIcons.WinLogo

        End Select

        Return messageIcon
    End Function

    ''' <summary>
    ''' An unrecognized result throws instead of producing a button with no caption.
    ''' </summary>
    Public Overloads Shared Function GetButtonText(ByVal button As MessageBoxWithDetailResult) As String
        Dim buttonText As String

        Select Case button
            Case MessageBoxWithDetailResult.OK
                buttonText = "OK"

            Case MessageBoxWithDetailResult.Pokracovat
                buttonText = "Pokračovat"

            Case MessageBoxWithDetailResult.Ukoncit
                buttonText = "Ukončit"

            Case Else
                Throw New Exception("Neočekávaný typ tlačítka """ & button.ToString() & """.")

        End Select

        Return buttonText
    End Function

    ''' <summary>
    ''' The title, message and detail are joined with CRLF into one text, so the detail is copied
    ''' even while its box is collapsed.
    ''' </summary>
    Private Sub btnCopyToClipboard_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCopyToClipboard.Click
        ' do schránky nakopírujeme celé okno s nadpisem i textem
        System.Windows.Forms.Clipboard.SetDataObject(Me.Text & vbCrLf & Me.lblText.Text & vbCrLf & Me.txtDetail.Text)
    End Sub

    ''' <summary>
    ''' Only the second button records a choice here; btnOK closes through the base form and keeps
    ''' the preset from arrange.
    ''' </summary>
    Private Sub btnResultButtonTwo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnResultButtonTwo.Click
        Me.setResult(ButtonNumber.SecondFromRight)
    End Sub

    Friend Sub New(ByVal title As String, ByVal message As String, ByVal detailText As String)
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        Me.LoadPictures()

        ' Add any initialization after the InitializeComponent() call.
        Me.Title = title
        Me.Message = message
        Me.DetailText = detailText

        ' This first layout uses the default Information icon and the OK button set.
        Me.arrange()
    End Sub

    ''' <summary>
    ''' Chains to the three-argument constructor, which has already arranged with defaults, then
    ''' stores the requested icon and buttons and arranges again so the layout reflects them.
    ''' </summary>
    Friend Sub New(ByVal title As String, ByVal message As String, ByVal detailText As String, ByVal icon As MessageBoxIcon, ByVal buttons As MessageBoxWithDetailButtons)
        Me.New(title, message, detailText)

        Me.IconType = icon
        Me._buttons = buttons

        Me.arrange()
    End Sub

    Private Sub LoadPictures()
        Me.btnSendByMail.Image = Me.mEmbeddedResourcesHelper.GetResourceImage("avaspace_icon_black.png")
    End Sub

    ''' <summary>
    ''' The shell opens the fixed address with the system's default handler instead of launching it
    ''' as a program.
    ''' </summary>
    Private Sub btnSendByMail_Click(sender As Object, e As EventArgs) Handles btnSendByMail.Click
        Dim myProc As New Process()
        myProc.StartInfo = New ProcessStartInfo With {
            .FileName = "https://ftp.vendor.example/fenix/software/GoToHelpdesk.html",
            .UseShellExecute = True
        }

        myProc.Start()
    End Sub
End Class
