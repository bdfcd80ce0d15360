Imports System.IO

''' <summary>
''' Třída pro popis aplikace, česky "průkazka".
''' </summary>
Public Class ApplicationDescriptor

  ''' <summary>Název aplikace</summary>
  Private _title As String
  Public Property Title() As String
    Get
      Return _title
    End Get
    Set(ByVal value As String)
      _title = value
    End Set
  End Property

  Private _exeName As String
  Public Property ExeName() As String
    Get
      Return _exeName
    End Get
    Set(ByVal value As String)
      _exeName = value
    End Set
  End Property

  ''' <summary>
  ''' Cached descriptor of the running application. It is filled on the first read of Current and
  ''' reused afterwards, and nothing resets it.
  ''' </summary>
  Private Shared _current As ApplicationDescriptor

  ''' <summary>Popis právě běžící aplikace.</summary>
  Public Shared ReadOnly Property Current() As ApplicationDescriptor
    Get
      If _current Is Nothing Then
        _current = resolveCurrentFromApplicationInfo()
      End If
      Return _current
    End Get
  End Property

  Private Shared Function resolveCurrentFromApplicationInfo() As ApplicationDescriptor
    Dim rtn As ApplicationDescriptor
    ' The extension is dropped and the name uppercased, so both sau.exe and Sau.EXE compare equal
    ' to "SAU".
    Dim exeFileName As String = Path.GetFileNameWithoutExtension(Application.ExecutablePath).ToUpper()
    ' The administration tool gets its fixed title from KnownDescriptions. Every other executable
    ' is described by its own name and Application.ProductName.
    If exeFileName = "SAU" Then
      rtn = KnownDescriptions(KnownApplication.Administration)
    Else
      rtn = New ApplicationDescriptor(exeFileName, Application.ProductName)
    End If
    Return rtn
  End Function

  ''' <summary>
  ''' Stores both values as given, without checks; Title and ExeName can change them later.
  ''' </summary>
  Public Sub New(ByVal exeName As String, ByVal title As String)
    _exeName = exeName
    _title = title
  End Sub

  ''' <summary>Vrací popis známé aplikace.</summary>
  Public Shared Function KnownDescriptions(ByVal application As KnownApplication) As ApplicationDescriptor
    Dim rtn As ApplicationDescriptor
    Select Case application
      Case KnownApplication.Administration
        rtn = New ApplicationDescriptor("SAU", "Fenix - Správa aplikací a uživatelů")
      Case Else
        ' Every enum value except Administration throws, so a new KnownApplication member needs
        ' its own Case here.
        Throw New ArgumentException("application")
    End Select
    Return rtn
  End Function

End Class
