' Turns accounting data into the object trees that are sent to CSUIS: one attachment for the SUZ
' report and the detail parts XIV to XVII of the PAP report. The attachment routine checks the
' file's detected content type against its extension. It fills a PrilohaSouborType passed back
' ByRef, shows a message box on failure and returns False, which stops the report. Each PAP
' routine first fills a consolidation header through NastavHlavickuVykazu_Ifc. It then asks the
' UcetniVykaz for the row numbers of one section (1400, 1500, 1600 or 1700) and reads each cell by
' section, row and column. The routines share no state, so they can be called in any order.
Imports System.IO
Imports System.Xml
Imports Syvafen.Fenix.File2Db
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base

'******************************************************************************
'Tato část zdrojového kódu třídy obsahuje metody použité pro tvorbu výkazů do CSUIS ve tvaru XML
'*********************************************************************************
Partial Public Class TvurceVykazu
    Inherits PredekTvurceVykazu

#Region "Metody pro vyplnění dílčích částí výkazů"

#Region "Příloha Inbox40 - Soubor přílohy (uplatňované výkazy: SUZ)"

    ''' <summary>
    ''' Returns True when the attachment was built or when there is nothing to attach, with
    ''' retPriloha left Nothing in that case. Returns False after the user has already been told
    ''' why.
    ''' </summary>
    Private Function VykazSUZ_Balicek40_NaplnPrilohu(ByVal Doc As Document, ByRef retPriloha As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox40.PrilohaSouborType) As Boolean
        ' Duvod holds the original file name, so the catch block can name the file once it has
        ' been read.
        Dim Duvod As String = "", _
          ErrText As String = "", temp_koncImenoSbeznymFormatem As String = ""

        Try
            ' Reset first so the caller never gets a stale object back when the method returns
            ' early.
            retPriloha = Nothing

            '1) Test odpovídajících objektů
            If Doc Is Nothing Then
                ' A missing document is not treated as an error; the caller gets True with no
                ' attachment.
                Return True
            End If
            If Doc.Obsah Is Nothing Then
                Return True
            End If

            'Doc je tohoto garantovaného typu...
            retPriloha = New Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox40.PrilohaSouborType
            With retPriloha     'Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox40.PrilohaSouborType
                Duvod = Doc.Jmeno       'Původní název souboru
                ' GetExtension keeps the leading dot, and lowercasing lets an upper-case extension
                ' match. For example, "Faktura.PDF" becomes ".pdf" and passes the PDF check.
                temp_koncImenoSbeznymFormatem = Trim(LCase(System.IO.Path.GetExtension(Duvod)))
                'Kontrola typu souboru dle obsahu:
                Dim typMime As String = SystemFunctions.GetMimeType(Doc.Obsah)
                ' The detected content type decides the MIME code. The extension only has to agree
                ' with it or be empty.
                Select Case typMime
                    Case "application/pdf"
                        ' A file with no extension is accepted, as long as its content was
                        ' recognised as PDF.
                        If temp_koncImenoSbeznymFormatem = "" OrElse temp_koncImenoSbeznymFormatem = ".pdf" Then
                            .kodMIME = Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox40.MIMETypPrilohyPovolenyType.PDF
                        Else
                            ErrText = "Chyba při plnění souboru přílohy do výkazu SUZ: Typ přílohy """ & typMime & """ u souboru """ & Duvod & """ neodpovídá uvedené příponě!" & vbNewLine & "Výkaz nebude zpracován!"
                            MsgBox(ErrText, MsgBoxStyle.Exclamation, "Chyba")
                            Return False
                        End If
                    Case "image/jpeg", "image/pjpeg"
                        If temp_koncImenoSbeznymFormatem = "" OrElse temp_koncImenoSbeznymFormatem = ".jpg" OrElse temp_koncImenoSbeznymFormatem = ".jpe" OrElse temp_koncImenoSbeznymFormatem = ".jpeg" Then
                            .kodMIME = Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox40.MIMETypPrilohyPovolenyType.JPEG
                        Else
                            ErrText = "Chyba při plnění souboru přílohy do výkazu SUZ: Typ přílohy """ & typMime & """ u souboru """ & Duvod & """ neodpovídá uvedené příponě!" & vbNewLine & "Výkaz nebude zpracován!"
                            MsgBox(ErrText, MsgBoxStyle.Exclamation, "Chyba")
                            Return False
                        End If
                    Case "image/png", "image/x-png"
                        ' For PNG the accepted extensions are exactly these three spellings;
                        ' anything else falls to the mismatch message.
                        If temp_koncImenoSbeznymFormatem = "" OrElse temp_koncImenoSbeznymFormatem = ".png" OrElse temp_koncImenoSbeznymFormatem = ".xpng" OrElse temp_koncImenoSbeznymFormatem = ".x-png" Then
                            .kodMIME = Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox40.MIMETypPrilohyPovolenyType.PNG
                        Else
                            ErrText = "Chyba při plnění souboru přílohy do výkazu SUZ: Typ přílohy """ & typMime & """ u souboru """ & Duvod & """ neodpovídá uvedené příponě!" & vbNewLine & "Výkaz nebude zpracován!"
                            MsgBox(ErrText, MsgBoxStyle.Exclamation, "Chyba")
                            Return False
                        End If
                    ' Content that could not be identified is rejected outright, whatever its
                    ' extension is.
                    Case "unknown/unknown"
                        ErrText = "Chyba při plnění souboru přílohy do výkazu SUZ: Nepodařilo se ověřit typ přílohy u souboru """ & Duvod & """" & vbNewLine & "Výkaz nebude zpracován!"
                        MsgBox(ErrText, MsgBoxStyle.Exclamation, "Chyba")
                        Return False
                    ' The content type is recognised but not allowed. The message depends on the
                    ' extension: if it looks allowed (or is empty), the message names the detected
                    ' type, otherwise it names the extension.
                    Case Else
                        'Jiný typ přílohy - nech to dopadnout nakonec i podle přípon níže
                        Select Case temp_koncImenoSbeznymFormatem
                            ' For example, a Word document renamed to ".pdf" lands here and is
                            ' reported by its real content type.
                            Case "", ".pdf", ".jpg", ".jpe", ".jpeg", ".png", ".xpng", ".x-png"
                                ErrText = "Chyba při plnění souboru přílohy do výkazu SUZ: Nepovolený typ přílohy """ & typMime & """ u souboru """ & Duvod & """" & vbNewLine & "Výkaz nebude zpracován!"
                            Case Else
                                ErrText = "Chyba při plnění souboru přílohy do výkazu SUZ: Nepovolený typ přílohy """ & temp_koncImenoSbeznymFormatem & """" & vbNewLine & "Výkaz nebude zpracován!"
                        End Select
                        MsgBox(ErrText, MsgBoxStyle.Exclamation, "Chyba")
                        Return False
                End Select

                'Obsah přílohy a původní název souboru
                .Value = Doc.Obsah
                .souborJmeno() = Duvod
            End With

            Return True     'Úspěšné
        Catch excp As Exception
            ' Reached for any exception thrown while filling. The file name is added only if it
            ' had already been read into Duvod.
            ErrText = "Chyba při plnění souboru přílohy do výkazu SUZ"
            If (Duvod <> "") Then
                ErrText = ErrText & ", soubor """ & Duvod & """."
            End If
            ErrText = ErrText & vbNewLine & "Popis chyby: " & excp.Message & vbNewLine & _
            "Výkaz nebude zpracován!"
            MsgBox(ErrText, MsgBoxStyle.Exclamation, "Chyba")
        End Try
        ' Reached only after the catch block has shown its message.
        Return False        'chybně.....
    End Function

#End Region


#Region "Výkazy PAP Inbox46"

    ''' <summary>
    ''' Builds part XIV of the PAP report from section 1400: one row per row number, covering
    ''' partner identification, share percentages before and after the change, equity items, share
    ''' prices, date of change and influence.
    ''' </summary>
    Private Function SestavitVykazPAPrCastXIV( _
      ByVal Vykaz As UcetniVykaz, _
      ByVal TypOrganizace As UcetniJednotka.ETypOrg) As Object

        Dim retXml = New Csuis.Inbox46.VykazPAPDetailP14
        retXml.VykazHlavicka = New Csuis.Inbox46.VykazKonsolidacniHlavickaType
        ' Header data comes from the report and the organisation type, the same way in all four
        ' PAP parts.
        NastavHlavickuVykazu_Ifc(retXml.VykazHlavicka, Vykaz, TypOrganizace)

        'radek:
        Dim radky As List(Of Integer) = Vykaz.DejRadkyProCast(1400, "", 0, 0)
        Dim pocet As Integer
        If radky.Count > 0 Then
            ReDim retXml.Radek(radky.Count - 1)
            ' The loop is 1-based over the array length, so every access uses i - 1. Row i of the
            ' array maps to radky(i - 1).
            For i As Integer = 1 To retXml.Radek.Length
                retXml.Radek(i - 1) = New Csuis.Inbox46.VykazPAPDetailP14Radek
                pocet = radky(i - 1)
                With retXml.Radek(i - 1)
                    ' Columns 1 and 2 are text (partner identifier and name) and go only into the
                    ' partner identification. The numeric columns use DejHodnotuVykazu instead.
                    Dim rico As String = Vykaz.DejJinouHodnotuVykazu(1400, pocet, 1, 0, " ", " ")
                    Dim nazev As String = Vykaz.DejJinouHodnotuVykazu(1400, pocet, 2, 0, " ", " ")

                    .Partner = DejPartneraIdentifikace_Inbox46(rico, nazev)

                    ' Columns 3, 4 and 14 are percentages; columns 5 to 12 are amounts. Each gets
                    ' a fresh wrapper object.
                    .KapitalZakladniPodil = New Csuis.Inbox46.PodilProcentoType()
                    .KapitalZakladniPodil.Value = Vykaz.DejHodnotuVykazu(1400, pocet, 3, 0, "", "", "")

                    .KapitalZakladniPodilPoZmene = New Csuis.Inbox46.PodilProcentoType()
                    .KapitalZakladniPodilPoZmene.Value = Vykaz.DejHodnotuVykazu(1400, pocet, 4, 0, "", "", "")

                    .KapitalVlastniCelkem = New Csuis.Inbox46.FinancniCastkaType()
                    .KapitalVlastniCelkem.Value = Vykaz.DejHodnotuVykazu(1400, pocet, 5, 0, "", "", "")

                    .KapitalZakladni = New Csuis.Inbox46.FinancniCastkaType()
                    .KapitalZakladni.Value = Vykaz.DejHodnotuVykazu(1400, pocet, 6, 0, "", "", "")

                    .FondyKapitalove = New Csuis.Inbox46.FinancniCastkaType()
                    .FondyKapitalove.Value = Vykaz.DejHodnotuVykazu(1400, pocet, 7, 0, "", "", "")

                    .FondyRezervniNedelitelneOstatniZeZisku = New Csuis.Inbox46.FinancniCastkaType()
                    .FondyRezervniNedelitelneOstatniZeZisku.Value = Vykaz.DejHodnotuVykazu(1400, pocet, 8, 0, "", "", "")

                    .VysledekHospodareniLetaMinula = New Csuis.Inbox46.FinancniCastkaType()
                    .VysledekHospodareniLetaMinula.Value = Vykaz.DejHodnotuVykazu(1400, pocet, 9, 0, "", "", "")

                    .VysledekHospodareniObdobiBezne = New Csuis.Inbox46.FinancniCastkaType()
                    .VysledekHospodareniObdobiBezne.Value = Vykaz.DejHodnotuVykazu(1400, pocet, 10, 0, "", "", "")


                    .CenaPodiluPorizovaci = New Csuis.Inbox46.FinancniCastkaType()
                    .CenaPodiluPorizovaci.Value = Vykaz.DejHodnotuVykazu(1400, pocet, 11, 0, "", "", "")

                    .CenaPodiluProdejni = New Csuis.Inbox46.FinancniCastkaType()
                    .CenaPodiluProdejni.Value = Vykaz.DejHodnotuVykazu(1400, pocet, 12, 0, "", "", "")

                    Dim datum As String = Vykaz.DejJinouHodnotuVykazu(1400, pocet, 13, 0, " ", " ")
                    ' Column 13 is optional. When it is empty the element stays Nothing. When it
                    ' has text, CDate converts it and throws if the text is not a date this method
                    ' can parse.
                    If String.IsNullOrEmpty(datum) Then
                        .DatumZmenyMajetkoveUcasti = Nothing
                    Else
                        .DatumZmenyMajetkoveUcasti = New Csuis.Inbox46.DatumType()
                        .DatumZmenyMajetkoveUcasti.Value = CDate(datum)
                    End If

                    .VlivPoZmene = New Csuis.Inbox46.PodilProcentoType()
                    .VlivPoZmene.Value = Vykaz.DejHodnotuVykazu(1400, pocet, 14, 0, "", "", "")

                    Dim vliv As String = Vykaz.DejJinouHodnotuVykazu(1400, pocet, 15, 0, " ", " ")
                    ' An empty influence value leaves Vliv Nothing instead of creating an empty
                    ' value.
                    If vliv <> String.Empty Then
                        .Vliv = New Csuis.Inbox46.VlivVycetType()
                        .Vliv.Value = vliv
                    Else
                        .Vliv = Nothing
                    End If

                End With
            Next
        Else
            ' With no rows, the Radek array is left Nothing rather than made empty.
            retXml.Radek = Nothing
        End If

        Return retXml
    End Function

    ''' <summary>
    ''' Builds part XV from section 1500, carrying only columns 1 and 4 of each row.
    ''' </summary>
    Private Function SestavitVykazPAPrCastXV( _
      ByVal Vykaz As UcetniVykaz, _
      ByVal TypOrganizace As UcetniJednotka.ETypOrg) As Object

        Dim retXml = New Csuis.Inbox46.VykazPAPDetailP15
        retXml.VykazHlavicka = New Csuis.Inbox46.VykazKonsolidacniHlavickaType
        NastavHlavickuVykazu_Ifc(retXml.VykazHlavicka, Vykaz, TypOrganizace)

        'radek:
        Dim radky As List(Of Integer) = Vykaz.DejRadkyProCast(1500, "", 0, 0)
        Dim pocet As Integer
        Dim cena As Decimal
        If radky.Count > 0 Then
            ReDim retXml.Radek(radky.Count - 1)
            For i As Integer = 1 To retXml.Radek.Length
                retXml.Radek(i - 1) = New Csuis.Inbox46.Cast15RadekType
                pocet = radky(i - 1)
                With retXml.Radek(i - 1)
                    .PolozkaCislo = New Csuis.Inbox46.UcetPodrozvahovyType1
                    ' The item number is the row number divided by 100000 with integer division.
                    ' For example, row 90100000 gives "901", and any lower five digits are
                    ' dropped.
                    .PolozkaCislo.Value = CType(pocet \ 100000, String)
                    cena = Vykaz.DejHodnotuVykazu(1500, pocet, 1, 0, "", "", "")
                    .Sloupec01 = New Csuis.Inbox46.FinancniCastkaType()
                    .Sloupec01.Value = cena
                    cena = Vykaz.DejHodnotuVykazu(1500, pocet, 4, 0, "", "", "")
                    .Sloupec04 = New Csuis.Inbox46.FinancniCastkaType()
                    .Sloupec04.Value = cena
                End With
            Next
        Else
            ' No rows in section 1500 leaves Radek Nothing.
            retXml.Radek = Nothing
        End If

        Return retXml
    End Function

    ''' <summary>
    ''' Builds part XVI from section 1600. Rows are paired with partners here, so one row number can
    ''' appear several times, once for each partner.
    ''' </summary>
    Private Function SestavitVykazPAPrCastXVI( _
     ByVal Vykaz As UcetniVykaz, _
     ByVal TypOrganizace As UcetniJednotka.ETypOrg) As Object

        Dim retXml = New Csuis.Inbox46.VykazPAPDetailP16
        retXml.VykazHlavicka = New Csuis.Inbox46.VykazKonsolidacniHlavickaType
        NastavHlavickuVykazu_Ifc(retXml.VykazHlavicka, Vykaz, TypOrganizace)

        'radek:
        Dim radky As List(Of RadekPartner) = Vykaz.DejRadkyAPartneryProCast(1600, EVykazPap.CastXVI, 0, 0, False)
        Dim cena As Decimal
        If radky.Count > 0 Then
            ReDim retXml.Radek(radky.Count - 1)
            For i As Integer = 0 To radky.Count - 1
                retXml.Radek(i) = New Csuis.Inbox46.Cast16RadekType
                With retXml.Radek(i)
                    .PolozkaCislo = New Csuis.Inbox46.UcetPodrozvahovyType()
                    ' Same item-number derivation as part XV: the row number with integer division
                    ' by 100000.
                    .PolozkaCislo.Value = CType(radky(i).Radek \ 100000, String)

                    ' Only the partner value from the row pair is used to identify the partner;
                    ' the name is passed as "".
                    .PartnerUcetPodrozvahovy = DejPartneraIdentifikace_Inbox46(radky(i).PartnerAP, "")

                    ' The amounts are looked up by row and partner together, so each pair reads
                    ' its own values.
                    cena = Vykaz.DejHodnotuVykazu(1600, radky(i).Radek, 1, 0, radky(i).PartnerAP, "", "")
                    .Sloupec01 = New Csuis.Inbox46.FinancniCastkaType()
                    .Sloupec01.Value = cena
                    cena = Vykaz.DejHodnotuVykazu(1600, radky(i).Radek, 4, 0, radky(i).PartnerAP, "", "")
                    .Sloupec04 = New Csuis.Inbox46.FinancniCastkaType()
                    .Sloupec04.Value = cena
                End With
            Next
        Else
            retXml.Radek = Nothing
        End If
        Return retXml
    End Function

    ''' <summary>
    ''' Builds part XVII from section 1700: explanation rows with organisation name, explained
    ''' amount, text and partner. Each value is keyed by row, change type and partner.
    ''' </summary>
    Private Function SestavitVykazPAPrCastXVII( _
     ByVal Vykaz As UcetniVykaz, _
     ByVal TypOrganizace As UcetniJednotka.ETypOrg) As Object

        Dim retXml = New Csuis.Inbox46.VykazPAPDetailP17
        retXml.VykazHlavicka = New Csuis.Inbox46.VykazKonsolidacniHlavickaType
        NastavHlavickuVykazu_Ifc(retXml.VykazHlavicka, Vykaz, TypOrganizace)

        'radek:
        Dim radky As List(Of RadekPartner) = Vykaz.DejRadkyAPartneryProCast(1700, EVykazPap.CastXVII, 0, 0, False)
        If radky.Count > 0 Then
            ReDim retXml.Radek(radky.Count - 1)
            For i As Integer = 0 To radky.Count - 1
                retXml.Radek(i) = New Csuis.Inbox46.VykazPAPDetailP17Radek
                With retXml.Radek(i)
                    .PolozkaCislo = New Csuis.Inbox46.PolozkaPAPType()
                    ' The row number is zero-padded to a width that depends on its range. For
                    ' example, 5 becomes "005", 1234 becomes "01234" and 123456 becomes
                    ' "00123456". Numbers above 99999999 are written unpadded.
                    Select Case radky(i).Radek
                        Case Is <= 999
                            .PolozkaCislo.Value = radky(i).Radek.ToString("D3")
                        Case 1000 To 99999
                            .PolozkaCislo.Value = radky(i).Radek.ToString("D5")
                        Case 100000 To 99999999
                            .PolozkaCislo.Value = radky(i).Radek.ToString("D8")
                        Case Else
                            .PolozkaCislo.Value = radky(i).Radek.ToString()
                    End Select
                    .OrganizaceNazev = New Csuis.Inbox46.OrganizaceNazevType()
                    ' TypZmeny from the row pair is passed as the fourth argument, so rows with
                    ' the same number but a different change type read different cells.
                    .OrganizaceNazev.Value = Vykaz.DejJinouHodnotuVykazu(1700, radky(i).Radek, 1, radky(i).TypZmeny, radky(i).PartnerAP, " ")

                    .CastkaVysvetlovana = New Csuis.Inbox46.FinancniCastkaType()
                    .CastkaVysvetlovana.Value = Vykaz.DejHodnotuVykazu(1700, radky(i).Radek, 2, radky(i).TypZmeny, radky(i).PartnerAP, "", "")

                    .Vysvetleni = New Csuis.Inbox46.TextType()
                    .Vysvetleni.Value = Vykaz.DejJinouHodnotuVykazu(1700, radky(i).Radek, 3, radky(i).TypZmeny, radky(i).PartnerAP, " ")

                    ' The partner is identified from the row's partner value, with a single space
                    ' as the name argument.
                    .Partner = DejPartneraIdentifikace_Inbox46(radky(i).PartnerAP, " ")
                End With
            Next
        End If
        Return retXml
    End Function

#End Region

#End Region

End Class
