Namespace Licensing
    Public Class FeatureLicensesController

        ''' <summary>
        ''' Supplies validation, decoding, loading and saving of keys. It must be assigned before
        ''' ShowView, ShowViewDialog or any key event, because those dereference it.
        ''' </summary>
        Private mModel As License
        ''' <summary>
        ''' Holds the last key loaded from or saved to storage. showWarning compares the current
        ''' view text with it to flag unsaved edits.
        ''' </summary>
        Private mSavedLicenseKey As String = ""

#Region "Konstruktor"


#End Region 'Konstruktor

#Region "Prázdný konstruktor a General Properties"

#End Region 'Prázdný konstruktor a General Properties

#Region "Private Properties"

        ''' <summary>
        ''' This is created lazily by the View property, so the handlers below receive events only
        ''' after View has been read once.
        ''' </summary>
        Private WithEvents mView As FeatureLicensesView

        Private Sub mView_LicenseKeyChanged() Handles mView.LicenseKeyChanged

            Dim key As String = mView.LicenseKey.Trim()

            ' The trimmed text is validated and decoded. A valid key shows its feature list as the
            ' details, and any other key shows a fixed invalid-key message.
            If Model.IsValid(key) Then
                View.Details = Model.GetLicensedFeatures(key).ToString()
            Else
                View.Details = "Licenční číslo není platné"
            End If

            ' Both refreshes run on every change, valid or not, so the warning and the Save button
            ' follow the latest text.
            showWarning()
            showSave()

        End Sub

        Private Sub mView_NewLicenseKeyCharacter(ByRef KeyAscii As Integer) Handles mView.NewLicenseKeyCharacter
            ' Filters each typed character code in place through ByRef. Codes below 32 pass
            ' unchanged, and so do the key separator and the digits 48–57. Any other code becomes
            ' 0 before it returns to the form. For example, 'A' (65) becomes 0 and '-' (45) stays
            ' 45.
            Dim k As New LicenseKey

            'space, -, 0-9 jsou povolené
            If 32 <= KeyAscii AndAlso Asc(k.KeyPartSeparator(0)) <> KeyAscii AndAlso Not (48 <= KeyAscii And KeyAscii <= 57) Then
                KeyAscii = 0
            End If
        End Sub

        Private Sub mView_SaveRequested() Handles mView.SaveRequested

            'uložení
            Dim key As String = ""

            key = View.LicenseKey.Trim()

            ' Only a valid trimmed key is stored, and mSavedLicenseKey is then moved to it so the
            ' unsaved warning clears. An invalid key throws to the caller instead of being saved.
            If Model.IsValid(key) Then
                Model.SaveKey(key)
                mSavedLicenseKey = key
                showWarning()
                showSave()
            Else
                Throw New InvalidOperationException("Licenční číslo není platné")
            End If

        End Sub

#End Region 'Private Properties

#Region "Public Properties"

        Public ReadOnly Property View() As FeatureLicensesView
            Get
                ' The first access creates the view and hands it this controller, which the form
                ' keeps.
                If mView Is Nothing Then
                    mView = New FeatureLicensesView
                    mView.Controller = Me
                End If

                Return mView

            End Get
        End Property

        Public Property Model() As License
            Get
                Return mModel
            End Get
            Set(ByVal value As License)
                mModel = value

            End Set
        End Property

#End Region 'Public Properties

#Region "Public Methods"

        Public Sub ShowView()

            'zobrazení v GUI
            prepareDialog()
            View.Show()
        End Sub

        Public Sub ShowViewDialog()
            prepareDialog()
            View.ShowDialog()
        End Sub



        'nastavení dialogu při zobrazení
        Private Sub prepareDialog()
            ' Storage is read on every showing, so text left unsaved in a previously hidden form
            ' is replaced by the stored key.
            mSavedLicenseKey = mModel.LoadKey()
            View.LicenseKey = mSavedLicenseKey

            showWarning()
            showSave()
        End Sub

#End Region 'Public Methods

        Public Sub CloseView()
            View.CloseView()
        End Sub

#Region "Private Methods"

        ''' <summary>
        ''' Compares the raw, untrimmed view text with the last stored key, so any difference, even
        ''' in spaces, shows the warning.
        ''' </summary>
        Private Sub showWarning()

            'zobrazují se varování pokud se klíč liší od uloženého stavu
            mView.IsNotSavedWarningVisible = (mView.LicenseKey <> mSavedLicenseKey)

        End Sub

        Private Sub showSave()

            'uložení
            Dim key As String = ""

            key = mView.LicenseKey

            ' Save is enabled only for non-empty text that the model accepts. Because And does not
            ' short-circuit, IsValid is still called with an empty string.
            mView.SaveEnabled = key <> "" And mModel.IsValid(key)

        End Sub


#End Region 'Private Methods

    End Class
End Namespace
