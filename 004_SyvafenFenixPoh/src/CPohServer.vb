Option Strict Off
Option Explicit On

Imports System.Data
Imports Syvafen.Fenix.Spol
Imports Syvafen.Fenix.Data

<Microsoft.VisualBasic.ComClass("8ff9f9eb-085b-4aca-b7a8-33e8c8fb2626", "ecce12d7-7203-439f-af5a-d0ca8a07eb48", "7093c4ea-d97c-4555-b88c-0065197e9441")> Public Class CPohServer
   Implements IAplikace

   Public Const ClassId As String = "8ff9f9eb-085b-4aca-b7a8-33e8c8fb2626"
   Public Const InterfaceId As String = "ecce12d7-7203-439f-af5a-d0ca8a07eb48"
   Public Const EventsId As String = "7093c4ea-d97c-4555-b88c-0065197e9441"

   ' Vstupní bod do aplikace.
   ' (Tato třída má zahrnovat pouze funkčnost, která se týká počáteční inicializace
   ' aplikace, která nesouvisí s žádnou konkrétní funkčností a jedná se o funkčnost
   ' opakovaně využitelnou v různých případech spuštění aplikace (v režimu Server
   ' s komunikací pomoci Com, Http či přímé volání funkcí bez Comu)).

   Private Shared mDbServer As CDbServer = Nothing

   Public Function TypAplikace() As enTypAplikace Implements IAplikace.TypAplikace
      Return enTypAplikace.ServerCom
   End Function

   Public Function DatKlon() As IAplikace Implements IAplikace.DatKlon
      Return Nothing
   End Function

   ''' <summary>
   ''' Shared accessor used by every caller. It throws until Konstruktor has run on some instance,
   ''' so no database work is possible before that call.
   ''' </summary>
   Public Shared Function DbServer() As CDbServer
      If mDbServer Is Nothing Then
         Throw New Exception("Dosud ještě nebyla volána metoda 'Konstruktor' objektu CPohServer.")
      End If
      Return mDbServer
   End Function

   Public Sub Konstruktor(ByVal aCon As IDbConnection)
      ' The server is held in a Shared field, so each call replaces the connection for all
      ' instances and callers, not only for this object.
      mDbServer = New CDbServer(aCon)
   End Sub
End Class
