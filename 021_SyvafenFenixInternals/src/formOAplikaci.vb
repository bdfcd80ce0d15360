''' <summary>
''' About box form that keeps one shared default instance, rebuilt on demand, and passes its details
''' and database version button clicks to listeners as events instead of handling them itself.
''' DefInstance and the constructor work together through the initializing flag, so the form being
''' built by DefInstance registers itself before InitializeComponent runs. Closing the form disposes
''' it, so the next DefInstance read builds a fresh one.
''' </summary>
Friend Class formOAplikaci
    Public Event ShowDetails(ByVal sender As formOAplikaci)
    Public Event ShowVerzeDb(ByVal sender As formOAplikaci)

    Private Shared m_vb6FormDefInstance As formOAplikaci
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As formOAplikaci
        Get
            ' A disposed form cannot be shown again, so it is replaced rather than returned.
            If (m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed) Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New formOAplikaci()
                m_InitializingDefInstance = False
            End If

            DefInstance = m_vb6FormDefInstance

        End Get

        Set(ByVal value As formOAplikaci)

            m_vb6FormDefInstance = Value

        End Set

    End Property

    Public Sub New()
        MyBase.New()
        ' A form claims the default slot only while the slot is Nothing; a slot holding a disposed
        ' form is left alone here.
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    ' Outside DefInstance, a form claims the slot only if its type is the entry
                    ' point's declaring type. The Try absorbs the exception raised when EntryPoint
                    ' is Nothing, for example in a library assembly.
                    If System.Reflection.Assembly.GetExecutingAssembly().EntryPoint.DeclaringType Is Me.GetType() Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        InitializeComponent()
    End Sub

    Private Sub ReleaseResources(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed
        Dispose(True)
    End Sub

    Private Sub cmdDetaily_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDetaily.Click
        RaiseEvent ShowDetails(Me)
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Close()
    End Sub

    Private Sub cmdVerzeDb_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdVerzeDb.Click
        RaiseEvent ShowVerzeDb(Me)
    End Sub

    Private Sub formOAplikaci_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Str puts a leading space before positive numbers, so Trim keeps the year joined to the
        ' hyphen.
        lblCopyright.Text = "Copyright© 1994-" & Str(Date.Now.Year).Trim & " Syvafen Solutions, a.s." ' bez kodovani - kompatiblita s win 98
        Dim mobjObrazky As CObrazky = New CObrazky()
    End Sub

End Class
