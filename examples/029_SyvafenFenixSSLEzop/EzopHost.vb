Option Strict Off

' Host example of the records-service COM library (Syvafen.Fenix.SSL.Ezop).
'   EzopHost konfig <url> <login> <heslo> <agenda> <utvar>   stores the connection (Konfigurace.Ulozit)
'   EzopHost nastavit                                        opens the configuration dialog (Konfigurace.Nastavit)
'   EzopHost test                                            logs on and off with the stored connection
'   EzopHost ek <id>                                         prints a document's evidence card
'   EzopHost spisy [odbor] [pracovnik]                       lists the files (spisy)
Module EzopHost

    Const ns As String = "Syvafen.Fenix.SSL.Ezop."

    Function Main(args As String()) As Integer
        If args.Length = 0 Then
            Console.Error.WriteLine("EzopHost konfig <url> <login> <heslo> <agenda> <utvar> | nastavit | test | ek <id> | spisy [odbor] [pracovnik]")
            Return 2
        End If
        Select Case args(0)
            Case "konfig"
                CreateObject(ns & "Konfigurace").Ulozit(args(1), args(2), args(3), args(5), args(4))
                Console.WriteLine("Uloženo: " & CreateObject(ns & "Konfigurace").UrlWs)
                Return 0
            Case "nastavit"
                CreateObject(ns & "Konfigurace").Nastavit()
                Return 0
        End Select

        Dim app As Object = CreateObject(ns & "Ezop")
        Dim sess As Object = Nothing
        Dim res As Object = app.LogonAuto(sess)
        If res.ID <> 0 Then Return Chyba(res)
        Try
            Select Case args(0)
                Case "test"
                    Console.WriteLine("Přihlášen: " & sess.Uzivatel & " (" & sess.Agenda & ", " & sess.Utvar & ")")
                Case "ek"
                    Dim karta As Object = Nothing
                    res = app.CtiEvidKartu(sess, CInt(args(1)), karta)
                    If res.ID <> 0 Then Return Chyba(res)
                    Console.WriteLine(karta.CisloJednaci & vbTab & Format(karta.DatumZalozeni, "yyyy-MM-dd") & vbTab & karta.Vec & vbTab & "spis " & karta.IdSpis)
                Case "spisy"
                    Dim spisy As Object = Nothing
                    res = app.CtiSpisy(sess, If(args.Length > 1, args(1), ""), If(args.Length > 2, args(2), ""), spisy)
                    If res.ID <> 0 Then Return Chyba(res)
                    For Each spis In spisy
                        Console.WriteLine(spis.CisloJednaci & vbTab & spis.Vec & If(spis.JeStorno, vbTab & "storno", ""))
                    Next
                Case Else
                    Console.Error.WriteLine("Neznámý příkaz " & args(0))
                    Return 2
            End Select
        Finally
            app.Logout(sess)
        End Try
        Return 0
    End Function

    Function Chyba(res As Object) As Integer
        Console.Error.WriteLine("Chyba " & CInt(res.ID) & ": " & res.Popis)
        Return 1
    End Function

End Module
