' Host example for 024: does the host's part, creating the classes by ProgId.
'   ico <ico>      the subject as JSON and as an object
'   hledat <name>  subjects whose trade name contains <name>, as JSON and as objects
'   rzp <ico>      trade-licence records of the subject
' The register's address is the setting AresApiUrl in AresHost.exe.config.
Module Program

    Function Main(args As String()) As Integer
        Dim api As Object = CreateObject("Syvafen.Fenix.AresAPI.AresAPI")
        Dim msgErr As String = ""
        Select Case args(0)
            Case "ico"
                Console.WriteLine("JSON: " & api.GetByIco_Json(args(1), msgErr) & If(msgErr <> "", " msgErr: " & msgErr, ""))
                Dim subjekt As Object = api.GetByIco_EkonomickySubjekt(args(1), msgErr)
                If subjekt IsNot Nothing Then Console.WriteLine(Popis(subjekt))
            Case "hledat"
                Dim filtr As Object = CreateObject("Syvafen.Fenix.AresAPI.AresAPIFiltr")
                filtr.obchodniJmeno = args(1)
                Console.WriteLine("JSON: " & api.Post_Json(filtr, msgErr))
                Dim odpovedi As Object = api.Post_AresAPIOdpovedi(filtr, msgErr)
                If odpovedi IsNot Nothing Then
                    Console.WriteLine("pocetCelkem=" & odpovedi.pocetCelkem)
                    For i As Integer = 0 To odpovedi.pocetCelkem - 1
                        Console.WriteLine("  " & Popis(odpovedi.GetItemEkonomickySubjekt(i)))
                    Next
                End If
            Case "rzp"
                Dim rzp As Object = api.GetByIcoRZP_AresAPIOdpovediRZP(args(1), msgErr)
                If rzp IsNot Nothing Then
                    For i As Integer = 0 To rzp.GetZaznamyCount() - 1
                        Dim zaznam As Object = rzp.GetItemZaznamRZP(i)
                        Console.WriteLine(zaznam.ico & " " & zaznam.obchodniJmeno & " typSubjektu=" & zaznam.typSubjektu)
                        For j As Integer = 0 To zaznam.GetAngazovaneOsobyCount() - 1
                            Dim osoba As Object = zaznam.GetItemAngazovanaOsobaRzp(j)
                            Console.WriteLine("  " & osoba.jmeno & " " & osoba.prijmeni & " " & osoba.typAngazma & " od " & osoba.platnostOd)
                        Next
                    Next
                End If
        End Select
        If msgErr <> "" Then
            Console.WriteLine("msgErr: " & msgErr)
            Return 1
        End If
        Return 0
    End Function

    Private Function Popis(subjekt As Object) As String
        Return subjekt.ico & " " & subjekt.obchodniJmeno & ", DIČ " & subjekt.dic & ", " & subjekt.sidlo.textovaAdresa
    End Function
End Module
