' Maps the poh_dluznik and poh_adr_dluznik tables onto typed row objects and lists, and builds SQL
' WHERE fragments for searching debtors. Each row class describes its columns once, in a shared
' CPolePopisuDbHodnot built from its enUdaj enum. Each instance keeps its own values in a
' CPoleDbHodnot filled from an IDataReader. The list classes compose a SELECT from that shared
' description and run it through CDbServer.ProvestSqlDotaz. They turn every returned row into a
' row object and close the reader in a Finally block. The two search methods join poh_dluznik to
' the address table through poh_adr_dluznik, then AND the person criteria from CDluznikData with
' the address criteria from CKdfAdresaData.
Option Strict On
Option Explicit On

Imports Syvafen.Fenix.Poh
Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Com

Namespace Global.Syvafen.Fenix.Poh.Data
    ''' <summary>
    ''' One poh_dluznik row. Its values live in mPoleDbHodnot, while the shared members hold the
    ''' column description and build the search conditions that CDluznikDataSez puts into its
    ''' queries.
    ''' </summary>
    Friend Class CDluznikData
        ''' <summary>
        ''' Stays Nothing after the parameterless constructor until PoleDbHodnot is first read. The
        ''' other constructors set it directly.
        ''' </summary>
        Private mPoleDbHodnot As CPoleDbHodnot = Nothing
        '---------------
        ''' <summary>
        ''' Popis dluznika.
        ''' </summary>
        ''' <remarks>Obdoba TPoh032t.</remarks>
        Public Enum enUdaj As Short
            ''' <summary>
            ''' Each member's numeric value is its column index, numbered consecutively from 0 to
            ''' 29. The attribute gives the database column name and a Boolean flag, and for
            ''' StringFix also a fixed length, such as 250 for jm_dluz. The enum type is handed to
            ''' CPolePopisuDbHodnot, so adding, removing or reordering members changes the column
            ''' list of every query in this file.
            ''' </summary>
            <FenDataAtr_SlozkaUnikatnihoKlice()> _
            <FenDataAtr_Int32("dluznik", False)> dluznik = 0
            <FenDataAtr_Decimal("ico", False)> ico = 1
            <FenDataAtr_StringFix("cis_dluz", False, 10)> cis_dluz = 2
            <FenDataAtr_StringFix("jm_dluz", False, 250)> jm_dluz = 3
            <FenDataAtr_Int16("typ_dluz", False)> typ_dluz = 4
            <FenDataAtr_Int16("ztp", False)> ztp = 5
            <FenDataAtr_Int16("duch", False)> duch = 6
            <FenDataAtr_Int32("adresa", False)> adresa = 7
            <FenDataAtr_Int32("prev_reg", False)> prev_reg = 8
            <FenDataAtr_StringFix("evidence", False, 1)> evidence = 9
            <FenDataAtr_Int16("akt_dluznik", False)> akt_dluznik = 10
            <FenDataAtr_Int16("id_zeme", False)> id_zeme = 11
            <FenDataAtr_DatumCas("narozeni", True)> narozeni = 12
            <FenDataAtr_StringFix("prijmeni", False, 36)> prijmeni = 13
            <FenDataAtr_StringFix("jmeno", False, 24)> jmeno = 14
            <FenDataAtr_StringFix("titul_pred", False, 35)> titul_pred = 15
            <FenDataAtr_StringFix("titul_za", False, 10)> titul_za = 16
            <FenDataAtr_DatumCas("ukonceni", True)> ukonceni = 17
            <FenDataAtr_StringFix("spojcislo", True, 10)> spojcislo = 18
            <FenDataAtr_StringFix("cislo_pro_trideni", True, 10)> cislo_pro_trideni = 19
            <FenDataAtr_StringFix("aifo", False, 36)> aifo = 20
            <FenDataAtr_StringFix("uloha_aifo", False, 3)> uloha_aifo = 21
            <FenDataAtr_DatumCas("centralni_reg_aktualizace", True)> centralni_reg_aktualizace = 22
            <FenDataAtr_DatumCas("centralni_reg_overeni", True)> centralni_reg_overeni = 23
            <FenDataAtr_DatumCas("aifo_overeni", True)> aifo_overeni = 24
            <FenDataAtr_StringFix("kod_agendy", False, 15)> kod_agendy = 25
            <FenDataAtr_Int16("active_zr", True)> active_zr = 26
            <FenDataAtr_Int16("active_zr_nabyti", True)> active_zr_nabyti = 27
            <FenDataAtr_Int32("active_zr_hodnoty", True)> active_zr_hodnoty = 28
            <FenDataAtr_Int16("active_zr_notifik", True)> active_zr_notifik = 29
            ' names of the same columns used by other versions of the callers
            did = dluznik
        End Enum

        ''' <summary>
        ''' Indexes of the values under the names CPohledavka uses.
        ''' </summary>
        Public Enum enDluznikSloupec As Short
            ''' <summary>
            ''' Has the value 3, so it addresses the same column as enUdaj.jm_dluz.
            ''' </summary>
            jm_naz = enUdaj.jm_dluz
        End Enum
        '---------------
        Private Shared mPolePopisuDbHodnot As CPolePopisuDbHodnot = Nothing
        ''' <summary>
        ''' Created on first access from the table name poh_dluznik and the enUdaj type. It is then
        ''' shared by every instance, by the static query builders and by both list classes.
        ''' </summary>
        Public Shared ReadOnly Property PopisDbHodnot() As CPolePopisuDbHodnot
            Get
                If (mPolePopisuDbHodnot Is Nothing) Then
                    mPolePopisuDbHodnot = New CPolePopisuDbHodnot("poh_dluznik", GetType(enUdaj))
                End If

                Return mPolePopisuDbHodnot
            End Get
        End Property
        '---------------
        Public ReadOnly Property PoleDbHodnot() As CPoleDbHodnot
            Get
                If (mPoleDbHodnot Is Nothing) Then
                    ' Creates a fresh value array from the shared description. This way an object
                    ' made by the parameterless constructor still returns a usable array instead
                    ' of Nothing.
                    mPoleDbHodnot = PopisDbHodnot().DatNovePoleDbHodnot
                End If

                Return mPoleDbHodnot
            End Get
        End Property

        ''' <summary>
        ''' Vraci cast SQL dotazu s podminkami pro vyber predpisu dluhu na zaklade kriterii zadaneho uzivatelem.
        ''' </summary>
        Public Shared Function DatSqlPodminkuPodleParametruProVyberPredpisu(ByVal aPar As Syvafen.Fenix.Com.CParametryProVyberPredpisu, _
                                                                            ByVal aDbServer As Syvafen.Fenix.Data.CDbServer) _
                                                                        As String
            ' Stays empty when the search mode is bezNazvuIrelevantni, so the caller receives an
            ' empty condition and the debtor table is not filtered at all.
            Dim lVypoctena As String = ""


            ' Every other mode first restricts typ_dluz and only then adds the criteria belonging
            ' to that mode. A mode value that is neither fyzickaOsoba nor pravnickaOsoba reaches
            ' the Throw below, before any condition is built.
            If aPar.VyhledavaniDleUdajuOPlatci <> CParametryProVyberPredpisu.enVyberPodlePlatce.bezNazvuIrelevantni Then
                Dim lPopisDbHodnot As CPopisDbHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(CDluznikData.enUdaj.typ_dluz)
                ' The cast to CDbHodnotaInt16 matches the Int16 attribute on enUdaj.typ_dluz.
                ' Changing that attribute would make this DirectCast fail at run time.
                Dim lDbHodnota As CDbHodnotaInt16 = DirectCast(lPopisDbHodnot.PopisHodnoty.DatDbHodnotu, CDbHodnotaInt16)

                If aPar.VyhledavaniDleUdajuOPlatci = CParametryProVyberPredpisu.enVyberPodlePlatce.fyzickaOsoba Then
                    ' Physical persons are matched with typ_dluz 1; legal persons, below, are
                    ' matched with 0.
                    lDbHodnota.Hodnota = 1S
                ElseIf aPar.VyhledavaniDleUdajuOPlatci = CParametryProVyberPredpisu.enVyberPodlePlatce.pravnickaOsoba Then
                    lDbHodnota.Hodnota = 0S
                Else
                    Throw New Exception("Udaj 'aPar.VyhledavaniDleUdajuOPlatci' ma nedovolenou hodnotu (" & _
                                        aPar.VyhledavaniDleUdajuOPlatci.ToString & ").")
                End If

                ' Example: fyzickaOsoba with only a surname set yields two conditions joined by
                ' AND, typ_dluz equal to 1 and prijmeni equal to that surname. With no optional
                ' criterion set, only the typ_dluz condition remains.
                lVypoctena = Syvafen.Fenix.Data.SpolFce.SpojitSqlPodminky(lVypoctena, _
                                                                         lDbHodnota.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnot), _
                                                                         Syvafen.Fenix.Data.SpolFce.enOperatorSqlDotazu.AND_)

                If aPar.VyhledavaniDleUdajuOPlatci = CParametryProVyberPredpisu.enVyberPodlePlatce.fyzickaOsoba Then
                    ' Each optional criterion is added only when its object is not Nothing. An
                    ' object that is set but holds an empty value still produces an equality test.
                    If Not aPar.Platce_FyzOs_Prijmeni Is Nothing Then
                        lPopisDbHodnot = PopisDbHodnot.DatPopisSTabulkou(CDluznikData.enUdaj.prijmeni)
                        Dim lDbHodnota3 As CDbHodnotaStringFix = DirectCast(lPopisDbHodnot.PopisHodnoty.DatDbHodnotu, CDbHodnotaStringFix)
                        lDbHodnota3.Hodnota = aPar.Platce_FyzOs_Prijmeni.Hodnota

                        lVypoctena = Syvafen.Fenix.Data.SpolFce.SpojitSqlPodminky(lVypoctena, _
                                                                                 lDbHodnota3.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnot), _
                                                                                 Syvafen.Fenix.Data.SpolFce.enOperatorSqlDotazu.AND_)
                    End If

                    If Not aPar.Platce_FyzOs_Jmeno Is Nothing Then
                        lPopisDbHodnot = PopisDbHodnot.DatPopisSTabulkou(CDluznikData.enUdaj.jmeno)
                        Dim lDbHodnota3 As CDbHodnotaStringFix = DirectCast(lPopisDbHodnot.PopisHodnoty.DatDbHodnotu, CDbHodnotaStringFix)
                        lDbHodnota3.Hodnota = aPar.Platce_FyzOs_Jmeno.Hodnota

                        lVypoctena = Syvafen.Fenix.Data.SpolFce.SpojitSqlPodminky(lVypoctena, _
                                                                                 lDbHodnota3.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnot), _
                                                                                 Syvafen.Fenix.Data.SpolFce.enOperatorSqlDotazu.AND_)
                    End If

                    If Not aPar.Platce_FyzOs_DatumNar Is Nothing Then
                        lPopisDbHodnot = PopisDbHodnot.DatPopisSTabulkou(CDluznikData.enUdaj.narozeni)

                        Dim lDbHodnota3 As CDbHodnotaDatumCas = DirectCast(lPopisDbHodnot.PopisHodnoty.DatDbHodnotu, CDbHodnotaDatumCas)
                        lDbHodnota3.Hodnota = aPar.Platce_FyzOs_DatumNar.Hodnota

                        lVypoctena = Syvafen.Fenix.Data.SpolFce.SpojitSqlPodminky(lVypoctena, _
                                                                                 lDbHodnota3.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnot), _
                                                                                 Syvafen.Fenix.Data.SpolFce.enOperatorSqlDotazu.AND_)
                    End If

                    If Not aPar.Platce_FyzOs_RodneCislo Is Nothing Then
                        ' The personal number is compared with cis_dluz. The legal-person branch
                        ' below uses that same column for the company identification number, so
                        ' only the typ_dluz condition tells the two apart.
                        lPopisDbHodnot = PopisDbHodnot.DatPopisSTabulkou(CDluznikData.enUdaj.cis_dluz)

                        Dim lDbHodnota3 As CDbHodnotaStringFix = DirectCast(lPopisDbHodnot.PopisHodnoty.DatDbHodnotu, CDbHodnotaStringFix)
                        lDbHodnota3.Hodnota = aPar.Platce_FyzOs_RodneCislo.Hodnota

                        lVypoctena = Syvafen.Fenix.Data.SpolFce.SpojitSqlPodminky(lVypoctena, _
                                                                                 lDbHodnota3.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnot), _
                                                                                 Syvafen.Fenix.Data.SpolFce.enOperatorSqlDotazu.AND_)
                    End If

                ElseIf aPar.VyhledavaniDleUdajuOPlatci = CParametryProVyberPredpisu.enVyberPodlePlatce.pravnickaOsoba Then
                    ' Legal persons can be narrowed by name in jm_dluz and by identification
                    ' number in cis_dluz. Either, both or neither may be present.
                    If Not aPar.Platce_PravOs_Nazev Is Nothing Then
                        lPopisDbHodnot = PopisDbHodnot.DatPopisSTabulkou(CDluznikData.enUdaj.jm_dluz)
                        Dim lDbHodnota3 As CDbHodnotaStringFix = DirectCast(lPopisDbHodnot.PopisHodnoty.DatDbHodnotu, CDbHodnotaStringFix)
                        lDbHodnota3.Hodnota = aPar.Platce_PravOs_Nazev.Hodnota

                        lVypoctena = Syvafen.Fenix.Data.SpolFce.SpojitSqlPodminky(lVypoctena, _
                                                                                 lDbHodnota3.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnot), _
                                                                                 Syvafen.Fenix.Data.SpolFce.enOperatorSqlDotazu.AND_)
                    End If

                    If Not aPar.Platce_PravOs_Ico Is Nothing Then
                        lPopisDbHodnot = PopisDbHodnot.DatPopisSTabulkou(CDluznikData.enUdaj.cis_dluz)
                        Dim lDbHodnota3 As CDbHodnotaStringFix = DirectCast(lPopisDbHodnot.PopisHodnoty.DatDbHodnotu, CDbHodnotaStringFix)
                        lDbHodnota3.Hodnota = aPar.Platce_PravOs_Ico.Hodnota

                        lVypoctena = Syvafen.Fenix.Data.SpolFce.SpojitSqlPodminky(lVypoctena, _
                                                                                 lDbHodnota3.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnot), _
                                                                                 Syvafen.Fenix.Data.SpolFce.enOperatorSqlDotazu.AND_)
                    End If
                End If
            End If
            ' Returns the ANDed conditions without a leading WHERE; callers append the result to
            ' their own SELECT.
            Return lVypoctena
        End Function
        '----------

        Public Shared Function DatSqlPodminkuProFyzickouOsobu(ByVal aDbServer As Syvafen.Fenix.Data.CDbServer, _
                                                              ByVal aIcoMajitele As Decimal, _
                                                              ByVal aRcBezLomitka As String, _
                                                              ByVal aDatNar As Date, _
                                                              ByVal aPrijmeni As String, _
                                                              ByVal aJmeno As String, _
                                                              ByVal aTitulPred As String, _
                                                              ByVal aTitulZa As String _
                                                             ) As String
            ' aDbServer is checked up front because every condition is rendered through it.
            If aDbServer Is Nothing Then
                Throw New ArgumentNullException("aDbServer")
            End If

            ' Collects the inputs into the same criteria object the generic builder reads. The
            ' mode is fixed to fyzickaOsoba, so typ_dluz equal to 1 is always part of the result.
            Dim Criteria As New Syvafen.Fenix.Com.CParametryProVyberPredpisu()
            Criteria.VyhledavaniDleUdajuOPlatci = Com.CParametryProVyberPredpisu.enVyberPodlePlatce.fyzickaOsoba

            ' Zero or a negative value leaves IcoMajitele unset.
            If aIcoMajitele > 0 Then
                Dim Ico As Spol.CIco = New Spol.CIco()
                Ico.Hodnota = aIcoMajitele.ToString()
                Criteria.IcoMajitele = Ico
            End If

            ' The personal number is trimmed at both ends. Surname, first name and titles below
            ' are trimmed only on the right, so any leading spaces they have stay in the compared
            ' value.
            aRcBezLomitka = Microsoft.VisualBasic.Trim(aRcBezLomitka)

            If Microsoft.VisualBasic.Len(aRcBezLomitka) > 0 Then
                Dim RodneCislo As Com.CRodneCislo = New Com.CRodneCislo

                'jelikoz sloupec je char v databazi, budt na konci rc bude osekan, jinak by mohlo docházet k tomu, že se nenalezne
                RodneCislo.Hodnota = RTrim(aRcBezLomitka)
                Criteria.Platce_FyzOs_RodneCislo = RodneCislo
            End If

            ' Both bounds are exclusive. A default Date value lies before the lower bound, so a
            ' caller passing no birth date adds no condition, and a date exactly on either bound
            ' is dropped as well.
            If aDatNar > #1/1/1800# And aDatNar < #12/31/2100# Then     ' datum narozeni pouzijeme pouze tehdy, pokud bude zadane bez chyb
                Dim DatNar As Spol.CFenDatum = New Spol.CFenDatum()
                DatNar.Hodnota = aDatNar
                Criteria.Platce_FyzOs_DatumNar = DatNar
            End If

            aPrijmeni = RTrim(aPrijmeni)

            ' Len of an empty or Nothing string is 0, so a blank surname adds no criterion; the
            ' same holds for the first name and both titles.
            If Microsoft.VisualBasic.Len(aPrijmeni) > 0 Then
                Dim Prijimeni As New Spol.CFenString
                Prijimeni.Hodnota = aPrijmeni
                Criteria.Platce_FyzOs_Prijmeni = Prijimeni
            End If

            aJmeno = RTrim(aJmeno)

            If Microsoft.VisualBasic.Len(aJmeno) > 0 Then
                Dim Jmeno As New Spol.CFenString
                Jmeno.Hodnota = aJmeno
                Criteria.Platce_FyzOs_Jmeno = Jmeno
            End If

            ' The generic builder runs before the titles are handled, since the titles are not
            ' placed into the criteria object. They are ANDed onto the builder's result
            ' afterwards.
            Dim DotazNaSoupisDluhu As String = DatSqlPodminkuPodleParametruProVyberPredpisu(Criteria, aDbServer)

            aTitulPred = RTrim(aTitulPred)
            If Microsoft.VisualBasic.Len(aTitulPred) > 0 Then
                ' Each title builds its equality condition directly from a new CDbHodnotaStringFix
                ' and the shared column description, bypassing the criteria object.
                Dim lPopisSloupce As CPopisDbHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(CDluznikData.enUdaj.titul_pred)
                Dim lHodnota As New CDbHodnotaStringFix(aTitulPred)

                DotazNaSoupisDluhu = SpolFce.SpojitSqlPodminky(DotazNaSoupisDluhu, _
                                                               lHodnota.DatSqlPodminku_Rovno(aDbServer, lPopisSloupce), _
                                                               Syvafen.Fenix.Data.SpolFce.enOperatorSqlDotazu.AND_)
            End If
            aTitulZa = RTrim(aTitulZa)
            If Microsoft.VisualBasic.Len(aTitulZa) > 0 Then
                Dim lPopisSloupce As CPopisDbHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(CDluznikData.enUdaj.titul_za)
                Dim lHodnota As New CDbHodnotaStringFix(aTitulZa)

                DotazNaSoupisDluhu = SpolFce.SpojitSqlPodminky(DotazNaSoupisDluhu, _
                                                               lHodnota.DatSqlPodminku_Rovno(aDbServer, lPopisSloupce), _
                                                               Syvafen.Fenix.Data.SpolFce.enOperatorSqlDotazu.AND_)
            End If

            ' Always holds at least the typ_dluz condition, because the mode set above is never
            ' bezNazvuIrelevantni.
            Return DotazNaSoupisDluhu
        End Function
        '----------
        Public Shared Function DatSqlPodminkuProPravnickouOsobu(ByVal aDbServer As Syvafen.Fenix.Data.CDbServer, _
                                                                ByVal aIcoMajitele As Decimal, _
                                                                ByVal aIcoFirmy As String, _
                                                                ByVal aNazevFirmy As String
                                                               ) As String
            ' Same contract as the physical-person builder: a missing server is rejected before
            ' any condition is built.
            If aDbServer Is Nothing Then
                Throw New ArgumentNullException("aDbServer")
            End If

            Dim Criteria As New Syvafen.Fenix.Com.CParametryProVyberPredpisu()
            ' Fixing this mode makes the result always start with typ_dluz equal to 0.
            Criteria.VyhledavaniDleUdajuOPlatci = Com.CParametryProVyberPredpisu.enVyberPodlePlatce.pravnickaOsoba

            If aIcoMajitele > 0 Then
                Dim Ico As Spol.CIco = New Spol.CIco()
                Ico.Hodnota = aIcoMajitele.ToString()
                Criteria.IcoMajitele = Ico
            End If

            ' The name is right-trimmed and added only when it is non-empty.
            aNazevFirmy = Microsoft.VisualBasic.RTrim(aNazevFirmy)

            If Microsoft.VisualBasic.Len(aNazevFirmy) > 0 Then
                Dim Nazev As New Spol.CFenString
                Nazev.Hodnota = aNazevFirmy
                Criteria.Platce_PravOs_Nazev = Nazev
            End If

            ' aIcoFirmy must not be Nothing, since Trim is called on it as a method. The test
            ' ignores surrounding spaces, but the value stored keeps them exactly as given.
            If aIcoFirmy.Trim <> "" Then
                Dim Ico As Spol.CIco = New Spol.CIco()
                Ico.Hodnota = aIcoFirmy
                Criteria.Platce_PravOs_Ico = Ico
            End If

            ' Only the type, name and identification-number conditions come back; no titles or
            ' other columns are added for legal persons.
            Return DatSqlPodminkuPodleParametruProVyberPredpisu(Criteria, aDbServer)
        End Function

        '----------
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Reads the current row of a reader the caller has already advanced with Read. The caller
        ''' keeps ownership of the reader and closes it.
        ''' </summary>
        Public Sub New(ByVal dr As System.Data.IDataReader, _
                       ByVal DbServer As Syvafen.Fenix.Data.CDbServer)
            mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(dr, DbServer.DatTypDatabaze())
        End Sub
        ''' <summary>
        ''' Keeps a reference to the given array, so later changes made through PoleDbHodnot are
        ''' visible to whoever passed it in.
        ''' </summary>
        Public Sub New(ByVal aPoleDbHodnot As Syvafen.Fenix.Data.CPoleDbHodnot)
            mPoleDbHodnot = aPoleDbHodnot
        End Sub
        ''' <summary>
        ''' Loads one debtor by its dluznik value and throws when no row matches, instead of leaving
        ''' the object empty.
        ''' </summary>
        Public Sub New(ByVal aId As Integer, _
                       ByVal aDbServer As Syvafen.Fenix.Data.CDbServer _
                      )
            ' The schema prefix from DatJmenoDbSchematuSTeckou is placed directly before the table
            ' name. The trailing WHERE is completed by the equality condition built below.
            Dim sql As String = ("SELECT " & PopisDbHodnot.DatSeznamSloupcuTabulky(True)) & " FROM " & aDbServer.DatJmenoDbSchematuSTeckou & PopisDbHodnot.DatNazevTabulky & " WHERE "

            Dim lPopisDbHodnot As CPopisDbHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(CDluznikData.enUdaj.dluznik)
            Dim lDbHodnota As CDbHodnotaInt32 = DirectCast(lPopisDbHodnot.PopisHodnoty.DatDbHodnotu, CDbHodnotaInt32)
            lDbHodnota.Hodnota = aId
            sql += lDbHodnota.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnot)

            Dim dr As System.Data.IDataReader = aDbServer.ProvestSqlDotaz(sql)

            Try
                ' Only the first row is read. The Finally closes the reader both after success and
                ' after the not-found exception.
                If dr.Read Then
                    mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(dr, aDbServer.DatTypDatabaze())
                Else
                    Throw New Exception("Zaznam id=" & CStr(aId) & " nebyl v tabulce " & PopisDbHodnot.DatNazevTabulky & " nalezen.")
                End If
            Finally
                dr.Close()
            End Try
        End Sub
        '----------
    End Class

    '----------
    Friend Class CDluznikDataSez
        Inherits System.Collections.Generic.List(Of CDluznikData)

        ''' <summary>
        ''' Starts empty. Each Naplnit method below replaces the whole contents through
        ''' NaplnitSePodleVysledkuDotazu.
        ''' </summary>
        Public Sub New()
        End Sub

        '------------------------------------------
        Friend Sub NaplnitVsemi(ByVal aDbServer As Syvafen.Fenix.Data.CDbServer)
            ' Loads every debtor row, because no WHERE clause is added.
            Dim sql As String = "SELECT " & CDluznikData.PopisDbHodnot.DatSeznamSloupcuTabulky(True) & " FROM " & aDbServer.DatJmenoDbSchematuSTeckou & CDluznikData.PopisDbHodnot.DatNazevTabulky

            Dim dr As System.Data.IDataReader = aDbServer.ProvestSqlDotaz(sql)
            Try
                ' NaplnitSePodleVysledkuDotazu only reads rows, so closing the reader stays with
                ' this method, even when building a row throws.
                NaplnitSePodleVysledkuDotazu(dr, aDbServer)
            Finally
                dr.Close()
            End Try
        End Sub


        ''' <summary>
        ''' Filters on dluznik. Unlike the constructor that takes an id, an unknown id leaves the
        ''' list empty rather than throwing.
        ''' </summary>
        Friend Sub NaplnitSeDleId(ByVal aIdPlatce As Integer, _
                                  ByVal aDbServer As Syvafen.Fenix.Data.CDbServer _
                                 )
            Dim lPopisDbHodnot As CPolePopisuDbHodnot = CDluznikData.PopisDbHodnot
            Dim sql As String

            sql = "SELECT " & CDluznikData.PopisDbHodnot.DatSeznamSloupcuTabulky(True) & " FROM " & aDbServer.DatJmenoDbSchematuSTeckou & CDluznikData.PopisDbHodnot.DatNazevTabulky
            sql += " WHERE "

            Dim lHodnotaIdPlatce As New CDbHodnotaInt32
            lHodnotaIdPlatce.Hodnota = aIdPlatce
            ' The freshly created Int32 value is rendered against the dluznik column taken from
            ' the shared description.
            sql += lHodnotaIdPlatce.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnot.DatPopisSTabulkou(CDluznikData.enUdaj.dluznik))

            Dim dr As System.Data.IDataReader = aDbServer.ProvestSqlDotaz(sql)

            Try
                NaplnitSePodleVysledkuDotazu(dr, aDbServer)

            Finally
                dr.Close()
            End Try
        End Sub

        '------------------------------------------
        Public Sub NaplnitSeFyzickymiOsobami(ByVal aDbServer As Syvafen.Fenix.Data.CDbServer, _
                                              ByVal aIcoMajitele As Decimal, _
                                              ByVal aRcBezLomitka As String, _
                                              ByVal aDatNar As Date, _
                                              ByVal aPrijmeni As String, _
                                              ByVal aJmeno As String, _
                                              ByVal aTitulPred As String, _
                                              ByVal aTitulZa As String, _
                                              ByVal aUlice As String, _
                                              ByVal aObec As String, _
                                              ByVal aPSC As Integer, _
                                              ByVal aCastObce As String, _
                                              ByVal aMestskaCast As String, _
                                              ByVal aDomovniCislo As Integer, _
                                              ByVal aDruhDomovnihoCisla As CKdfAdresa.enDruhDomovnihoCisla, _
                                              ByVal aCisloOrientacni As Integer, _
                                              ByVal aPismenoOrientacnihoCisla As String _
                                             )
            ' Vraci cast SQL dotazu s podminkami pro vyhledani adresy dluznika.
            Dim lSqlVyber2 As String = CKdfAdresaData.DatSqlPodminkuProVyhledaniAdresy(aDbServer, aUlice, aObec, aPSC, aCastObce, aMestskaCast, aDomovniCislo, aDruhDomovnihoCisla, aCisloOrientacni, aPismenoOrientacnihoCisla)

            ' Vraci cast SQL dotazu s podminkami pro vyber dluznika typu fyzicka osoba a na zaklade kriterii zadaneho uzivatelem.
            Dim lSqlVyber1 As String = CDluznikData.DatSqlPodminkuProFyzickouOsobu(aDbServer, _
                                                                                   aIcoMajitele, _
                                                                                   aRcBezLomitka, _
                                                                                   aDatNar, _
                                                                                   aPrijmeni, _
                                                                                   aJmeno, _
                                                                                   aTitulPred, _
                                                                                   aTitulZa _
                                                                                  )
            Dim sql As String

            ' DISTINCT collapses repeated debtors. The join yields one row per matching address
            ' link, but only the debtor's columns are selected, so a debtor linked to two matching
            ' addresses would otherwise appear twice.
            sql = "SELECT DISTINCT " & CDluznikData.PopisDbHodnot.DatSeznamSloupcuTabulky(True)
            ' The three tables are listed separated by commas, and the join conditions are written
            ' into WHERE below. Without them the query would pair every debtor with every address.
            sql += " FROM " & aDbServer.DatJmenoDbSchematuSTeckou & CDluznikData.PopisDbHodnot.DatNazevTabulky & "," & _
                              aDbServer.DatJmenoDbSchematuSTeckou & CKdfAdresaData.PopisDbHodnot.DatNazevTabulky & "," & _
                              aDbServer.DatJmenoDbSchematuSTeckou & CPohAdrDluznikData.PopisDbHodnot.DatNazevTabulky

            ' The parenthesis opened here is closed at the end of lSqlVazba, so the two join
            ' conditions end up as one group.
            sql += " WHERE ("
            sql += (CDluznikData.PopisDbHodnot.DatNazevTabulky & "." & CDluznikData.PopisDbHodnot.DatPopis(CDluznikData.enUdaj.dluznik).NazSloupceVDatabazi())

            sql += " = " & (CPohAdrDluznikData.PopisDbHodnot.DatNazevTabulky & "." & CPohAdrDluznikData.PopisDbHodnot.DatPopis(CPohAdrDluznikData.enUdaj.dluznik).NazSloupceVDatabazi)

            Dim lSqlVazba As String = ""

            ' This is the second join condition: the address table's id_adresa_reg equals the
            ' adresa column of the link table.
            lSqlVazba = CKdfAdresaData.PopisDbHodnot.DatNazevTabulky & "." & CKdfAdresaData.PopisDbHodnot.DatPopis(CKdfAdresaData.enUdaj.id_adresa_reg).NazSloupceVDatabazi

            lSqlVazba += "=" & (CPohAdrDluznikData.PopisDbHodnot.DatNazevTabulky & "." & CPohAdrDluznikData.PopisDbHodnot.DatPopis(CPohAdrDluznikData.enUdaj.adresa).NazSloupceVDatabazi)

            lSqlVazba += ") "

            sql = Syvafen.Fenix.Data.SpolFce.SpojitSqlPodminky(sql, _
                                                                    lSqlVazba, _
                                                                    Syvafen.Fenix.Data.SpolFce.enOperatorSqlDotazu.AND_)

            ' The ANDed parts come in this order: joins, then debtor criteria, then address
            ' criteria. The debtor part always holds at least the typ_dluz condition.
            sql = Syvafen.Fenix.Data.SpolFce.SpojitSqlPodminky(sql, _
                                                                  lSqlVyber1, _
                                                                  Syvafen.Fenix.Data.SpolFce.enOperatorSqlDotazu.AND_)


            ' The address conditions come from CKdfAdresaData and are ANDed last. They filter
            ' through the joined address table, not through poh_dluznik.adresa.
            sql = Syvafen.Fenix.Data.SpolFce.SpojitSqlPodminky(sql, _
                                                              lSqlVyber2, _
                                                              Syvafen.Fenix.Data.SpolFce.enOperatorSqlDotazu.AND_)

            Dim dr As System.Data.IDataReader = aDbServer.ProvestSqlDotaz(sql)

            Try
                NaplnitSePodleVysledkuDotazu(dr, aDbServer)

            Finally
                dr.Close()
            End Try
        End Sub

        '------------------------------------------
        Public Sub NaplnitSePravnickymiOsobami(ByVal aDbServer As Syvafen.Fenix.Data.CDbServer, _
                                               ByVal aIcoMajitele As Decimal, _
                                               ByVal aIcoFirmy As String, _
                                               ByVal aNazevFrimy As String, _
                                               ByVal aUlice As String, _
                                               ByVal aObec As String, _
                                               ByVal aPSC As Integer, _
                                               ByVal aCastObce As String, _
                                               ByVal aMestskaCast As String, _
                                               ByVal aDomovniCislo As Integer, _
                                               ByVal aDruhDomovnihoCisla As CKdfAdresa.enDruhDomovnihoCisla, _
                                               ByVal aCisloOrientacni As Integer, _
                                               ByVal aPismenoOrientacnihoCisla As String _
                                               )
            ' Vraci cast SQL dotazu s podminkami pro vyhledani adresy dluznika.
            Dim lSqlVyber2 As String = CKdfAdresaData.DatSqlPodminkuProVyhledaniAdresy(aDbServer, aUlice, aObec, aPSC, aCastObce, aMestskaCast, aDomovniCislo, aDruhDomovnihoCisla, aCisloOrientacni, aPismenoOrientacnihoCisla)

            ' Vraci cast SQL dotazu s podminkami pro vyber dluznika typu pravnicka osoba a na zaklade kriterii zadaneho uzivatelem.
            Dim lSqlVyber1 As String = CDluznikData.DatSqlPodminkuProPravnickouOsobu(aDbServer, _
                                                                                     aIcoMajitele, _
                                                                                     aIcoFirmy, _
                                                                                     aNazevFrimy)

            ' Same query shape as NaplnitSeFyzickymiOsobami; only the debtor criteria differ. Any
            ' change to the join or the table list has to be made in both methods.
            Dim sql As String


            sql = "SELECT DISTINCT " & CDluznikData.PopisDbHodnot.DatSeznamSloupcuTabulky(True)
            sql += " FROM " & aDbServer.DatJmenoDbSchematuSTeckou & CDluznikData.PopisDbHodnot.DatNazevTabulky & "," & _
                              aDbServer.DatJmenoDbSchematuSTeckou & CKdfAdresaData.PopisDbHodnot.DatNazevTabulky & "," & _
                              aDbServer.DatJmenoDbSchematuSTeckou & CPohAdrDluznikData.PopisDbHodnot.DatNazevTabulky

            sql += " WHERE ("
            sql += (CDluznikData.PopisDbHodnot.DatNazevTabulky & "." & CDluznikData.PopisDbHodnot.DatPopis(CDluznikData.enUdaj.dluznik).NazSloupceVDatabazi())

            sql += " = " & (CPohAdrDluznikData.PopisDbHodnot.DatNazevTabulky & "." & CPohAdrDluznikData.PopisDbHodnot.DatPopis(CPohAdrDluznikData.enUdaj.dluznik).NazSloupceVDatabazi)


            Dim lSqlVazba As String = ""

            lSqlVazba = CKdfAdresaData.PopisDbHodnot.DatNazevTabulky & "." & CKdfAdresaData.PopisDbHodnot.DatPopis(CKdfAdresaData.enUdaj.id_adresa_reg).NazSloupceVDatabazi

            lSqlVazba += "=" & (CPohAdrDluznikData.PopisDbHodnot.DatNazevTabulky & "." & CPohAdrDluznikData.PopisDbHodnot.DatPopis(CPohAdrDluznikData.enUdaj.adresa).NazSloupceVDatabazi)

            lSqlVazba += ") "


            sql = Syvafen.Fenix.Data.SpolFce.SpojitSqlPodminky(sql, _
                                                              lSqlVazba, _
                                                              Syvafen.Fenix.Data.SpolFce.enOperatorSqlDotazu.AND_)

            sql = Syvafen.Fenix.Data.SpolFce.SpojitSqlPodminky(sql, _
                                                              lSqlVyber1, _
                                                              Syvafen.Fenix.Data.SpolFce.enOperatorSqlDotazu.AND_)


            sql = Syvafen.Fenix.Data.SpolFce.SpojitSqlPodminky(sql, _
                                                              lSqlVyber2, _
                                                              Syvafen.Fenix.Data.SpolFce.enOperatorSqlDotazu.AND_)

            Dim dr As System.Data.IDataReader = aDbServer.ProvestSqlDotaz(sql)

            Try
                NaplnitSePodleVysledkuDotazu(dr, aDbServer)
            Finally
                dr.Close()
            End Try
        End Sub

        '------------------------------------------
        Private Sub NaplnitSePodleVysledkuDotazu(ByVal dr As System.Data.IDataReader, ByVal aDbServer As Syvafen.Fenix.Data.CDbServer)
            ' Clearing first makes each fill replace the list instead of appending to it.
            Me.Clear()
            ' One CDluznikData is created per row, built from the reader's current row. The reader
            ' is left open for the calling method to close.
            While dr.Read
                Dim Platce As New CDluznikData(dr, aDbServer)
                Me.Add(Platce)
            End While
        End Sub
    End Class


    '----------
    Friend Class CPohAdrDluznikData
        ''' <summary>
        ''' Same lazy pattern as in CDluznikData: the field is Nothing until the reader constructor
        ''' or PoleDbHodnot sets it.
        ''' </summary>
        Private mPoleDbHodnot As CPoleDbHodnot = Nothing

        '----------
        ''' <summary>
        ''' Datova polozka (vazebni) dluznika.
        ''' </summary>
        ''' <remarks>Obdoba tpoh036t.</remarks>
        Public Enum enUdaj As Short
            ''' <summary>
            ''' Indexes 0 to 5 of poh_adr_dluznik. The dluznik and adresa members are the columns
            ''' the debtor searches join on, so changing them changes those queries too.
            ''' </summary>
            <FenDataAtr_SlozkaUnikatnihoKlice()> _
            <FenDataAtr_Int32("id_adr_dluznik", False)> id_adr_dluznik = 0
            <FenDataAtr_Int32("dluznik", False)> dluznik = 1
            <FenDataAtr_Int32("adresa", False)> adresa = 2
            <FenDataAtr_Int32("adr_reg", False)> adr_reg = 3
            <FenDataAtr_StringFix("typ_adr", False, 1)> typ_adr = 4
            <FenDataAtr_Int16("adr_master", False)> adr_master = 5
        End Enum

        '----------
        Private Shared mPolePopisuDbHodnot As CPolePopisuDbHodnot = Nothing
        Public Shared ReadOnly Property PopisDbHodnot() As CPolePopisuDbHodnot
            Get
                If (mPolePopisuDbHodnot Is Nothing) Then
                    ' Built once from the table name poh_adr_dluznik and this enUdaj, then shared
                    ' by every instance and by CPohAdrDluznikDataSez.
                    mPolePopisuDbHodnot = New CPolePopisuDbHodnot("poh_adr_dluznik", GetType(enUdaj))
                End If

                Return mPolePopisuDbHodnot
            End Get
        End Property

        '----------
        Public ReadOnly Property PoleDbHodnot() As CPoleDbHodnot
            Get
                If (mPoleDbHodnot Is Nothing) Then
                    mPoleDbHodnot = PopisDbHodnot().DatNovePoleDbHodnot
                End If

                Return mPoleDbHodnot
            End Get
        End Property

        '----------
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Takes the database type rather than the server, because the value array only needs that
        ''' type. The reader must already be positioned on a row.
        ''' </summary>
        Friend Sub New(ByVal aDR As System.Data.IDataReader, ByVal aTypDatabaze As Syvafen.Fenix.Data.CDbServer.enTypDatabaze)
            mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(aDR, aTypDatabaze)
        End Sub
    End Class


    '----------
    Friend Class CPohAdrDluznikDataSez
        Inherits System.Collections.Generic.List(Of CPohAdrDluznikData)

        ''' <summary>
        ''' Starts empty; NaplnitSeDleIdDluznika fills it.
        ''' </summary>
        Public Sub New()
        End Sub

        '-----------
        Friend Sub NaplnitSeDleIdDluznika(ByVal aIdDluznika As Integer, _
                                          ByVal aDbServer As Syvafen.Fenix.Data.CDbServer _
                                         )
            ' Inside the With block, each leading dot refers to the shared description of
            ' poh_adr_dluznik.
            With CPohAdrDluznikData.PopisDbHodnot
                Dim sql As String

                ' Unlike the debtor queries, this one requests the column list with False.
                sql = "SELECT " & .DatSeznamSloupcuTabulky(False) & " FROM " & aDbServer.DatJmenoDbSchematuSTeckou & .DatNazevTabulky
                sql += " WHERE "

                Dim lHodnotaIdDluznika As New CDbHodnotaInt32
                lHodnotaIdDluznika.Hodnota = aIdDluznika
                ' Selects every link row of one debtor, so the list may end up holding several
                ' addresses or none.
                sql += lHodnotaIdDluznika.DatSqlPodminku_Rovno(aDbServer, .DatPopisSTabulkou(CPohAdrDluznikData.enUdaj.dluznik))

                '-----------
                NaplnitSePodleSqlDotazu(sql, aDbServer)
            End With
        End Sub

        '-----------
        Private Sub NaplnitSePodleSqlDotazu(ByVal aSql As String, _
                                            ByVal aDbServer As Syvafen.Fenix.Data.CDbServer _
                                           )
            ' Cleared before the query runs, so a failing query leaves the list empty rather than
            ' holding older rows.
            Me.Clear()

            ' This helper opens and closes the reader itself, unlike the debtor list's helper,
            ' which receives an already open reader from its caller.
            Dim dr As System.Data.IDataReader = aDbServer.ProvestSqlDotaz(aSql)
            Try
                While (dr.Read)
                    Me.Add(New CPohAdrDluznikData(dr, aDbServer.DatTypDatabaze()))
                End While
            Finally
                dr.Close()
            End Try
        End Sub
    End Class
End Namespace
