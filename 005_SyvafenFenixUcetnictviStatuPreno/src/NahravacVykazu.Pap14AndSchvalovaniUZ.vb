' Loads two kinds of incoming statement objects into the database through UcetniVykaz, each
' starting with UlozNovouHlavickuVykazu, whose returned ID binds every later write to the new
' statement. The P14 part writes one row per input row at statement section 1400, with the partner
' identifier in columns 1 and 2 and optional values in columns 3 to 15. The approval part writes
' header, decision and approver texts as attachment texts, then checks each attached file with
' SchvalovaniUZ_OtestujPrilohu, stores it through FileStore and records the returned file ID. P14
' problems surface as exceptions, while approval problems are logged to _JmenoSouboruLogu and
' reported by returning False.
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis

Partial Public Class NahravacVykazu

#Region " Formulář P14"
  ''' Naplní formulář P14
  Private Shared Function Pap14Naplnit(ByVal ObjVykazu As UcetnictviStatuPrenosy.Csuis.Inbox46.VykazPAPDetailP14, ByVal TypHodnoty As UcetniVykaz.EHodnotaUkazatele,
                                       ByVal Rok As Short, ByVal Obdobi As Short) As Boolean
    ' This value is never changed. The function returns False only when the header cannot be
    ' saved; row problems throw instead.
    Dim Return_Value As Boolean = True
    With ObjVykazu
      'hlavička
      Dim IDVykaz As Integer = UlozNovouHlavickuVykazu(.VykazHlavicka, TypVykazu.EOznaceniTypu.PAPr14, Rok, Obdobi, TypHodnoty)
      ' A negative ID means the header was not stored, so no row is written.
      If IDVykaz < 0 Then Return False
      ' Every write below goes to the statement identified by the header just saved.
      Dim V As New UcetniVykaz(IDVykaz)
      ' The initial value is overwritten on every row before it is tested, so it only matters if
      ' there are no rows.
      Dim ZjistenyIdentifikator As String = "000"
      Dim IdentifikatorProZapis As String = ""
      Dim IdentifikatorProLog As String = ""
      '
      If Not .Radek Is Nothing Then
        ' The loop counter is 1-based and is passed as the row number, so array element 0 becomes
        ' row 1, element 1 becomes row 2, and so on.
        For i As Integer = 1 To .Radek.Length
          With .Radek(i - 1)
            ' Builds the message prefix naming the ICO, the compile date and the row number; it is
            ' used only in the exceptions below.
            IdentifikatorProLog = "Ve výkazu PAPr, část XIV, pro IČO " & CType(ObjVykazu.VykazHlavicka.SubjektICO, Inbox46.IdentifikatorType).Value _
                                & " sestaveném " & CType(ObjVykazu.VykazHlavicka.DatumSestaveni, Inbox46.DatumType).Value _
                                & " v řádku " & i.ToString & " "
            '1400, ico
            IdentifikatorProZapis = ""
            ' The second identifier is cleared above on each row, so column 2 is written only when
            ' this call leaves it non-empty for the current row.
            ZjistenyIdentifikator = dejPartneryIdentifikace_Inbox46(.Partner, IdentifikatorProZapis)
            If ZjistenyIdentifikator <> "" Then
              ' The partner must be admissible for the given year; otherwise the whole load is
              ' interrupted by the exception below.
              If V.JePripustnaHodnotaPartnera(Rok, ZjistenyIdentifikator) Then
                ' Column 1 holds the partner identifier as free text and column 2 the optional
                ' second identifier.
                V.ZapisJinouHodnotuVykazu(ZjistenyIdentifikator, 1400, i, 1, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText)
                If IdentifikatorProZapis <> "" Then V.ZapisJinouHodnotuVykazu(IdentifikatorProZapis, 1400, i, 2, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText)
              Else
                Throw New Exception(IdentifikatorProLog & "je zadána nepřípustná hodnota partnera " & ZjistenyIdentifikator & " - nahrávání výkazu je přerušeno!")
              End If
            Else
              ' A row without a partner is fatal, because columns 1 and 2 identify the row.
              Throw New Exception(IdentifikatorProLog & "není zadána hodnota partnera - nahrávání výkazu je přerušeno!")
            End If
            '1400, KapitalZakladniPodil
            If .KapitalZakladniPodil Is Nothing = False Then
              ' Numeric columns 3 to 12 and 14 are written only when the element is present, so a
              ' missing element leaves the cell unwritten rather than storing zero.
              V.ZapisHodnotuVykazu(.KapitalZakladniPodil.Value, TypHodnoty, 1400, i, 3)
            End If
            '1400, KapitalZakladniPodilPoZmene
            If .KapitalZakladniPodilPoZmene Is Nothing = False Then
              V.ZapisHodnotuVykazu(.KapitalZakladniPodilPoZmene.Value, TypHodnoty, 1400, i, 4)
            End If
            '1400, KapitalVlastniCelkem
            If .KapitalVlastniCelkem Is Nothing = False Then
              V.ZapisHodnotuVykazu(.KapitalVlastniCelkem.Value, TypHodnoty, 1400, i, 5)
            End If
            '1400, KapitalZakladni
            If .KapitalZakladni Is Nothing = False Then
              V.ZapisHodnotuVykazu(.KapitalZakladni.Value, TypHodnoty, 1400, i, 6)
            End If
            '1400, FondyKapitalove
            If .FondyKapitalove Is Nothing = False Then
              V.ZapisHodnotuVykazu(.FondyKapitalove.Value, TypHodnoty, 1400, i, 7)
            End If
            '1400, FondyRezervniNedelitelneOstatniZeZisku
            If .FondyRezervniNedelitelneOstatniZeZisku Is Nothing = False Then
              V.ZapisHodnotuVykazu(.FondyRezervniNedelitelneOstatniZeZisku.Value, TypHodnoty, 1400, i, 8)
            End If
            '1400, VysledekHospodareniLetaMinula
            If .VysledekHospodareniLetaMinula Is Nothing = False Then
              V.ZapisHodnotuVykazu(.VysledekHospodareniLetaMinula.Value, TypHodnoty, 1400, i, 9)
            End If
            '1400, VysledekHospodareniObdobiBezne
            If .VysledekHospodareniObdobiBezne Is Nothing = False Then
              V.ZapisHodnotuVykazu(.VysledekHospodareniObdobiBezne.Value, TypHodnoty, 1400, i, 10)
            End If
            '1400, CenaPodiluPorizovaci
            If .CenaPodiluPorizovaci Is Nothing = False Then
              V.ZapisHodnotuVykazu(.CenaPodiluPorizovaci.Value, TypHodnoty, 1400, i, 11)
            End If
            '1400, CenaPodiluProdejni
            If .CenaPodiluProdejni Is Nothing = False Then
              V.ZapisHodnotuVykazu(.CenaPodiluProdejni.Value, TypHodnoty, 1400, i, 12)
            End If
            '1400, DatumZmenyMajetkoveUcasti
            If .DatumZmenyMajetkoveUcasti Is Nothing = False Then
              ' Column 13 is stored as a date value and column 15 as text, both through the "other
              ' value" writer instead of the numeric one.
              V.ZapisJinouHodnotuVykazu(.DatumZmenyMajetkoveUcasti.Value, 1400, i, 13, TypHodnoty, UcetniVykaz.ETypJineHodnoty.Datum)
            End If
            '1400, VlivPoZmene
            If .VlivPoZmene Is Nothing = False Then
              V.ZapisHodnotuVykazu(.VlivPoZmene.Value, TypHodnoty, 1400, i, 14)
            End If
            '1400, Vliv
            If .Vliv Is Nothing = False Then
              V.ZapisJinouHodnotuVykazu(.Vliv.Value, 1400, i, 15, TypHodnoty, UcetniVykaz.ETypJineHodnoty.JinyText)
            End If

          End With
        Next i
      End If
    End With

    Return Return_Value
  End Function
#End Region

  ''' <summary>
  ''' <para>Uloží do databáze hlavičku schvalovací doložky pro účetní závěrku 
  ''' nebo mimořádnou účetní závěrku územního samosprávného celku.</para>
  ''' </summary>
  ''' <returns>True v případě úspěchu, jinak false.</returns>
  ''' <remarks>Vrací zda uložení proběhlo v pořádku.</remarks>
  Private Shared Function SchvalovaniUZNaplnit(ByVal ObjVykazu As UcetnictviStatuPrenosy.Csuis.Inbox40.SchvalovaniUZ, ByVal TypHodnoty As UcetniVykaz.EHodnotaUkazatele, ByVal Rok As Short, ByVal Obdobi As Short) As Boolean

    ' This value stays True. Every failure path returns False directly instead.
    Dim RetVal As Boolean = True

    With ObjVykazu

      ' Záhlaví
      Dim IDVykaz As Integer = UlozNovouHlavickuVykazu(.VykazHlavicka, TypVykazu.EOznaceniTypu.SUZ, Rok, Obdobi, TypHodnoty)

      ' A negative ID means the header failed, and nothing else is stored.
      If IDVykaz < 0 Then

        Return False

      Else

        ' Nahrát přílohu do databáze 
        Dim V As New UcetniVykaz(IDVykaz)
        '
        Dim J As Integer = 1

        ' 0 Datum vystaveni
        V.ZapisTextyPrilohy(Prilohy.EVykazSUZ.Hlavicka,
                            Prilohy.EVykazSUZ_Hlavicka.DatumVystaveni,
                            0, 0, Format(CType(.VykazHlavicka.DatumVykaz, Inbox40.DatumType).Value, "dd.MM.yyyy"), "")

        ' 1 MimoradnaUzavrka
        If Not .Vykaz.ZaverkaUcetniMimoradna Is Nothing Then
          ' The boolean indicator is stored as "1" or "0". When the element is absent, the else
          ' branch below also stores "0".
          V.ZapisTextyPrilohy(Prilohy.EVykazSUZ.Hlavicka,
                                 Prilohy.EVykazSUZ_Hlavicka.ZaverkaUcetniMimoradna,
                                 0, 0, IIf(CType(.Vykaz.ZaverkaUcetniMimoradna, Inbox40.IndikatorXmlType).Value, "1", "0").ToString(), "")
        Else
          V.ZapisTextyPrilohy(Prilohy.EVykazSUZ.Hlavicka,
                                 Prilohy.EVykazSUZ_Hlavicka.ZaverkaUcetniMimoradna,
                                 0, 0, "0", "")
        End If

        'Vykaz
        ' 2 RozhodnutiDatum
        V.ZapisTextyPrilohy(Prilohy.EVykazSUZ.Vykaz,
                            Prilohy.EVykazSUZ_Vykaz.RozhodnutiDatum,
                            0, 0, Format(.Vykaz.RozhodnutiDatum.Value, "dd.MM.yyyy"), "")
        ' 3 Rozhodnuti
        Dim JakeRozhodnuti As String = ""
        ' When the decision is absent, no decision text is written at all.
        If Not .Vykaz.Rozhodnuti Is Nothing Then
          ' Maps the decision code to a digit string. For example, "NeschvalenoFormalniDuvody"
          ' becomes "2".
          Select Case CType(.Vykaz.Rozhodnuti, Inbox40.KodType).Value
            Case "Schvaleno"
              JakeRozhodnuti = "0"
            Case "NeschvalenoVecneDuvody"
              JakeRozhodnuti = "1"
            Case "NeschvalenoFormalniDuvody"
              JakeRozhodnuti = "2"
            Case "NeschvalenoUplynutiCasu"
              JakeRozhodnuti = "3"
            Case Else
              ' An unknown code is logged and the load stops with False. Texts already written for
              ' this statement are not removed here.
              FileSystem.FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Výkaz typu " & TypVykazu.EOznaceniTypu.SUZ.ToString & " pro IČO " & V.Ico & " obsahuje neznámý typ rozhodnutí ('" & CType(.Vykaz.Rozhodnuti, Inbox40.KodType).Value & "')", True)
              Return False
          End Select
          V.ZapisTextyPrilohy(Prilohy.EVykazSUZ.Vykaz,
                              Prilohy.EVykazSUZ_Vykaz.Rozhodnuti,
                              0, 0, JakeRozhodnuti, "")
        End If


        'schvalovatel
        If Not .Vykaz.Schvalovatel Is Nothing Then
          ' 0 SchvalovatelOrgan
          If Not .Vykaz.Schvalovatel.SchvalovatelOrgan Is Nothing Then
            Dim JakyOrgan As String = ""
            ' Maps the approving body to a digit string. For example, "RadaObce" becomes "3" and
            ' "ZastupitelstvoKraje" becomes "5".
            Select Case CType(.Vykaz.Schvalovatel.SchvalovatelOrgan, Inbox40.KodType).Value
              Case "PovereneOsoby"
                JakyOrgan = "0"
              Case "ZrizovatelSPO"
                JakyOrgan = "1"
              Case "ZastupitelstvoObce"
                JakyOrgan = "2"
              Case "RadaObce"
                JakyOrgan = "3"
              Case "OrganDSO"
                JakyOrgan = "4"
              Case "ZastupitelstvoKraje"
                JakyOrgan = "5"
              Case "RadaKraje"
                JakyOrgan = "6"
              Case Else
                FileSystem.FileWriter.PripojDoSouboru(_JmenoSouboruLogu, "Výkaz typu " & TypVykazu.EOznaceniTypu.SUZ.ToString & " pro IČO " & V.Ico & " obsahuje neznámý typ schvalovatele ('" & CType(.Vykaz.Schvalovatel.SchvalovatelOrgan, Inbox40.KodType).Value & "')", True)
                Return False
            End Select
            V.ZapisTextyPrilohy(Prilohy.EVykazSUZ.Schvalovatel,
                                Prilohy.EVykazSUZ_Schvalovatel.JeSchvalovatelOrgan,
                                0, 0, JakyOrgan, "")
          End If
          ' 1 Jmeno
          If Not .Vykaz.Schvalovatel.Jmeno Is Nothing Then
            ' Names are written with the running counter J as the item index, so the first name
            ' goes to index 1. The element is read by J - 1, which is the same element as x.
            J = 1
            For Each x As Inbox40.SchvalovatelJmenoType In .Vykaz.Schvalovatel.Jmeno
              V.ZapisTextyPrilohy(Prilohy.EVykazSUZ.Schvalovatel,
                                  J,
                                  0, 0, CType(.Vykaz.Schvalovatel.Jmeno(J - 1), Inbox40.TextType).Value, "")
              J += 1
            Next
          End If
        End If

        'Dokumenty
        Dim OBJ_FileStore As New Syvafen.Fenix.File2Db.FileStore(SpolecneKlient.ConnectionKeeper.ConnString, My.Application.Info.ProductName, PrihlasenaOsobaUSP.UzivatelFx.Login)

        ' NeschvaleniZapis
        Dim NoveIDSouboru As String = ""
        ' These variables are reused by all three attachment sections below.
        Dim PuvodniNazevSouboru As String = ""
        Dim FileContent As Byte() = Nothing
        Dim ID_uloz As Integer = 0
        ' A document with null or empty content is skipped entirely, with no check, save or text.
        If Not .Vykaz.NeschvaleniZapis Is Nothing Then
          FileContent = .Vykaz.NeschvaleniZapis.Value
          If Not FileContent Is Nothing AndAlso FileContent.Length > 0 Then
            ' A missing file name is replaced by a fixed placeholder before checking, so the log
            ' and the stored record always have a name.
            PuvodniNazevSouboru = IIf(.Vykaz.NeschvaleniZapis.souborJmeno Is Nothing, "NEPOJMENOVANÝ", .Vykaz.NeschvaleniZapis.souborJmeno)
            ' The check may append an extension to the name by reference. That adjusted name is
            ' what gets saved and recorded.
            If SchvalovaniUZ_OtestujPrilohu(FileContent, PuvodniNazevSouboru, V) = False Then Return False
            ' The integer ID returned by the store is recorded as the first text and the file name
            ' as the second.
            ID_uloz = OBJ_FileStore.SaveFileAsByteArrayToDb(FileContent, PuvodniNazevSouboru, "", NoveIDSouboru, True)
            V.ZapisTextyPrilohy(Prilohy.EVykazSUZ.Dokumenty, Prilohy.EVykazSUZ_Dokumenty.NeschvaleniZaznamu, 0, 0, ID_uloz.ToString, PuvodniNazevSouboru)
          End If
        End If
        ' Zaznamy
        If Not .Vykaz.ZaznamyUcetni Is Nothing Then
          ' The identification is stored in the second text field, with the first one left empty.
          If Not .Vykaz.ZaznamyUcetni.Identifikace Is Nothing Then
            V.ZapisTextyPrilohy(Prilohy.EVykazSUZ.Zaznamy, Prilohy.EVykazSUZ_Zaznamy.Identifikace, 0, 0, "", .Vykaz.ZaznamyUcetni.Identifikace.Value)
          End If
          '
          If Not .Vykaz.ZaznamyUcetni.ZaznamUcetni Is Nothing Then
            ' Numbering restarts at 1. Null or empty entries do not use a number, so entries
            ' [file, empty, file] are stored as items 1 and 2.
            J = 1
            For Each ZU As Inbox40.PrilohaSouborType In .Vykaz.ZaznamyUcetni.ZaznamUcetni
              If Not ZU Is Nothing Then
                If Not ZU.Value Is Nothing Then
                  If ZU.Value.Length > 0 Then
                    ' NoveIDSouboru is cleared before every save so each file starts from an
                    ' empty value.
                    NoveIDSouboru = ""
                    PuvodniNazevSouboru = IIf(ZU.souborJmeno Is Nothing, "NEPOJMENOVANÝ", ZU.souborJmeno)
                    ' One rejected file aborts the whole load with False. Files saved before it
                    ' stay in the store.
                    If SchvalovaniUZ_OtestujPrilohu(ZU.Value, PuvodniNazevSouboru, V) = False Then Return False
                    ID_uloz = OBJ_FileStore.SaveFileAsByteArrayToDb(ZU.Value, PuvodniNazevSouboru, "", NoveIDSouboru, True)
                    V.ZapisTextyPrilohy(Prilohy.EVykazSUZ.Zaznamy, J, 0, 0, ID_uloz.ToString, PuvodniNazevSouboru)
                    J += 1
                  End If
                End If
              End If
            Next
          End If
        End If


        'JednotkaUcetniVyjadreni
        If Not .Vykaz.JednotkaUcetniVyjadreni Is Nothing Then
          ' The description is stored in the second text field, as with the record identification
          ' above.
          If Not .Vykaz.JednotkaUcetniVyjadreni.Popis Is Nothing Then
            V.ZapisTextyPrilohy(Prilohy.EVykazSUZ.JednotkaUcetniVyjadreni, Prilohy.EVykazSUZ_JednotkaUcetniVyjadreni.Popis, 0, 0, "", .Vykaz.JednotkaUcetniVyjadreni.Popis.Value)
          End If
          If Not .Vykaz.JednotkaUcetniVyjadreni.Dokument Is Nothing Then
            FileContent = .Vykaz.JednotkaUcetniVyjadreni.Dokument.Value
            If Not FileContent Is Nothing Then
              NoveIDSouboru = ""
              ' An empty document is skipped without a check or a record.
              If FileContent.Length > 0 Then
                PuvodniNazevSouboru = IIf(.Vykaz.JednotkaUcetniVyjadreni.Dokument.souborJmeno Is Nothing, "NEPOJMENOVANÝ", .Vykaz.JednotkaUcetniVyjadreni.Dokument.souborJmeno)
                If SchvalovaniUZ_OtestujPrilohu(FileContent, PuvodniNazevSouboru, V) = False Then Return False
                ID_uloz = OBJ_FileStore.SaveFileAsByteArrayToDb(FileContent, PuvodniNazevSouboru, "", NoveIDSouboru, True)
                V.ZapisTextyPrilohy(Prilohy.EVykazSUZ.JednotkaUcetniVyjadreni, Prilohy.EVykazSUZ_JednotkaUcetniVyjadreni.Dokument, 0, 0, ID_uloz.ToString, PuvodniNazevSouboru)
              End If
            End If
          End If
        End If

      End If
    End With

    Return RetVal

  End Function

  ''' <summary>
  ''' Otestuje přílohu výkazu, zda to není zakázaný typ, případně ji pozmění (doplní chybějící příponu podle typu obsahu)
  ''' </summary>
  ''' <returns>Vrací true, pokud je to OK, false, pokud se zakázaným formátem</returns>
  Private Shared Function SchvalovaniUZ_OtestujPrilohu(ByVal obsahSouboru() As Byte, ByRef jmenoSouboru As String, ByVal Vykaz As UcetniVykaz) As Boolean
    ' The result becomes True only when the Select finishes without one of its early returns.
    Dim RetVal As Boolean
    Dim extenze As String = ""
    ' The message prefix is extended only by the mismatch and disallowed-type branches. The other
    ' branches replace it.
    Dim chyba As String = "Výkaz typu " & TypVykazu.EOznaceniTypu.SUZ.ToString & " pro IČO " & Vykaz.Ico

    Try
      ' Gives a lowercase extension including its dot, or "" when the name has none.
      extenze = Trim(LCase(IO.Path.GetExtension(jmenoSouboru)))
      Dim typAttachmentu As String
      ' The type is detected from the file content, not from the name, so a renamed file is caught
      ' by the extension comparison below.
      typAttachmentu = SystemFunctions.GetMimeType(obsahSouboru)

      Select Case typAttachmentu
        Case "application/pdf"
          ' The empty branch accepts a matching extension unchanged. For example, "zapis" with PDF
          ' content becomes "zapis.pdf", but "zapis.jpg" with PDF content is rejected.
          If extenze = ".pdf" Then
          ElseIf extenze = "" Then
            jmenoSouboru = jmenoSouboru & ".pdf"
          Else
            chyba = chyba & " obsahuje nekorektní přílohu: typ přílohy """ & typAttachmentu & """ u souboru """ & jmenoSouboru & """ neodpovídá uvedené příponě!"
            FileSystem.FileWriter.PripojDoSouboru(_JmenoSouboruLogu, chyba, True)
            Return False
          End If
        ' The two JPEG types accept three extensions. A name without an extension gets ".jpg".
        Case "image/jpeg", "image/pjpeg"
          If extenze = ".jpg" OrElse extenze = ".jpe" OrElse extenze = ".jpeg" Then
          ElseIf extenze = "" Then
            jmenoSouboru = jmenoSouboru & ".jpg"
          Else
            chyba = chyba & " obsahuje nekorektní přílohu: typ přílohy """ & typAttachmentu & """ u souboru """ & jmenoSouboru & """ neodpovídá uvedené příponě!"
            FileSystem.FileWriter.PripojDoSouboru(_JmenoSouboruLogu, chyba, True)
            Return False
          End If
        ' The two PNG types accept three spellings of the extension. A name without an extension
        ' gets ".png".
        Case "image/png", "image/x-png"
          If extenze = ".png" OrElse extenze = ".xpng" OrElse extenze = ".x-png" Then
          ElseIf extenze = "" Then
            jmenoSouboru = jmenoSouboru & ".png"
          Else
            chyba = chyba & " obsahuje nekorektní přílohu: typ přílohy """ & typAttachmentu & """ u souboru """ & jmenoSouboru & """ neodpovídá uvedené příponě!"
            FileSystem.FileWriter.PripojDoSouboru(_JmenoSouboruLogu, chyba, True)
            Return False
          End If
        ' Content whose type could not be determined is always rejected, whatever its extension.
        Case "unknown/unknown"
          chyba = "Nepodařilo se ověřit typ přílohy u souboru """ & jmenoSouboru & """ u výkazu typu " & TypVykazu.EOznaceniTypu.SUZ.ToString & " pro IČO " & Vykaz.Ico & "."
          FileSystem.FileWriter.PripojDoSouboru(_JmenoSouboruLogu, chyba, True)
          Return False
        Case Else
          ' Any other detected type is rejected. When the extension is one of the allowed ones,
          ' the message names the detected type; otherwise it names the extension, so "notes.txt"
          ' is reported as ".txt".
          Select Case extenze
            Case ".pdf", "", ".jpg", ".jpe", ".jpeg", ".png", ".xpng", ".x-png"
              chyba = chyba & " obsahuje nepovolený typ přílohy """ & typAttachmentu & """ u souboru """ & jmenoSouboru & """ !"
            Case Else
              chyba = chyba & " obsahuje nepovolený typ přílohy """ & extenze & """ u souboru """ & jmenoSouboru & """ !"
          End Select
          FileSystem.FileWriter.PripojDoSouboru(_JmenoSouboruLogu, chyba, True)
          Return False
      End Select
      RetVal = True
    Catch ex As Exception
      ' Any exception during detection is logged with its message and turned into False instead of
      ' propagating to the caller.
      chyba = "U výkazu typu " & TypVykazu.EOznaceniTypu.SUZ.ToString & " pro IČO " & Vykaz.Ico & " došlo k chybě při ověřování typu přílohy u souboru """ & jmenoSouboru & """" & vbCrLf & ex.Message
      FileSystem.FileWriter.PripojDoSouboru(_JmenoSouboruLogu, chyba, True)
      RetVal = False
    End Try
    Return RetVal
  End Function

End Class
