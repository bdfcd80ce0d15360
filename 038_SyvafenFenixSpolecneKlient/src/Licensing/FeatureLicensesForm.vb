' A license key entry form that reports user actions as events instead of acting on them: changes
' to the key text, key presses in the key box and clicks on Save are raised for listeners. The
' form also holds a reference to a controller, whose view must be this form, and drops that
' reference on close.
Namespace Licensing
Friend Class FeatureLicensesForm

    ' Constants
    Private Const className As String = "FeatureLicensesForm"

    Public Event LicenseKeyChanged()

    Public Event SaveRequested()

    ''' <summary>
    ''' Handlers receive the typed character code by reference and may change it: zero swallows the
    ''' key, and any other value replaces the typed character.
    ''' </summary>
    Public Event NewLicenseKeyCharacter(ByRef KeyAscii As Integer)

    ' Fields
    Private mController As FeatureLicensesController
    ' Controller 
    Private isInitializingComponent As Boolean

    ' Methods
    Public Sub New()

        MyBase.New()
        ' This call is required by the Windows Form Designer.
        isInitializingComponent = True
        InitializeComponent()
        ' TextChanged events raised while the designer code fills the key box are ignored while
        ' this flag is true; clearing it here lets later edits raise LicenseKeyChanged.
        isInitializingComponent = False
        ' Add any initialization after the InitializeComponent call.

    End Sub

    Private Sub ReleaseResources(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed

        ' Runs on Closed alongside FeatureLicensesForm_Closed, which clears the controller
        ' reference.
        Dispose(True)

    End Sub

    Private Sub FeatureLicensesForm_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        If TypeOf Me.ActiveControl Is System.Windows.Forms.TextBox Then
            ' Enter pressed in any TextBox sets the code to zero, so the key is marked handled and
            ' is not delivered as a character.
            If KeyAscii = 13 Then
                KeyAscii = 0
                eventArgs.KeyChar = Chr(9)
            End If
        End If

        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

        eventArgs.KeyChar = Convert.ToChar(KeyAscii)

    End Sub

    Public Property Controller() As FeatureLicensesController
        Get
            Controller = mController
        End Get
        Set(ByVal Value As FeatureLicensesController)
            ' Nothing is accepted, which detaches the controller; any other controller must have
            ' this form as its view's FormInstance, otherwise ArgumentException is thrown and the
            ' field stays unchanged.
            If Not Value Is Nothing Then
                If Value.View.FormInstance IsNot Me Then
                    Throw New ArgumentException("value")
                End If
            End If
            mController = Value
        End Set
    End Property

    Private Sub FeatureLicensesForm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Raised once on load so listeners can evaluate the key already shown, before the user
        ' types anything.
        RaiseEvent LicenseKeyChanged()

    End Sub

    Private Sub FeatureLicensesForm_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed

        mController = Nothing

    End Sub

    Private Sub LicenseKey_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LicenseKey.TextChanged

        If Not isInitializingComponent Then
            RaiseEvent LicenseKeyChanged()
        End If

    End Sub

    Private Sub LicenseKey_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles LicenseKey.KeyPress

        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        ' The handler may rewrite KeyAscii before it is checked and written back below.
        RaiseEvent NewLicenseKeyCharacter(KeyAscii)

        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

        eventArgs.KeyChar = Convert.ToChar(KeyAscii)

    End Sub

    Public Sub Save_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Save.Click

        RaiseEvent SaveRequested()

    End Sub

End Class
End Namespace
