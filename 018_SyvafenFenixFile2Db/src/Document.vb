' Represents one stored file record. It loads the id, name, description and content from the table
' named by a FileStore, exposes them read-only to COM clients, and can write the content to disk.
' The public database constructor reads a full record. The Friend constructor builds a record from
' values already read, as DocumentList does with no content. Velikost and SaveToFileSystem both
' depend on content being present.
Imports Syvafen.Fenix.File2Db.FileStore
Imports System.IO

<ComClass(Document.ClassId, Document.InterfaceId, Document.EventsId)> _
Public Class Document
	''' <summary>
	''' These GUIDs are what ComClass registers for the class, its default interface and its events.
	''' Changing them breaks the bindings of existing COM clients.
	''' </summary>
	Public Const ClassId As String = "072fd9e9-36f4-4c12-baf1-512872305555"
	Public Const InterfaceId As String = "570b60b1-95ff-49ae-b1ea-c31387f6c990"
	Public Const EventsId As String = "f64da4a4-35fc-43e5-820a-c136b6a151dc"

	'COM nesmi pouzivat overriding
	Private _Id As Integer = 0
	Private _Jmeno As String = ""
	Private _Popis As String = ""
	Private _Obsah As Byte() = Nothing

	''' <summary>
	''' COM creation needs a public parameterless constructor. An object made this way keeps Id 0,
	''' empty texts and no content.
	''' </summary>
	Public Sub New()
		'pro COM
	End Sub

    'nacte ze soubory pouze zaznam podle IdSouborDb
    Public Sub New(ByVal IdSouborDb As Integer, ByVal vFileStore As FileStore)
        Using connection As OleDb.OleDbConnection = New OleDb.OleDbConnection(vFileStore.ConStrSoubory)
            connection.Open()

            ' OleDb binds the "?" placeholder by position. If no row matches, the fields keep
            ' their defaults; if several rows match, the last row read wins.
            Dim vSqlString As String = "SELECT id_soubor, jmenosoub, popis, obsah FROM " & vFileStore.TableName & " WHERE id_soubor=?"

            Using vParamCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand(vSqlString, connection)
                vParamCommand.Parameters.Add(New OleDb.OleDbParameter("id_soubor", OleDb.OleDbType.Integer)).Value = IdSouborDb

                Using reader As OleDb.OleDbDataReader = vParamCommand.ExecuteReader()
                    With reader
                        While .Read
                            Me._Id = .Item(0)
                            Me._Jmeno = Trim(.Item(1).ToString)
                            ' A blank or whitespace-only name becomes "UNKNOWN". This also keeps
                            ' SaveToFileSystem from building a path from an empty name when naming
                            ' by Jmeno.
                            If Me._Jmeno = "" Then Me._Jmeno = "UNKNOWN"
                            Me._Popis = Trim(.Item(2).ToString)
                            Dim vBytes As Object = .Item(3)
                            ' A NULL obsah column leaves Obsah as Nothing, so JeUlozenObsah is
                            ' False and Velikost reports "<Nezjištěna>".
                            If vBytes Is DBNull.Value Then
                                Me._Obsah = Nothing
                            Else
                                Me._Obsah = CType(vBytes, Byte())
                            End If
                        End While
                    End With
                End Using
            End Using

            connection.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Values are stored as given, without the trimming or "UNKNOWN" substitution that the database
    ''' constructor applies.
    ''' </summary>
    Friend Sub New(ByVal Id As Integer, ByVal Jmeno As String, ByVal Popis As String, ByVal Obsah As Byte())
        Me._Id = Id
        Me._Jmeno = Jmeno
        Me._Popis = Popis
        Me._Obsah = Obsah
    End Sub

    Public ReadOnly Property Id() As Integer
        Get
            Id = Me._Id
        End Get
    End Property

    Public ReadOnly Property Jmeno() As String
        Get
            Jmeno = Me._Jmeno
        End Get
    End Property

    Public ReadOnly Property Popis() As String
        Get
            Popis = Me._Popis
        End Get
    End Property

    Public ReadOnly Property Obsah() As Byte()
        Get
            Obsah = Me._Obsah
        End Get
    End Property

    Public ReadOnly Property JeUlozenObsah() As Boolean
        Get
            JeUlozenObsah = Not Me._Obsah Is Nothing
        End Get
    End Property

    Public ReadOnly Property Velikost() As String
        Get
            Velikost = Me.GetSize()
        End Get
    End Property

    Friend Function SaveToFileSystem(ByVal jmenoPodleId As Boolean, ByVal workingFolder As String) As Boolean
        Dim result As Boolean = False

        Try
            ' workingFolder is concatenated directly with the name, so it must end with a path
            ' separator.
            Dim strPath As String = workingFolder _
                & IIf(jmenoPodleId, Me.Id, Me.Jmeno).ToString()

            ' The target must sit directly in workingFolder. With "C:\out\" and "a.txt", both
            ' directories are "C:\out". A name of "..\a.txt" resolves to "C:\" instead and is
            ' rejected.
            Dim targetDir As String = Path.GetDirectoryName(Path.GetFullPath(strPath))
            Dim baseDir As String = Path.GetDirectoryName(Path.GetFullPath(workingFolder & "x"))
            If Not String.Equals(targetDir, baseDir, StringComparison.OrdinalIgnoreCase) Then
                Throw New ArgumentException("Neplatný název souboru: " & IIf(jmenoPodleId, Me.Id, Me.Jmeno).ToString())
            End If

            ' FileMode.Create overwrites a file of the same name. When there is no content,
            ' Obsah.Length throws and the catch reports it, so the function returns False.
            Using fsRight As FileStream = New FileStream(strPath, FileMode.Create)
                fsRight.Write(Obsah, 0, Obsah.Length)
            End Using
            result = True
        Catch ex As Exception
            MsgBox("Nastala chyba při ukládání souboru " & Me.Jmeno & " (ID=" & Me.Id.ToString & "):" _
                & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "Pozor")
        End Try

        Return result
    End Function

    Private Function GetSize() As String
        Dim RetVal As String = "<Nezjištěna>"
        If Me.JeUlozenObsah Then
            ' Only reached when content exists, so the length passed to FileStore.GetFormatedSize
            ' is never taken from Nothing.
            RetVal = FileStore.GetFormatedSize(_Obsah.Length)
        End If
        Return RetVal
    End Function

End Class
