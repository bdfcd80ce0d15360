Namespace Licensing
    Public Class FeatureLicensesView

#Region "Konstruktor"

        ''' <summary>
        ''' Caption and Icon are only stored here. updateCaptionAndIcon copies them onto the form
        ''' each time Show or ShowDialog runs.
        ''' </summary>
        Public Property Caption As String
        Public Property Icon As Icon

        Friend Sub New()
        End Sub

#End Region 'Konstruktor

#Region "Private Properties"
        '--- form instance ---

        Private WithEvents _formInstance As FeatureLicensesForm

        ''' <summary>
        ''' Lazily creates the single form this view wraps. Every property below goes through it, so
        ''' reading or writing any of them creates the form.
        ''' </summary>
        Friend ReadOnly Property FormInstance() As FeatureLicensesForm
            Get
                If _formInstance Is Nothing Then
                    _formInstance = New FeatureLicensesForm
                End If

                Return _formInstance
            End Get
        End Property

#End Region 'Private Properties

#Region "Public Properties"
        Public Property LicenseKey() As String
            Get
                Return FormInstance.LicenseKey.Text
            End Get
            Set(ByVal value As String)
                FormInstance.LicenseKey.Text = value
            End Set
        End Property

        Public Property Details() As String
            Get
                Return FormInstance.Details.Text
            End Get
            Set(ByVal value As String)
                FormInstance.Details.Text = value
            End Set
        End Property

        ''' <summary>
        ''' The controller reference lives on the form rather than in this class.
        ''' </summary>
        Public Property Controller As FeatureLicensesController
            Get
                Return FormInstance.Controller
            End Get
            Set(ByVal value As FeatureLicensesController)
                FormInstance.Controller = value
            End Set
        End Property

        Public Property IsNotSavedWarningVisible As Boolean
            Get
                Return FormInstance.IsNotSavedWarning.Visible
            End Get
            Set(ByVal value As Boolean)
                FormInstance.IsNotSavedWarning.Visible = value
            End Set
        End Property

        Public Property SaveEnabled As Boolean
            Get
                Return FormInstance.Save.Enabled
            End Get
            Set(ByVal value As Boolean)
                FormInstance.Save.Enabled = value
            End Set
        End Property

#End Region 'Public Properties

#Region "Public Methods"

        ''' <summary>
        ''' Runs the form's Save click handler directly with the Save button as sender, just as a
        ''' user click would.
        ''' </summary>
        Public Sub RaiseSaveRequested()
            FormInstance.Save_Click(
                                      FormInstance.Save, New System.EventArgs)

        End Sub

        Public Sub CloseView()
            ' Hiding instead of closing keeps the same form instance, with its entered text, for
            ' the next Show.
            FormInstance.Hide()
        End Sub

        Public Sub Show()
            updateCaptionAndIcon()
            FormInstance.Show()
        End Sub

        Public Sub ShowDialog()
            updateCaptionAndIcon()

            FormInstance.ShowDialog()
        End Sub

        ''' <summary>
        ''' Works on _formInstance directly rather than FormInstance, so the form must already
        ''' exist. The controller's prepareDialog makes sure of that by setting LicenseKey before
        ''' showing.
        ''' </summary>
        Private Sub updateCaptionAndIcon()
            With _formInstance
                ' _caption and _icon are the backing fields of the Caption and Icon
                ' auto-properties.
                .Text = _caption
                .Icon = _icon
            End With
        End Sub

#End Region 'Public Methods

#Region "Format form events"

        Public Event LicenseKeyChanged()
        Public Event SaveRequested()
        ''' <summary>
        ''' KeyAscii is ByRef so that a handler can change or zero the character code, and the form
        ''' then sees the new value.
        ''' </summary>
        Public Event NewLicenseKeyCharacter(ByRef KeyAscii As Integer)


        ''' <summary>
        ''' These three handlers relay the form's events unchanged, so the controller subscribes to
        ''' the view alone.
        ''' </summary>
        Private Sub mFormInstance_LicenseKeyChanged() Handles _formInstance.LicenseKeyChanged
            RaiseEvent LicenseKeyChanged()
        End Sub

        Private Sub mFormInstance_NewLicenseKeyCharacter(ByRef KeyAscii As Integer) Handles _formInstance.NewLicenseKeyCharacter
            ' Passing the ByRef argument through RaiseEvent keeps it by reference, so the
            ' controller's change reaches the form's own handler.
            RaiseEvent NewLicenseKeyCharacter(KeyAscii)
        End Sub

        Private Sub mFormInstance_SaveRequested() Handles _formInstance.SaveRequested
            RaiseEvent SaveRequested()
        End Sub

#End Region

    End Class
End Namespace
