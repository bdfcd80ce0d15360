' Holds a title, message, detail text and icon, and shows them in a modal MessageBoxWithDetailForm
' with the buttons passed in. It returns the result chosen on that form. Properties can be set one
' by one or through the four-argument constructor. Each ShowDialog call creates, shows and
' disposes a new form, so one instance can be shown repeatedly.
Option Strict On

Public Class MessageBoxWithDetail

    Private _title As String
    Private fMessage As String
    Private fDetailText As String
    Private _iconType As MessageBoxIcon
    Private _buttons As MessageBoxWithDetailButtons

    Public Property Title As String
        Get
            Return _title
        End Get
        Set(value As String)
            _title = value
        End Set
    End Property

    Public Property Message As String
        Get
            Return fMessage
        End Get
        Set(value As String)
            fMessage = value
        End Set
    End Property

    Public Property Detailtext As String
        Get
            Return fDetailText
        End Get
        Set(value As String)
            fDetailText = value
        End Set
    End Property

    Public Property IconType As MessageBoxIcon
        Get
            Return _iconType
        End Get
        Set(value As MessageBoxIcon)
            _iconType = value
        End Set
    End Property

    Public Function ShowDialog(ByVal buttons As MessageBoxWithDetailButtons) As MessageBoxWithDetailResult

        Dim dlg As New MessageBoxWithDetailForm(Title, Message, Detailtext, IconType, buttons)
        dlg.ShowDialog()

        ' The result is read while the form still exists, before it is closed and disposed.
        ShowDialog = dlg.Result

        dlg.Close()
        dlg.Dispose()

    End Function

    Public Sub New()

    End Sub

    Public Sub New(ByVal title As String, ByVal message As String, ByVal detailText As String, ByVal iconType As MessageBoxIcon)
        Me.New()
        Me.Title = title
        Me.Message = message
        Me.Detailtext = detailText
        Me.IconType = iconType
    End Sub

End Class
