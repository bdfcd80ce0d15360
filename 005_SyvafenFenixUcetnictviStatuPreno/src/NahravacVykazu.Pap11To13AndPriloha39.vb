Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.SpolecneKlient.Data
Imports Syvafen.Fenix.SpolecneKlient.FileSystem

Partial Public Class NahravacVykazu

#Region "Inbox_Balicek_46"

       '''<summary>Vloží požadovaný výkaz PAP11. Vrátí False, pokud se nepodaří uložit hlavičku výkazu.</summary>
       Private Shared Function Pap11Naplnit_Balicek46(objVykazu As Csuis.Inbox46.VykazPAPDetailP11, typHodnoty As UcetniVykaz.EHodnotaUkazatele,
                                             rok As Int16, obdobi As Int16) As Boolean
           ' OK is never changed in this method, so it returns True whenever the header is saved.
           ' Row problems are reported by throwing, not by returning False.
           Dim OK As Boolean = True

           With objVykazu
               ' The PAP11 header is saved before any row, and the returned ID builds the
               ' UcetniVykaz that every row is written into. A negative ID ends the method with
               ' False before any row is written.
               Dim VykazID As Integer = UlozNovouHlavickuVykazu(.VykazHlavicka, TypVykazu.EOznaceniTypu.PAP11, rok, obdobi, typHodnoty)
               If VykazID < 0 Then Return False
               Dim Vykaz As New UcetniVykaz(VykazID)

               ' If the row array is Nothing, only the header is stored and the method returns
               ' True.
               If IsNothing(.Radek) = False Then
                   Dim RadekProLog As String
                   ' p and u are reassigned for each row before they are used, so their starting
                   ' values "000" and 0 never reach ZapisHodnotuVykazu.
                   Dim p As String = "000"
                   Dim u As Integer = 0
                   ' Rows are processed in array order, and the first invalid row throws. This
                   ' method writes values row by row and undoes nothing, so rows that came before
                   ' the failing one have already been passed to ZapisHodnotuVykazu.
                   For Radek As Integer = 0 To .Radek.Length - 1
                       With .Radek(Radek)
                           ' Builds the message prefix for every exception in this row from the
                           ' header's IČO, its compile date and a 1-based row number. For example,
                           ' array index 0 appears as "v řádku 1 ".
                           RadekProLog = "Ve výkazu PAP11 pro IČO " & CType(CType(objVykazu.VykazHlavicka, Csuis.Inbox46.VykazHlavickaType).SubjektICO, Csuis.Inbox46.IdentifikatorType).Value & " sestaveném " & CType(CType(objVykazu.VykazHlavicka, Csuis.Inbox46.VykazHlavickaType).DatumSestaveni, Csuis.Inbox46.DatumType).Value & " v řádku " & (Radek + 1).ToString & " "
                           ' The item number must pass TestInboxStringObjectValue. Otherwise the
                           ' row fails with the missing-item message, and the partner and columns
                           ' are never checked.
                           If TestInboxStringObjectValue(.PolozkaCislo, True) = True Then
                               RadekProLog &= "(položka " & CType(.PolozkaCislo, Csuis.Inbox46.IdentifikatorType).Value & ") "
                               ' PAP11 calls FmtUcet with 2, while PAP12 and PAP13 call it with 5.
                               ' The result u is the row argument for both writes below.
                               u = FmtUcet(CType(.PolozkaCislo, Csuis.Inbox46.IdentifikatorType).Value, 2)
                               ' An empty string from the partner lookup is treated as a missing
                               ' partner and leads to the exception at the Else branch.
                               p = dejPartneryIdentifikace_Inbox46(.Partner, "")
                               If p <> "" Then
                                   ' The partner must be allowed for the reporting year. An
                                   ' unknown partner aborts the load and shows the partner value
                                   ' in the message.
                                   If Vykaz.JePripustnaHodnotaPartnera(rok, p, True) Then
                                       ' Both Sloupec05 and Sloupec06 are checked before either is
                                       ' written. So a row missing only Sloupec06 writes neither
                                       ' column.
                                       If IsNothing(.Sloupec05) = True Then
                                           Throw New Exception(RadekProLog & "není zadán povinný údaj ""Sloupec05"" - nahrávání výkazu je přerušeno!")
                                       End If
                                       If IsNothing(.Sloupec06) = True Then
                                           Throw New Exception(RadekProLog & "není zadán povinný údaj ""Sloupec06"" - nahrávání výkazu je přerušeno!")
                                       End If
                                       ' Both writes use part code 1100 and row u and differ only
                                       ' in the column argument, 5 or 6. The partner goes in the
                                       ' second text slot, and the other slots are single spaces.
                                       Vykaz.ZapisHodnotuVykazu(CType(.Sloupec05, Csuis.Inbox46.CenaType).Value, typHodnoty, 1100, u, 5, 0, " ", p, " ", Nothing, Nothing)
                                       Vykaz.ZapisHodnotuVykazu(CType(.Sloupec06, Csuis.Inbox46.CenaType).Value, typHodnoty, 1100, u, 6, 0, " ", p, " ", Nothing, Nothing)
                                   Else
                                       Throw New Exception(RadekProLog & "je zadána nepřípustná hodnota partnera transakce " & p & " - nahrávání výkazu je přerušeno!")
                                   End If
                               Else
                                   Throw New Exception(RadekProLog & "není zadán partner transakce - nahrávání výkazu je přerušeno!")
                               End If
                           Else
                               Throw New Exception(RadekProLog & "není zadán název položky - nahrávání výkazu je přerušeno!")
                           End If
                       End With
                   Next
               End If
           End With

           Return OK
       End Function

       '''<summary>Vloží požadovaný výkaz PAP12. Vrátí False, pokud se nepodaří uložit hlavičku výkazu.</summary>
       Private Shared Function Pap12Naplnit_Balicek46(objVykazu As Csuis.Inbox46.VykazPAPDetailP12, typHodnoty As UcetniVykaz.EHodnotaUkazatele,
                                             rok As Int16, obdobi As Int16) As Boolean
           ' As in PAP11, OK stays True. False is returned only when the header cannot be saved,
           ' and row errors throw.
           Dim OK As Boolean = True

           With objVykazu
               ' The header is saved with type PAP12. Its ID must not be negative before the row
               ' writes can start.
               Dim VykazID As Integer = UlozNovouHlavickuVykazu(.VykazHlavicka, TypVykazu.EOznaceniTypu.PAP12, rok, obdobi, typHodnoty)
               If VykazID < 0 Then Return False
               Dim Vykaz As New UcetniVykaz(VykazID)

               ' If there are no rows, the result is a PAP12 header with no values.
               If IsNothing(.Radek) = False Then
                   Dim RadekProLog As String
                   Dim p As String = "000"
                   Dim u As Integer = 0
                   For Radek As Integer = 0 To .Radek.Length - 1
                       With .Radek(Radek)
                           ' This prefix has the same format as in PAP11, so messages can be
                           ' matched to rows, for example "v řádku 3 " for index 2.
                           RadekProLog = "Ve výkazu PAP12 pro IČO " & CType(CType(objVykazu.VykazHlavicka, Csuis.Inbox46.VykazHlavickaType).SubjektICO, Csuis.Inbox46.IdentifikatorType).Value & " sestaveném " & CType(CType(objVykazu.VykazHlavicka, Csuis.Inbox46.VykazHlavickaType).DatumSestaveni, Csuis.Inbox46.DatumType).Value & " v řádku " & (Radek + 1).ToString & " "
                           If TestInboxStringObjectValue(.PolozkaCislo, True) = True Then
                               RadekProLog &= "(položka " & CType(.PolozkaCislo, Csuis.Inbox46.IdentifikatorType).Value & ") "
                               ' PAP12 calls FmtUcet with 5 instead of the 2 used by PAP11.
                               u = FmtUcet(CType(.PolozkaCislo, Csuis.Inbox46.IdentifikatorType).Value, 5)
                               p = dejPartneryIdentifikace_Inbox46(.Partner, "")
                               If p <> "" Then
                                   ' The partner is checked against the year before ZmenaTyp and
                                   ' Sloupec07, so an invalid partner is reported first even when
                                   ' those are also missing.
                                   If Vykaz.JePripustnaHodnotaPartnera(rok, p, True) Then
                                       ' ZmenaTyp is required, and its absence is reported before
                                       ' Sloupec07 is checked.
                                       If TestInboxStringObjectValue(.ZmenaTyp, True) = True Then
                                           If IsNothing(.Sloupec07) = True Then
                                               Throw New Exception(RadekProLog & "není zadán povinný údaj ""Sloupec07"" - nahrávání výkazu je přerušeno!")
                                           Else
                                               ' Writes one value per row, into part 1200, column
                                               ' 7. Val then CInt turns ZmenaTyp into the sixth
                                               ' argument: "12" gives 12, "3A" gives 3, and text
                                               ' with no leading digits gives 0.
                                               Vykaz.ZapisHodnotuVykazu(CType(.Sloupec07, Csuis.Inbox46.CenaType).Value, typHodnoty, 1200, u, 7,
                                                                        CInt(Val(CType(.ZmenaTyp, Csuis.Inbox46.IdentifikatorType).Value)), " ", p, " ", Nothing, Nothing)
                                           End If
                                       Else
                                           Throw New Exception(RadekProLog & "není zadán povinný údaj ""ZmenaTyp"" - nahrávání výkazu je přerušeno!")
                                       End If
                                   Else
                                       Throw New Exception(RadekProLog & "je zadána nepřípustná hodnota partnera transakce " & p & " - nahrávání výkazu je přerušeno!")
                                   End If
                               Else
                                   Throw New Exception(RadekProLog & "není zadán partner transakce - nahrávání výkazu je přerušeno!")
                               End If
                           Else
                               Throw New Exception(RadekProLog & "není zadán název položky - nahrávání výkazu je přerušeno!")
                           End If
                       End With
                   Next
               End If
           End With

           Return OK
       End Function

       '''<summary>Vloží požadovaný výkaz PAP13. Vrátí False, pokud se nepodaří uložit hlavičku výkazu.</summary>
       Private Shared Function Pap13Naplnit_Balicek46(objVykazu As Csuis.Inbox46.VykazPAPDetailP13, typHodnoty As UcetniVykaz.EHodnotaUkazatele,
                                             rok As Int16, obdobi As Int16) As Boolean
           ' OK stays True, so any row failure reaches the caller as an exception, not as False.
           Dim OK As Boolean = True

           With objVykazu
               ' The header is saved with type PAP13 before the row loop and gives the ID of the
               ' report that all rows are written into.
               Dim VykazID As Integer = UlozNovouHlavickuVykazu(.VykazHlavicka, TypVykazu.EOznaceniTypu.PAP13, rok, obdobi, typHodnoty)
               If VykazID < 0 Then Return False
               Dim Vykaz As New UcetniVykaz(VykazID)

               If IsNothing(.Radek) = False Then
                   Dim RadekProLog As String
                   Dim p As String = "000"
                   ' t holds the transaction partner, and p holds the asset/liability partner.
                   ' Both are reassigned in each row before use.
                   Dim t As String = "000"
                   Dim u As Integer = 0
                   For Radek As Integer = 0 To .Radek.Length - 1
                       With .Radek(Radek)
                           RadekProLog = "Ve výkazu PAP13 pro IČO " & CType(CType(objVykazu.VykazHlavicka, Csuis.Inbox46.VykazHlavickaType).SubjektICO, Csuis.Inbox46.IdentifikatorType).Value & " sestaveném " & CType(CType(objVykazu.VykazHlavicka, Csuis.Inbox46.VykazHlavickaType).DatumSestaveni, Csuis.Inbox46.DatumType).Value & " v řádku " & (Radek + 1).ToString & " "
                           If TestInboxStringObjectValue(.PolozkaCislo, True) = True Then
                               RadekProLog &= "(položka " & CType(.PolozkaCislo, Csuis.Inbox46.IdentifikatorType).Value & ") "
                               ' FmtUcet is called with 5, as in PAP12.
                               u = FmtUcet(CType(.PolozkaCislo, Csuis.Inbox46.IdentifikatorType).Value, 5)
                               ' PAP13 reads two partners. PartnerAktivaPasiva is resolved and
                               ' validated first, and an empty result or a value not allowed for
                               ' the year aborts the load.
                               p = dejPartneryIdentifikace_Inbox46(.PartnerAktivaPasiva, "")
                               If p = "" Then
                                   Throw New Exception(RadekProLog & "není zadán partner aktiv/pasiv - nahrávání výkazu je přerušeno!")
                               Else
                                   If Vykaz.JePripustnaHodnotaPartnera(rok, p, True) = False Then
                                       Throw New Exception(RadekProLog & "je zadána nepřípustná hodnota partnera aktiv/pasiv " & p & " - nahrávání výkazu je přerušeno!")
                                   End If
                               End If
                               ' The transaction partner is checked the same way, after the
                               ' asset/liability partner. A row with both partners bad reports
                               ' only the first one.
                               t = dejPartneryIdentifikace_Inbox46(.PartnerTransakce, "")
                               If t = "" Then
                                   Throw New Exception(RadekProLog & "není zadán partner transakce - nahrávání výkazu je přerušeno!")
                               Else
                                   If Vykaz.JePripustnaHodnotaPartnera(rok, t, True) = False Then
                                       Throw New Exception(RadekProLog & "je zadána nepřípustná hodnota partnera transakce " & t & " - nahrávání výkazu je přerušeno!")
                                   End If
                               End If

                               ' ZmenaTyp and Sloupec07 are checked only after both partners pass.
                               If TestInboxStringObjectValue(.ZmenaTyp, True) = True Then
                                   If IsNothing(.Sloupec07) = True Then
                                       Throw New Exception(RadekProLog & "není zadán povinný údaj ""Sloupec07"" - nahrávání výkazu je přerušeno!")
                                   Else
                                       ' Writes into part 1300, column 7, with the Val/CInt change
                                       ' type used in PAP12. Here p goes in the first text slot,
                                       ' which PAP11 and PAP12 fill with a space, and t goes in
                                       ' the slot where they pass their single partner.
                                       Vykaz.ZapisHodnotuVykazu(CType(.Sloupec07, Csuis.Inbox46.CenaType).Value, typHodnoty, 1300, u, 7,
                                                                CInt(Val(CType(.ZmenaTyp, Csuis.Inbox46.IdentifikatorType).Value)), p, t, " ", Nothing, Nothing)
                                   End If
                               Else
                                   Throw New Exception(RadekProLog & "není zadán povinný údaj ""ZmenaTyp"" - nahrávání výkazu je přerušeno!")
                               End If
                           Else
                               Throw New Exception(RadekProLog & "není zadán název položky - nahrávání výkazu je přerušeno!")
                           End If
                       End With
                   Next
               End If
           End With

           Return OK
       End Function

#End Region

#Region "Inbox_Balicek_39"

       ''' <summary>Vloží požadovaný výkaz "Příloha" a "Projekty partnerství" a "Garance poskytnuté/přijaté". Vrátí False, pokud se nepodaří uložit hlavičku výkazu.</summary>
       Private Shared Function PrilohaNaplnit_Balicek39(ObjVykazu As Csuis.Inbox39.UcetniZaverkaPriloha, TypHodnoty As UcetniVykaz.EHodnotaUkazatele, TypOrganizace As UcetniJednotka.ETypOrg, Rok As Int16, Obdobi As Int16) As Boolean
           ' OK becomes False only inside the Catch, which then rethrows. So a return value of
           ' False comes only from a failed header save.
           Dim OK As Boolean = True
           ' The shared log fields name the report and its current part. Helpers overwrite the
           ' part name as they go, and the Catch block and the log lines read it from there.
           _JmenoVykazuProLog = "Příloha"
           _JmenoCastiVykazuProLog = "-"

           With ObjVykazu
               Try
                   ' The attachment header is saved first with type PRI, and every part A to J
                   ' writes into that one UcetniVykaz.
                   Dim VykazID As Integer = UlozNovouHlavickuVykazu(.VykazHlavicka, TypVykazu.EOznaceniTypu.PRI, Rok, Obdobi, TypHodnoty)
                   If VykazID < 0 Then Return False
                   Dim Vykaz As New UcetniVykaz(VykazID)

                   ' Each part is optional. A missing part A, B, D or E is skipped here, and the
                   ' helpers skip missing items themselves.
                   If IsNothing(.CastA) = False Then
                       With .CastA
                           ' The numeric codes follow the part letter and item number: A1 to A6
                           ' are 101 to 106, B is 201 to 203, D is 401 to 407 and E is 501 to 504.
                           Nahrat_Inbox39_PolozkaTextType(.PolozkaA1, Vykaz, 101, "A1")
                           Nahrat_Inbox39_PolozkaTextType(.PolozkaA2, Vykaz, 102, "A2")
                           Nahrat_Inbox39_PolozkaTextType(.PolozkaA3, Vykaz, 103, "A3")
                           Nahrat_Inbox39_PolozkaObdobiBezneMinuleRadekType(.PolozkaA4, Vykaz, TypHodnoty, TypOrganizace, 104, "A4")
                           Nahrat_Inbox39_PolozkaTextType(.PolozkaA5, Vykaz, 105, "A5")
                           Nahrat_Inbox39_PolozkaTextType(.PolozkaA6, Vykaz, 106, "A6")
                       End With
                   End If
                   If IsNothing(.CastB) = False Then
                       With .CastB
                           Nahrat_Inbox39_PolozkaTextType(.PolozkaB1, Vykaz, 201, "B1")
                           Nahrat_Inbox39_PolozkaTextType(.PolozkaB2, Vykaz, 202, "B2")
                           Nahrat_Inbox39_PolozkaHodnotaTextType(.PolozkaB3, Vykaz, TypHodnoty, 203, "B3")
                       End With
                   End If
                   Nahrat_Inbox39_PolozkaObdobiBezneMinuleRadekType(.CastC, Vykaz, TypHodnoty, TypOrganizace, 300, "C")
                   If IsNothing(.CastD) = False Then
                       With .CastD
                           Nahrat_Inbox39_PolozkaHodnotaTextType(.PolozkaD1, Vykaz, TypHodnoty, 401, "D1")
                           Nahrat_Inbox39_PolozkaDHodnotaType(.PolozkaD2, Vykaz, TypHodnoty, 402, "D2")
                           Nahrat_Inbox39_PolozkaDHodnotaType(.PolozkaD3, Vykaz, TypHodnoty, 403, "D3")
                           Nahrat_Inbox39_PolozkaDHodnotaType(.PolozkaD4, Vykaz, TypHodnoty, 404, "D4")
                           Nahrat_Inbox39_PolozkaDHodnotaType(.PolozkaD5, Vykaz, TypHodnoty, 405, "D5")
                           Nahrat_Inbox39_PolozkaDHodnotaType(.PolozkaD6, Vykaz, TypHodnoty, 406, "D6")
                           Nahrat_Inbox39_PolozkaHodnotaTextType(.PolozkaD7, Vykaz, TypHodnoty, 407, "D7")
                       End With
                   End If
                   If IsNothing(.CastE) = False Then
                       With .CastE
                           Nahrat_Inbox39_PolozkaETypeRadek(.PolozkaE1, Vykaz, TypHodnoty, TypOrganizace, 501, "E1")
                           Nahrat_Inbox39_PolozkaETypeRadek(.PolozkaE2, Vykaz, TypHodnoty, TypOrganizace, 502, "E2")
                           Nahrat_Inbox39_PolozkaETypeRadek(.PolozkaE3, Vykaz, TypHodnoty, TypOrganizace, 503, "E3")
                           Nahrat_Inbox39_PolozkaETypeRadek(.PolozkaE4, Vykaz, TypHodnoty, TypOrganizace, 504, "E4")
                       End With
                   End If
                   ' Part F receives both 601 and 607 as bounds.
                   Nahrat_Inbox39_PolozkaFRadekType(.CastF, Vykaz, TypHodnoty, TypOrganizace, 601, 607, "F")
                   Nahrat_Inbox39_UcetniZaverkaPrilohaRadek(.CastG, Vykaz, TypHodnoty, TypOrganizace, 700, "G")
                   Nahrat_Inbox39_UcetniZaverkaPrilohaRadek1(.CastH, Vykaz, TypHodnoty, TypOrganizace, 800, "H")
                   Nahrat_Inbox39_PolozkaObdobiBezneMinuleRadekType(.CastI, Vykaz, TypHodnoty, TypOrganizace, 900, "I")
                   Nahrat_Inbox39_PolozkaObdobiBezneMinuleRadekType(.CastJ, Vykaz, TypHodnoty, TypOrganizace, 1000, "J")

                   ' Partnership projects are saved as a separate report of type PAR. Its header
                   ' is built from the same VykazHlavicka as the attachment, and a failed save
                   ' returns False after parts A to J have already been written.
                   If IsNothing(.ProjektyPartnerstvi) = False Then
                       VykazID = UlozNovouHlavickuVykazu(.VykazHlavicka, TypVykazu.EOznaceniTypu.PAR, Rok, Obdobi, TypHodnoty)
                       If VykazID < 0 Then Return False
                       Dim VykazPAR As New UcetniVykaz(VykazID)

                       Nahrat_Inbox39_ProjektyPartnerstvi(.ProjektyPartnerstvi, VykazPAR, TypHodnoty)
                   End If
                   ' Provided guarantees likewise get their own GAR report from the same header
                   ' data.
                   If IsNothing(.GarancePoskytnute) = False Then
                       VykazID = UlozNovouHlavickuVykazu(.VykazHlavicka, TypVykazu.EOznaceniTypu.GAR, Rok, Obdobi, TypHodnoty)
                       If VykazID < 0 Then Return False
                       Dim VykazGAR As New UcetniVykaz(VykazID)

                       Nahrat_Inbox39_GarancePoskytnute(.GarancePoskytnute, VykazGAR, TypHodnoty)
                   End If
               Catch ex As Exception
                   ' Any exception from the steps above is rethrown with the IČO and the last part
                   ' name recorded in _JmenoCastiVykazuProLog. The original exception is kept as
                   ' the inner exception.
                   OK = False
                   Throw New Exception("Při načítání výkazu " & _JmenoVykazuProLog & " pro IČO " & CType(CType(ObjVykazu.VykazHlavicka, Csuis.Inbox39.VykazHlavickaType).SubjektICO, Csuis.Inbox39.IdentifikatorType).Value & " při zpracování části výkazu " & _JmenoCastiVykazuProLog & " nastala chyba: " & vbNewLine & ex.Message, ex)
               End Try
           End With
           ' The log names are cleared here, on the path that returns normally.
           _JmenoVykazuProLog = ""
           _JmenoCastiVykazuProLog = ""

           Return OK
       End Function

       ''' <summary>
       ''' This is the predicate for List.Find. It compares each row's Oznaceni with the shared
       ''' OznaceniRadkuToFind, so the caller must set that field before every Find.
       ''' </summary>
       Private Shared Function FindOznaceniRadku(rso As RadekSOznacenim) As Boolean
           If rso.Oznaceni = OznaceniRadkuToFind Then
               Return True
           Else
               Return False
           End If
       End Function

       Private Shared Sub Nahrat_Inbox39_PolozkaTextType(PolozkaT As Csuis.Inbox39.PolozkaTextType,
             Vykaz As UcetniVykaz, KodCastiVykazu As Int16, JmenoCastiVykazu As String)
           ' The method returns without writing when the item, its Text or the text's Value is
           ' Nothing.
           If IsNothing(PolozkaT) = True OrElse IsNothing(PolozkaT.Text) = True OrElse IsNothing(CType(PolozkaT.Text, Csuis.Inbox39.TextType).Value) = True Then Exit Sub
           ' The part name is recorded only once there is something to write, so the Catch message
           ' names the last part actually processed.
           _JmenoCastiVykazuProLog = JmenoCastiVykazu

           ' The text is stored under the part code, with 0 in both numeric slots.
           Vykaz.ZapisTextyPrilohy(KodCastiVykazu, 0, 0, 0, "", CType(PolozkaT.Text, Csuis.Inbox39.TextType).Value)
       End Sub

       Private Shared Sub Nahrat_Inbox39_PolozkaObdobiBezneMinuleRadekType(PolozkaOBM As Csuis.Inbox39.PolozkaObdobiBezneMinuleRadekType(),
             Vykaz As UcetniVykaz, TypHodnoty As UcetniVykaz.EHodnotaUkazatele, TypOrganizace As UcetniJednotka.ETypOrg, KodCastiVykazu As Int16, JmenoCastiVykazu As String)
           ' If the array is Nothing, nothing is written and no part name is recorded.
           If IsNothing(PolozkaOBM) = True Then Exit Sub
           _JmenoCastiVykazuProLog = JmenoCastiVykazu

           ' Seznam radků části výkazu z XML je seznam RadekSOznacením, který se zejména vyhledává nevýhodou je, že nemá podporu pro aktuální
           ' typ organizace, tudíž je třeba načítat celý seznam neh se pokoušet najít řádek pro cizí typ organizace
           Dim RadkySeZnackou As List(Of RadekSOznacenim) = Vykaz.DejSeznamRadkuSTextem(UcetniVykaz.ETypRadkuVykazu.PRI_CastXY, TypOrganizace, KodCastiVykazu)

           ' If the list of rows for this organisation type and part is empty, the whole array is
           ' skipped without any log entry.
           If RadkySeZnackou.Count > 0 Then
               Dim RadekXY As RadekSOznacenim

               For Each radek As Csuis.Inbox39.PolozkaObdobiBezneMinuleRadekType In PolozkaOBM
                   ' The XML item number is put into the shared search key before Find, because
                   ' FindOznaceniRadku reads it from there.
                   OznaceniRadkuToFind = CType(radek.PolozkaCislo, Csuis.Inbox39.IdentifikatorType).Value
                   RadekXY = RadkySeZnackou.Find(AddressOf FindOznaceniRadku)
                   If IsNothing(RadekXY) = False Then
                       ' The current-period value goes to column 1 and the previous-period value
                       ' to column 2, both on the row number found by the lookup. Each is written
                       ' only if present.
                       If IsNothing(radek.ObdobiBezne) = False Then Vykaz.ZapisHodnotuVykazu(CType(radek.ObdobiBezne, Csuis.Inbox39.CenaType).Value, TypHodnoty, KodCastiVykazu, RadekXY.Radek, 1, 0, " ", " ", " ", Nothing, Nothing)
                       If IsNothing(radek.ObdobiMinule) = False Then Vykaz.ZapisHodnotuVykazu(CType(radek.ObdobiMinule, Csuis.Inbox39.CenaType).Value, TypHodnoty, KodCastiVykazu, RadekXY.Radek, 2, 0, " ", " ", " ", Nothing, Nothing)
                   Else
                       Dim pom As New UcetniJednotka
                       ' An item that is not in the list for this organisation type is logged with
                       ' the part and the type name and then skipped. The remaining rows are still
                       ' processed.
                       FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Soubor pro výkaz " & _JmenoVykazuProLog & " obsahuje v části " & JmenoCastiVykazu & " položku """ & CType(radek.PolozkaCislo, Csuis.Inbox39.IdentifikatorType).Value & """, která není k dispozici pro typ organizace """ & UcetniJednotka.DejNazevTypuOrganizace(TypOrganizace) & """. Položka nebyla zpracována!", True)
                   End If
               Next
           End If
       End Sub

       Private Shared Sub Nahrat_Inbox39_PolozkaHodnotaTextType(PolozkaHT As Csuis.Inbox39.PolozkaHodnotaTextType,
             Vykaz As UcetniVykaz, TypHodnoty As UcetniVykaz.EHodnotaUkazatele, KodCastiVykazu As Int16, JmenoCastiVykazu As String)
           ' If the item is Nothing, there is nothing to write or log.
           If IsNothing(PolozkaHT) = True Then Exit Sub

           With PolozkaHT
               ' Without Hodnota nothing is stored. If non-empty text came without a value, one
               ' log line records that it was dropped.
               If IsNothing(.Hodnota) = True Then
                   If IsNothing(.Text) = False AndAlso IsNothing(CType(.Text, Csuis.Inbox39.TextType).Value) = False AndAlso CType(.Text, Csuis.Inbox39.TextType).Value <> "" Then
                       FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Výkaz " & _JmenoVykazuProLog & ", část " & JmenoCastiVykazu & ". Položka neobsahuje hodnotu, ale obsahuje text! Údaj nebyl zpracován!", True)
                   End If
                   Exit Sub
               End If
               _JmenoCastiVykazuProLog = JmenoCastiVykazu
               ' Text is optional and defaults to "" when Text or its Value is missing.
               Dim TextHodnot As String = ""

               If IsNothing(.Text) = False AndAlso IsNothing(CType(.Text, Csuis.Inbox39.TextType).Value) = False Then TextHodnot = CType(.Text, Csuis.Inbox39.TextType).Value

               ' The value goes into the third argument for HodnotaVUJ and into the fourth for
               ' every other value type, and the unused slot gets 0.
               If TypHodnoty = UcetniVykaz.EHodnotaUkazatele.HodnotaVUJ Then
                   Vykaz.ZapisTextyPrilohy(KodCastiVykazu, 0, CType(.Hodnota, Csuis.Inbox39.CenaType).Value, 0, "", TextHodnot)
               Else
                   Vykaz.ZapisTextyPrilohy(KodCastiVykazu, 0, 0, CType(.Hodnota, Csuis.Inbox39.CenaType).Value, "", TextHodnot)
               End If
           End With
       End Sub

       Private Shared Sub Nahrat_Inbox39_PolozkaDHodnotaType(PolozkaDHT As Csuis.Inbox39.PolozkaDHodnotaType, Vykaz As UcetniVykaz,
             TypHodnoty As UcetniVykaz.EHodnotaUkazatele, KodCastiVykazu As Int16, JmenoCastiVykazu As String)
           ' The method returns without writing when the item or its Hodnota is missing.
           If IsNothing(PolozkaDHT) = True OrElse IsNothing(PolozkaDHT.Hodnota) = True Then Exit Sub
           _JmenoCastiVykazuProLog = JmenoCastiVykazu

           With PolozkaDHT
               ' As in the value-and-text helper, HodnotaVUJ fills the third argument and any
               ' other type fills the fourth. Both text arguments are empty.
               If TypHodnoty = UcetniVykaz.EHodnotaUkazatele.HodnotaVUJ Then
                   Vykaz.ZapisTextyPrilohy(KodCastiVykazu, 0, CType(.Hodnota, Csuis.Inbox39.CenaType).Value, 0, "", "")
               Else
                   Vykaz.ZapisTextyPrilohy(KodCastiVykazu, 0, 0, CType(.Hodnota, Csuis.Inbox39.CenaType).Value, "", "")
               End If
           End With
       End Sub
#End Region

   End Class
