' Holds one user from the uzivatel table: id, login, description and an admin flag. One
' constructor takes these values directly. The other two load them over OLE DB by login or by id,
' using the given connection string, or ConnectionKeeper.ConnString when it is empty. The values
' are exposed through read-only properties, and ToString returns the login. If no row matches, the
' fields keep their defaults of 0, "" and False.
Imports System.Data.OleDb

Public Class UzivatelFenix
    Private _ID As Integer = 0
    Private _Login As String = ""
    Private _Popis As String = ""
    Private _JeAdmin As Boolean = False

    '2021.03.09...právě teď tento konstruktor nepoužívám...potlačuje informaci o přihlášení uživatele
    ''' <summary>
    ''' vytvoří objekt bez informace o přihlášení
    ''' </summary>
    Public Sub New(ByVal id As Integer, ByVal login As String, ByVal jeAdmin As Boolean, ByVal popis As String)
        _ID = id
        _Login = login
        _JeAdmin = jeAdmin
        _Popis = popis
    End Sub
    Public Sub New(ByVal Login As String, Optional conStr As String = "")
        Dim sel As String
        sel = "SELECT id_uziv,login_uziv,typ_uziv,popis_uziv " & _
        " FROM uzivatel WHERE UPPER(login_uziv)=?"
        Try
            Using con As New OleDbConnection(IIf(conStr = "", ConnectionKeeper.ConnString, conStr).ToString)
                con.Open()
                Using cmd As New OleDbCommand(sel, con)
                    ' Drops a domain prefix up to the first backslash: "DOMAIN\novak" gives
                    ' "novak". Without a backslash InStr returns 0 and Mid keeps the whole string.
                    Dim log As String = Mid(Login, InStr(Login, "\") + 1)
                    ' Both sides are uppercased, so the login match ignores case. The OLE DB
                    ' placeholder "?" is positional, so the parameter name is only a label.
                    cmd.Parameters.Add(New OleDbParameter("login_uziv", OleDbType.VarChar)).Value = UCase(log)
                    Using reader As OleDbDataReader = cmd.ExecuteReader()
                        With reader
                            ' If several rows match, each one overwrites the fields, so the values
                            ' from the last row read are kept.
                            While .Read
                                _ID = .Item(0)
                                _Login = Trim(.Item(1).ToString)
                                ' Only a typ_uziv of 1 gives an admin. A NULL there makes CInt
                                ' throw after _ID and _Login have already been set.
                                _JeAdmin = IIf(CInt(.Item(2)) = 1, True, False)
                                If IsDBNull(.Item(3)) Then
                                    _Popis = ""
                                Else
                                    _Popis = Trim(.Item(3).ToString)
                                End If
                            End While
                        End With
                    End Using
                End Using
                con.Close()
            End Using
        Catch ex As Exception
            ' The error is only shown and not rethrown, so the object is still created with
            ' whatever fields were set before the failure.
            MsgBox("Při vytváření uživatele nastala chyba:" & vbNewLine & ex.ToString, MsgBoxStyle.Critical, "Pozor")
        End Try
    End Sub
    ''' <summary>
    ''' Does the same load as the login constructor but filters on id_uziv; the Long id is sent as
    ''' an OleDbType.Integer parameter.
    ''' </summary>
    Public Sub New(ByVal Id As Long, Optional conStr As String = "")
        Dim sel As String
        sel = "SELECT id_uziv,login_uziv,typ_uziv,popis_uziv " & _
        " FROM uzivatel WHERE id_uziv=?"
        Try
            Using con As New OleDbConnection(IIf(conStr = "", ConnectionKeeper.ConnString, conStr).ToString)
                con.Open()
                Using cmd As New OleDbCommand(sel, con)
                    cmd.Parameters.Add(New OleDbParameter("id_uziv", OleDbType.Integer)).Value = Id
                    Using reader As OleDbDataReader = cmd.ExecuteReader()
                        With reader
                            While .Read
                                _ID = .Item(0)
                                _Login = Trim(.Item(1).ToString)
                                _JeAdmin = IIf(CInt(.Item(2)) = 1, True, False)
                                If IsDBNull(.Item(3)) Then
                                    _Popis = ""
                                Else
                                    _Popis = Trim(.Item(3).ToString)
                                End If
                            End While
                        End With
                    End Using
                End Using
                con.Close()
            End Using
        Catch ex As Exception
            MsgBox("Při vytváření uživatele nastala chyba:" & vbNewLine & ex.ToString, MsgBoxStyle.Critical, "Pozor")
        End Try
    End Sub
    Public ReadOnly Property ID() As Integer
        Get
            Return _ID
        End Get
    End Property
    Public ReadOnly Property Login() As String
        Get
            Return _Login
        End Get
    End Property
    Public ReadOnly Property Popis() As String
        Get
            Return _Popis
        End Get
    End Property
    Public ReadOnly Property JeAdmin() As Boolean
        Get
            Return _JeAdmin
        End Get
    End Property

    ''' <summary>
    ''' Controls that display items through ToString show the login.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return _Login
    End Function

End Class
