' Converts an accounting report (UcetniVykaz) into the export objects for PAP parts 6 to 8
' (Inbox50 row arrays) and the detailed parts X, XI and XII (Inbox46 report objects). Parts 6 to 8
' share one pattern: read the indicator list for section 600, 700 or 800, then map each indicator
' to an item number, a change type taken from its column, and a year-dependent amount. Parts X to
' XII first fill the header through NastavHlavickuVykazu_Ifc. They then create one row object per
' entry from DejRadkyAPartneryProCast and fill each row with an item number, a partner
' identification and amounts looked up through DejHodnotuVykazu by section, row, column, change
' type and partner. Part X also sorts the Doplnek2 text into public-contract registration fields.
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis

Partial Public Class TvurceVykazu
    Inherits PredekTvurceVykazu


    ''' <summary>
    ''' When section 600 has no indicators, the initial empty array literal is returned, so the
    ''' result is never Nothing.
    ''' </summary>
    Private Function SestavitVykazPapSouhrn_Cast6_Balicek50(vykaz As UcetniVykaz) As Inbox50.Cast6RadekType()
        Dim aRadky As Inbox50.Cast6RadekType() = {}

        Dim lRadky = vykaz.DejSeznamUkazateluVykazuProCast(600)
        If lRadky.Count > 0 Then
            ' The array is sized to the indicator count, so the counter i stays in step with the
            ' For Each position and the output keeps the list's order.
            ReDim aRadky(lRadky.Count - 1)

            Dim i As Integer = 0
            For Each ukaz In lRadky
                aRadky(i) = New Inbox50.Cast6RadekType
                With aRadky(i)
                    .PolozkaCislo = New Inbox50.PolozkaPAPType With {
                        .Value = ukaz.GetPolozkaCislo
                    }
                    ' The indicator's column number is sent as the change-type code; an indicator
                    ' in column 2 yields the value "2".
                    .ZmenaTyp = New Inbox50.ZmenaTypType1 With {
                        .Value = ukaz.Sloupec.ToString
                    }
                    .Castka = New Inbox50.FinancniCastkaType With {
                        .Value = ukaz.HodnotaUkazateleVTisNeboKc2(vykaz.Rok)
                    }
                End With
                i += 1
            Next
        End If
        Return aRadky
    End Function



    ''' <summary>
    ''' Uses the same mapping as part 6 but reads the indicators of section 700; an empty section
    ''' returns the empty array.
    ''' </summary>
    Private Function SestavitVykazPapSouhrn_Cast7_Balicek50(vykaz As UcetniVykaz) As Inbox50.Cast7RadekType()
        Dim aRadky As Inbox50.Cast7RadekType() = {}
        Dim lRadky = vykaz.DejSeznamUkazateluVykazuProCast(700)
        If lRadky.Count > 0 Then
            ReDim aRadky(lRadky.Count - 1)

            Dim i As Integer = 0
            For Each ukaz In lRadky
                aRadky(i) = New Inbox50.Cast7RadekType
                With aRadky(i)
                    .PolozkaCislo = New Inbox50.PolozkaPAPType With {
                        .Value = ukaz.GetPolozkaCislo
                    }
                    .ZmenaTyp = New Inbox50.ZmenaTypType1 With {
                        .Value = ukaz.Sloupec.ToString
                    }
                    .Castka = New Inbox50.FinancniCastkaType With {
                        .Value = ukaz.HodnotaUkazateleVTisNeboKc2(vykaz.Rok)
                    }
                End With
                i += 1
            Next
        End If
        Return aRadky
    End Function


    ''' <summary>
    ''' Uses the same mapping as parts 6 and 7, reading section 800.
    ''' </summary>
    Private Function SestavitVykazPapSouhrn_Cast8_Balicek50(vykaz As UcetniVykaz) As Inbox50.Cast8RadekType()
        Dim aRadky As Inbox50.Cast8RadekType() = {}
        Dim lRadky = vykaz.DejSeznamUkazateluVykazuProCast(800)
        If lRadky.Count > 0 Then
            ReDim aRadky(lRadky.Count - 1)

            Dim i As Integer = 0
            For Each ukaz In lRadky
                aRadky(i) = New Inbox50.Cast8RadekType
                With aRadky(i)
                    .PolozkaCislo = New Inbox50.PolozkaPAPType With {
                        .Value = ukaz.GetPolozkaCislo
                    }
                    .ZmenaTyp = New Inbox50.ZmenaTypType1 With {
                        .Value = ukaz.Sloupec.ToString
                    }
                    .Castka = New Inbox50.FinancniCastkaType With {
                        .Value = ukaz.HodnotaUkazateleVTisNeboKc2(vykaz.Rok)
                    }
                End With
                i += 1
            Next
        End If
        Return aRadky
    End Function


    ''' <summary>
    ''' Each entry from DejRadkyAPartneryProCast is a combination of row, asset/liability partner
    ''' and supplementary text, and each becomes one detail row.
    ''' </summary>
    Private Function SestavitVykazPapCastX_Balicek46(Vykaz As UcetniVykaz, TypOrganizace As UcetniJednotka.ETypOrg) As Object

        Dim obj As New Inbox46.VykazPAPDetailP10()
        With obj
            .VykazHlavicka = New Inbox46.VykazKonsolidacniHlavickaType
            NastavHlavickuVykazu_Ifc(.VykazHlavicka, Vykaz, TypOrganizace)

            Dim lRadky = Vykaz.DejRadkyAPartneryProCast(1000, EVykazPap.CastX, 0, 0, False)

            ' With zero entries, ReDim to upper bound -1 gives an empty array. All row objects are
            ' created before filling, so With .Radek(iRadek) below always has an instance to work
            ' on.
            ReDim .Radek(lRadky.Count - 1)
            For i As Integer = 0 To lRadky.Count - 1
                .Radek(i) = New Inbox46.VykazPAPDetailP10Radek
            Next

            Dim iRadek As Integer = -1
            Dim sPartnerAP As String = ""
            Dim sDoplnekTxt As String
            Dim bVerejnaZakazka As Boolean = False

            For Each radek In lRadky
                iRadek += 1

                With .Radek(iRadek)
                    .PolozkaCislo = New Inbox46.PolozkaPAPType
                    ' Row codes that are whole multiples of 100000 are shortened. For example,
                    ' 300000 Mod 100000 = 0 so F3(3) is used, while 300101 goes to F8 unchanged.
                    .PolozkaCislo.Value = IIf(radek.Radek Mod 100000 = 0, F3(radek.Radek \ 100000), F8(radek.Radek)).ToString

                    sPartnerAP = radek.PartnerAP
                    .PartnerAktivaPasiva = DejPartneraIdentifikace_Inbox46(sPartnerAP, " ")

                    ' Columns 1 to 4 are each looked up with change type 0 and the row's own
                    ' partner and Doplnek2. This ties every amount to this exact combination
                    ' rather than to the row total.
                    .Sloupec01 = New Inbox46.FinancniCastkaType With {
                                .Value = Vykaz.DejHodnotuVykazu(1000, radek.Radek, 1, 0, radek.PartnerAP, "", radek.Doplnek2)
                            }
                    .Sloupec02 = New Inbox46.FinancniCastkaType With {
                                .Value = Vykaz.DejHodnotuVykazu(1000, radek.Radek, 2, 0, radek.PartnerAP, "", radek.Doplnek2)
                            }
                    .Sloupec03 = New Inbox46.FinancniCastkaType With {
                                .Value = Vykaz.DejHodnotuVykazu(1000, radek.Radek, 3, 0, radek.PartnerAP, "", radek.Doplnek2)
                            }
                    .Sloupec04 = New Inbox46.FinancniCastkaType With {
                                .Value = Vykaz.DejHodnotuVykazu(1000, radek.Radek, 4, 0, radek.PartnerAP, "", radek.Doplnek2)
                            }

                    ' The three registration fields are reset for every row, so a row without a
                    ' recognised number leaves them empty.
                    .VerejnaZakazkaCisloEvidencniVestnik = Nothing
                    .VerejnaZakazkaCisloEvidencniProfil = Nothing
                    .VerejnaZakazkaCisloEvidencniNEN = Nothing
                    sDoplnekTxt = radek.Doplnek2
                    bVerejnaZakazka = False
                    ' VerejnaZakazkaEvidencniUdaje splits the supplementary text into its parts.
                    ' Any non-empty part marks the row as a public contract and skips the
                    ' length-based fallback below.
                    Dim ev As New VerejnaZakazkaEvidencniUdaje(sDoplnekTxt)
                    If ev.Vestnik <> String.Empty Then
                        .VerejnaZakazkaCisloEvidencniVestnik = New Inbox46.VerejnaZakazkaCisloEvidencniVestnikType With {
                        .Value = ev.Vestnik
                    }
                        bVerejnaZakazka = True
                    End If
                    If ev.Profil <> String.Empty Then
                        .VerejnaZakazkaCisloEvidencniProfil = New Inbox46.VerejnaZakazkaCisloEvidencniProfilType With {
                            .Value = ev.Profil
                        }
                        bVerejnaZakazka = True
                    End If
                    ' The ETrziste part has no target field in this row type, but it still sets
                    ' the flag and therefore prevents the fallback from placing the text
                    ' elsewhere.
                    If ev.ETrziste <> String.Empty Then
                        bVerejnaZakazka = True
                    End If
                    If ev.NEN <> String.Empty Then
                        .VerejnaZakazkaCisloEvidencniNEN = New Inbox46.VerejnaZakazkaCisloEvidencniNENType With {
                            .Value = ev.NEN
                        }
                        bVerejnaZakazka = True
                    End If

                    ' The fallback classifies the raw text by its length and first letter. Under 9
                    ' characters goes to Vestnik. At 12 characters, a leading Z goes to Vestnik
                    ' and anything else to Profil. At 17 characters, text not starting with T goes
                    ' to NEN. Lengths other than these and 15 go to Vestnik.
                    If bVerejnaZakazka = False Then
                        If Trim(sDoplnekTxt) <> String.Empty AndAlso Trim(sDoplnekTxt.Length) > 5 Then
                            If sDoplnekTxt.Length < 9 Then
                                .VerejnaZakazkaCisloEvidencniVestnik = New Inbox46.VerejnaZakazkaCisloEvidencniVestnikType With {
                                .Value = sDoplnekTxt
                                 }
                            Else
                                If sDoplnekTxt.Length = 12 Then
                                    If UCase(Left(sDoplnekTxt, 1)) = "Z" Then
                                        .VerejnaZakazkaCisloEvidencniVestnik = New Inbox46.VerejnaZakazkaCisloEvidencniVestnikType With {
                                         .Value = sDoplnekTxt
                                        }
                                    Else
                                        .VerejnaZakazkaCisloEvidencniProfil = New Inbox46.VerejnaZakazkaCisloEvidencniProfilType With {
                                           .Value = sDoplnekTxt
                                       }
                                    End If
                                Else
                                    If sDoplnekTxt.Length = 15 Then
                                        ' vice pravděpodobně vák
                                    Else
                                        If sDoplnekTxt.Length = 17 Then
                                            If UCase(Left(sDoplnekTxt, 1)) = "T" Then
                                                ' /Z/2015/052502   nebo /2015/052502/Z nebo /Z/2015/052502/
                                                Dim i As Integer = InStr(sDoplnekTxt, "/")
                                                ' Each pass deletes the first slash. A slash in the
                                                ' last position is cut with Left$, and the loop
                                                ' stops once InStr returns 0. For example, "a/b/"
                                                ' becomes "ab/" and then "ab".
                                                Do While i <> 0
                                                    If i = sDoplnekTxt.Length Then
                                                        sDoplnekTxt = Left$(sDoplnekTxt, i - 1)
                                                    Else
                                                        sDoplnekTxt = Left$(sDoplnekTxt, i - 1) & Mid$(sDoplnekTxt, i + 1)
                                                    End If
                                                    i = InStr(sDoplnekTxt, "/")

                                                Loop


                                            Else
                                                .VerejnaZakazkaCisloEvidencniNEN = New Inbox46.VerejnaZakazkaCisloEvidencniNENType With {
                                                  .Value = sDoplnekTxt
                                              }
                                            End If

                                        Else
                                            .VerejnaZakazkaCisloEvidencniVestnik = New Inbox46.VerejnaZakazkaCisloEvidencniVestnikType With {
                                                 .Value = sDoplnekTxt
                                            }
                                        End If
                                    End If
                                End If

                            End If
                        End If

                    End If

                End With
            Next

        End With
        Return obj

    End Function

    ''' <summary>
    ''' Builds part XI from section 1100. Rows are keyed by transaction partner instead of
    ''' asset/liability partner and carry amount columns 5 and 6.
    ''' </summary>
    Private Function SestavitVykazPapCastXI_Balicek46(Vykaz As UcetniVykaz, TypOrganizace As UcetniJednotka.ETypOrg) As Object

        Dim obj As New Inbox46.VykazPAPDetailP11()
        With obj
            .VykazHlavicka = New Inbox46.VykazKonsolidacniHlavickaType
            NastavHlavickuVykazu_Ifc(.VykazHlavicka, Vykaz, TypOrganizace)
            Dim lRadky = Vykaz.DejRadkyAPartneryProCast(1100, EVykazPap.CastXI, 0, 0, False)

            ' The rows are pre-created as in part X, and an empty row list gives an empty array.
            ReDim .Radek(lRadky.Count - 1)
            For i As Integer = 0 To lRadky.Count - 1
                .Radek(i) = New Inbox46.VykazPAPDetailP11Radek
            Next

            Dim iRadek As Integer = -1
            Dim sPartnerTrans As String = ""
            For Each radek In lRadky
                iRadek += 1

                With .Radek(iRadek)
                    .PolozkaCislo = New Inbox46.PolozkaPAPType

                    ' This part uses divisor 100 and F5 instead of 100000 and F8. For example,
                    ' 1500 becomes F3(15), and 1501 goes to F5.
                    .PolozkaCislo.Value = IIf(radek.Radek Mod 100 = 0, F3(radek.Radek \ 100), F5(radek.Radek)).ToString

                    sPartnerTrans = radek.PartnerTransakce
                    .Partner = DejPartneraIdentifikace_Inbox46(sPartnerTrans, " ")

                    ' The amounts are looked up with an empty asset partner and empty supplement,
                    ' so only the transaction partner and the row select the value.
                    .Sloupec05 = New Inbox46.FinancniCastkaType With {
                                .Value = Vykaz.DejHodnotuVykazu(1100, radek.Radek, 5, 0, "", radek.PartnerTransakce, "")
                            }
                    .Sloupec06 = New Inbox46.FinancniCastkaType With {
                                .Value = Vykaz.DejHodnotuVykazu(1100, radek.Radek, 6, 0, "", radek.PartnerTransakce, "")
                            }
                End With
            Next
        End With

        Return obj

    End Function

    ''' <summary>
    ''' Builds part XII from section 1200. Unlike part XI, each row also carries a change type, and
    ''' amount column 7 is fetched for that specific change type.
    ''' </summary>
    Private Function SestavitVykazPapCastXII_Balicek46(Vykaz As UcetniVykaz, TypOrganizace As UcetniJednotka.ETypOrg) As Object

        Dim obj As New Inbox46.VykazPAPDetailP12()
        With obj
            .VykazHlavicka = New Inbox46.VykazKonsolidacniHlavickaType
            NastavHlavickuVykazu_Ifc(.VykazHlavicka, Vykaz, TypOrganizace)
            Dim lRadky = Vykaz.DejRadkyAPartneryProCast(1200, EVykazPap.CastXII, 0, 0, False)

            ReDim .Radek(lRadky.Count - 1)
            For i As Integer = 0 To lRadky.Count - 1
                .Radek(i) = New Inbox46.VykazPAPDetailP12Radek
            Next

            Dim iRadek As Integer = -1
            Dim sPartnerTrans As String = ""
            For Each radek In lRadky
                iRadek += 1

                With .Radek(iRadek)
                    .PolozkaCislo = New Inbox46.PolozkaPAPType

                    .PolozkaCislo.Value = IIf(radek.Radek Mod 100000 = 0, F3(radek.Radek \ 100000), F8(radek.Radek)).ToString

                    sPartnerTrans = radek.PartnerTransakce
                    .Partner = DejPartneraIdentifikace_Inbox46(sPartnerTrans, " ")

                    ' The change-type enum is sent as its integer text. The same TypZmeny is
                    ' passed to DejHodnotuVykazu, so each row's amount matches the change type it
                    ' reports.
                    .ZmenaTyp = New Inbox46.ZmenaTypType2 With {
                        .Value = CStr(CInt(radek.TypZmeny))
                    }
                    .Sloupec07 = New Inbox46.FinancniCastkaType With {
                                .Value = Vykaz.DejHodnotuVykazu(1200, radek.Radek, 7, radek.TypZmeny, "", radek.PartnerTransakce, "")
                            }
                End With
            Next
        End With

        Return obj

    End Function

End Class
