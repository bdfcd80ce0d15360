''' <summary>
''' Keeps one default instance of this form. DefInstance builds a new one when none exists or the
''' last one is disposed. The constructor adopts itself as default when DefInstance is building it,
''' or when its type holds the entry point. Closing the form disposes it, so the next read builds a
''' fresh one.
''' </summary>
Friend Class FrmFolderToolsHiddenHelper

	Private Shared m_vb6FormDefInstance As FrmFolderToolsHiddenHelper
	Private Shared m_InitializingDefInstance As Boolean

	Public Shared Property DefInstance() As FrmFolderToolsHiddenHelper
		Get
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New FrmFolderToolsHiddenHelper()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal Value As FrmFolderToolsHiddenHelper)
			m_vb6FormDefInstance = Value
		End Set
	End Property

	Public Sub New()
		MyBase.New()
		If m_vb6FormDefInstance Is Nothing Then
			If m_InitializingDefInstance Then
				m_vb6FormDefInstance = Me
			Else
				Try
					'For the start-up form, the first instance created is the default instance.
					If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
						m_vb6FormDefInstance = Me
					End If
				Catch
				End Try
			End If
		End If
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

	Private Sub ReleaseResources(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed
		Me.Dispose(True)
	End Sub

End Class
