Imports Syvafen.Fenix.SSL.Ezop.wsEzop

''' <summary>
''' The COM façade of the records service: logs on with the stored configuration (Konfigurace)
''' and hands the service's replies to the host as the COM classes of this library.
''' Every call returns the service's Result; ID 0 means success.
''' </summary>
<ComClass(Ezop.ClassId, Ezop.InterfaceId, Ezop.EventsId)> _
Public Class Ezop

#Region "COM GUIDs"
    Public Const ClassId As String = "ef32439d-6a25-425d-a763-bdcf5d783c12"
    Public Const InterfaceId As String = "606ee5fa-69b4-4658-9832-511e907f5014"
    Public Const EventsId As String = "0bc991d0-518f-417c-8bee-d7bc2a2d81ff"
#End Region

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>Logs on with the login, password, agenda and department stored by Konfigurace.</summary>
    Public Function LogonAuto(ByRef sess As Session) As Result
        Dim konf As New Konfigurace
        Dim wsSess As CEzopSession = Nothing
        Dim res As New Result(Sluzba(konf).EzopLogon(konf.LoginWs, konf.HesloWs, konf.Agenda, konf.Utvar, wsSess))
        sess = New Session(wsSess)
        Return res
    End Function

    Public Function Logout(ByVal sess As Session) As Result
        Return New Result(Sluzba(New Konfigurace).EzopLogout(WsSession(sess)))
    End Function

    ''' <summary>Reads the evidence card of a document by its ID.</summary>
    Public Function CtiEvidKartu(ByVal sess As Session, ByVal id As Integer, ByRef karta As EvidKarta) As Result
        Dim ek As cEvidKarta = Nothing
        Dim res As New Result(Sluzba(New Konfigurace).EzopCtiEKdleID2(WsSession(sess), id, ek))
        karta = New EvidKarta(ek)
        Return res
    End Function

    ''' <summary>Reads the files (spisy) of a department and worker; an empty value does not filter.</summary>
    Public Function CtiSpisy(ByVal sess As Session, ByVal odbor As String, ByVal pracovnik As String, ByRef spisy As Spis()) As Result
        Dim wsSpisy As cSpis() = Nothing
        Dim res As New Result(Sluzba(New Konfigurace).EzopGetSpisy(WsSession(sess), odbor, pracovnik, wsSpisy))
        If wsSpisy Is Nothing Then wsSpisy = New cSpis() {}
        spisy = Array.ConvertAll(wsSpisy, Function(s) New Spis(s))
        Return res
    End Function

    Private Shared Function Sluzba(ByVal konf As Konfigurace) As EzopConnector
        Dim ws As New EzopConnector
        If konf.UrlWs <> "" Then ws.Url = konf.UrlWs
        Return ws
    End Function

    Private Shared Function WsSession(ByVal sess As Session) As CEzopSession
        If sess Is Nothing Then Return Nothing
        Return New CEzopSession With {.fUzivatel = sess.Uzivatel, .fHeslo = sess.Heslo, .agenda = sess.Agenda, .utvar = sess.Utvar, .uid = sess.Uid}
    End Function

End Class
