' Describes one row of the poh_ocplat table and builds a date filter for that table. The enUdaj
' attributes feed one shared description array, created the first time PopisDbHodnot is read. Each
' instance gets its own value array from that description, either fresh on first access or filled
' from the current row of a data reader. enIndexHodnoty exposes the same indexes under other
' names. DatSqlPodminkuPodleData turns up to four optional date bounds into a WHERE fragment whose
' columns carry the table name from the shared description.
Option Strict On
Option Explicit On

Imports Syvafen.Fenix.Data
Imports System.Data
Imports Syvafen.Fenix.Com

Namespace Data

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Udrzuje polozky pohledavek
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Friend Class CPredpisData

        'Definice prvku a jejich atributu
        Public Enum enUdaj As Short
            ''' <summary>
            ''' Each member stands for one column of poh_ocplat, and its attribute gives the column
            ''' name, data type and nullability, plus the length for fixed strings; ocplat alone is
            ''' marked as a unique-key component. Members have no explicit values, so they number
            ''' from 0 in declaration order: ocplat is 0 and je_blokace_uhrad is 24.
            ''' </summary>
            <FenDataAtr_SlozkaUnikatnihoKlice()>
            <FenDataAtr_Int32("ocplat", mbytNull:=False)>
            ocplat

            <FenDataAtr_Int32("pohl", mbytNull:=False)>
            pohl

            <FenDataAtr_DatumCas("dat_spl", mbytNull:=False)>
            dat_spl

            <FenDataAtr_Decimal("platba_oc", mbytNull:=False)>
            platba_oc

            <FenDataAtr_Decimal("penale", mbytNull:=False)>
            penale

            <FenDataAtr_Int16("posuv_spl", mbytNull:=False)>
            posuv_spl

            <FenDataAtr_Int16("vydano", mbytNull:=False)>
            vydano

            <FenDataAtr_Int16("poc_penal", mbytNull:=False)>
            poc_penal

            <FenDataAtr_Int16("rok_uc", mbytNull:=False)>
            rok_uc

            <FenDataAtr_Int16("obd_uc", mbytNull:=False)>
            obd_uc

            <FenDataAtr_Int32("cid", mbytNull:=False)>
            cid

            ''' <summary>
            ''' dat_zauc, dat_vyd, dat_npm, dat_vytvor and login_uziv are the only members declared
            ''' with mbytNull:=True; every other column is declared not nullable.
            ''' </summary>
            <FenDataAtr_DatumCas("dat_zauc", mbytNull:=True)>
            dat_zauc

            <FenDataAtr_Int16("jvystup", mbytNull:=False)>
            jvystup

            <FenDataAtr_Int16("kvystup", mbytNull:=False)>
            kvystup

            <FenDataAtr_Int16("j_scast", mbytNull:=False)>
            j_scast

            <FenDataAtr_Int16("k_scast", mbytNull:=False)>
            k_scast

            <FenDataAtr_DatumCas("dat_vyd", mbytNull:=True)>
            dat_vyd

            <FenDataAtr_StringFix("vymahat", mbytNull:=False, mintDelkaRetezce:=2)>
            vymahat

            <FenDataAtr_DatumCas("dat_npm", mbytNull:=True)>
            dat_npm

            <FenDataAtr_StringFix("typ_ocplat", mbytNull:=False, mintDelkaRetezce:=1)>
            typ_ocplat

            <FenDataAtr_StringFix("text", mbytNull:=False, mintDelkaRetezce:=100)>
            text

            <FenDataAtr_DatumCas("dat_vytvor", mbytNull:=True)>
            dat_vytvor

            <FenDataAtr_StringFix("login_uziv", mbytNull:=True, mintDelkaRetezce:=20)>
            login_uziv

            <FenDataAtr_Int16("stav", mbytNull:=False)>
            stav

            <FenDataAtr_Int16("je_blokace_uhrad", mbytNull:=False)>
            je_blokace_uhrad


        End Enum

        ''' <summary>
        ''' Indexes of the values under the names CPredpis uses.
        ''' </summary>
        Public Enum enIndexHodnoty As Short
            ''' <summary>
            ''' Every member is assigned from an enUdaj member, so either enum indexes the same
            ''' value array; for example PredepsanaCastka equals platba_oc, which is 3, and fBlokace
            ''' equals je_blokace_uhrad, which is 24.
            ''' </summary>
            Id = enUdaj.ocplat
            PohledavkaId = enUdaj.pohl
            PredepsanaCastka = enUdaj.platba_oc
            fBlokace = enUdaj.je_blokace_uhrad
            cid = enUdaj.cid
            dat_npm = enUdaj.dat_npm
            dat_spl = enUdaj.dat_spl
            dat_vyd = enUdaj.dat_vyd
            dat_vytvor = enUdaj.dat_vytvor
            dat_zauc = enUdaj.dat_zauc
            j_scast = enUdaj.j_scast
            jvystup = enUdaj.jvystup
            k_scast = enUdaj.k_scast
            kvystup = enUdaj.kvystup
            login_uziv = enUdaj.login_uziv
            obd_uc = enUdaj.obd_uc
            penale = enUdaj.penale
            poc_penal = enUdaj.poc_penal
            posuv_spl = enUdaj.posuv_spl
            rok_uc = enUdaj.rok_uc
            stav = enUdaj.stav
            text = enUdaj.text
            typ_ocplat = enUdaj.typ_ocplat
            vydano = enUdaj.vydano
            vymahat = enUdaj.vymahat
        End Enum

        ''' <summary>
        ''' Shared by all instances and by DatSqlPodminkuPodleData; it stays Nothing until
        ''' PopisDbHodnot is first read.
        ''' </summary>
        Private Shared mPolePopisuDbHodnot As CPolePopisuDbHodnot = Nothing
        Public Shared ReadOnly Property PopisDbHodnot() As CPolePopisuDbHodnot
            Get
                ' Built only on the first read, from the table name poh_ocplat and the enUdaj
                ' type; later reads return the same object.
                If mPolePopisuDbHodnot Is Nothing Then
                    mPolePopisuDbHodnot = New CPolePopisuDbHodnot("poh_ocplat", GetType(enUdaj))
                End If
                Return mPolePopisuDbHodnot
            End Get
        End Property

        ''' <summary>
        ''' Per-instance values: Nothing after the parameterless constructor, and set directly by
        ''' the data-reader constructor.
        ''' </summary>
        Private mPoleDbHodnot As CPoleDbHodnot = Nothing
        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Vraci nebo nastavuje hodnoty v jednodlivych polozkach
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public ReadOnly Property PoleDbHodnot() As CPoleDbHodnot
            Get
                ' An object made with the parameterless constructor gets a fresh value array from
                ' the shared description the first time this property is read.
                If mPoleDbHodnot Is Nothing Then
                    mPoleDbHodnot = PopisDbHodnot.DatNovePoleDbHodnot
                End If
                Return mPoleDbHodnot
            End Get
        End Property

        ' Zatim pro interni testovaci ucely
        Private mUsrData As Object
        ''' <summary>
        ''' Holds whatever object a caller attaches; nothing in this class reads it.
        ''' </summary>
        Public Property UsrData() As Object
            Get
                Return mUsrData
            End Get
            Set(ByVal value As Object)
                mUsrData = value
            End Set
        End Property

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Konstruktor
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public Sub New()
            ' Leaves the value array unset so that PoleDbHodnot creates it on first access.
            mPoleDbHodnot = Nothing
        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Konstruktor, ktery vytvori objekt a nahraje jej daty z I_DataReader
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public Sub New(ByVal dr As IDataReader, ByVal DbServer As CDbServer)
            ' Loads the row the reader currently points at, so the caller must already have called
            ' Read and received True; the server's database type is passed on for loading the
            ' values.
            mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(dr, DbServer.DatTypDatabaze)
        End Sub


        ''' <summary>
        ''' Returns a condition without the WHERE keyword. A bound is used only when it lies
        ''' strictly between 1 Jan 1800 and 31 Dec 2100, so Nothing (Date.MinValue) leaves it out.
        ''' The issue-date bounds are compared against the dat_vytvor column and the due-date bounds
        ''' against dat_spl, lower bounds with &gt;= and upper bounds with &lt;=. If no bound
        ''' qualifies, the result is an empty string.
        ''' </summary>
        Public Shared Function DatSqlPodminkuPodleData(ByVal aDatumVystaveniOd As Date, ByVal aDatumVystaveniDo As Date, ByVal aDatumSplatnostiOd As Date, ByVal aDatumSplatnostiDo As Date, ByVal aDbServer As CDbServer) As String
            Dim lstZReturn As String
            Dim lstZPodminka As String = ""

            ' Reading PopisDbHodnot here makes sure mPolePopisuDbHodnot exists before the branches
            ' below read the table name straight from that field.
            Dim lPP As CPolePopisuDbHodnot = PopisDbHodnot

            'typy polí pro práci s datem a časem
            Dim ppDatVystaveni As CPopisDbHodnotyDatumCas = CType(PopisDbHodnot.DatPopis(CPredpisData.enUdaj.dat_vytvor), CPopisDbHodnotyDatumCas)
            Dim dhDatVystaveniOd As New CDbHodnotaDatumCas
            Dim dhDatVystaveniDo As New CDbHodnotaDatumCas
            Dim ppDatSplatnosti As CPopisDbHodnotyDatumCas = CType(PopisDbHodnot.DatPopis(CPredpisData.enUdaj.dat_spl), CPopisDbHodnotyDatumCas)
            Dim dhDatSplatnostiOd As New CDbHodnotaDatumCas
            Dim dhDatSplatnostiDo As New CDbHodnotaDatumCas

            ' Each included bound adds a parenthesised, table-qualified comparison; the first
            ' three also add a trailing " AND ". For example, if only aDatumVystaveniOd qualifies,
            ' this yields "(table.column>=value) AND " before trimming.
            If (aDatumVystaveniOd > #1/1/1800#) And (aDatumVystaveniOd < #12/31/2100#) Then
                dhDatVystaveniOd.Hodnota = aDatumVystaveniOd
                dhDatVystaveniOd.DatHodnotuProSqlDotaz(aDbServer, ppDatVystaveni)
                lstZPodminka = "(" & mPolePopisuDbHodnot.DatNazevTabulky & "." & ppDatVystaveni.NazSloupceVDatabazi & ">=" & dhDatVystaveniOd.DatHodnotuProSqlDotaz(aDbServer, ppDatVystaveni) & ")" _
                                        & " AND "
            End If
            If (aDatumVystaveniDo > #1/1/1800#) And (aDatumVystaveniDo < #12/31/2100#) Then
                dhDatVystaveniDo.Hodnota = aDatumVystaveniDo
                dhDatVystaveniDo.DatHodnotuProSqlDotaz(aDbServer, ppDatVystaveni)
                lstZPodminka = lstZPodminka & "(" & mPolePopisuDbHodnot.DatNazevTabulky & "." & ppDatVystaveni.NazSloupceVDatabazi & "<=" & dhDatVystaveniDo.DatHodnotuProSqlDotaz(aDbServer, ppDatVystaveni) & ")" _
                                        & " AND "
            End If

            If (aDatumSplatnostiOd > #1/1/1800#) And (aDatumSplatnostiOd < #12/31/2100#) Then
                dhDatSplatnostiOd.Hodnota = aDatumSplatnostiOd
                dhDatSplatnostiOd.DatHodnotuProSqlDotaz(aDbServer, ppDatSplatnosti)
                lstZPodminka = lstZPodminka & "(" & mPolePopisuDbHodnot.DatNazevTabulky & "." & ppDatSplatnosti.NazSloupceVDatabazi & ">=" & dhDatSplatnostiOd.DatHodnotuProSqlDotaz(aDbServer, ppDatSplatnosti) & ")" _
                                        & " AND "
            End If
            ' The due-date upper bound is always the last possible term, so it is appended without
            ' a trailing " AND ".
            If (aDatumSplatnostiDo > #1/1/1800#) And (aDatumSplatnostiDo < #12/31/2100#) Then
                dhDatSplatnostiDo.Hodnota = aDatumSplatnostiDo
                dhDatSplatnostiDo.DatHodnotuProSqlDotaz(aDbServer, ppDatSplatnosti)
                lstZPodminka = lstZPodminka & "(" & mPolePopisuDbHodnot.DatNazevTabulky & "." & ppDatSplatnosti.NazSloupceVDatabazi & "<=" & dhDatSplatnostiDo.DatHodnotuProSqlDotaz(aDbServer, ppDatSplatnosti) & ")"
            End If

            If (lstZPodminka.Length) = 0 Then
                lstZReturn = ""
            Else
                ' A trailing " AND " remains whenever the last included bound is not the due-date
                ' upper bound, and cutting its five characters leaves a well-formed condition. For
                ' example, with both issue bounds only, "(…>=a) AND (…<=b) AND " becomes "(…>=a)
                ' AND (…<=b)".
                If (lstZPodminka.Substring(lstZPodminka.Length - 5, 5) = " AND ") Then
                    lstZReturn = lstZPodminka.Remove(lstZPodminka.Length - 5, 5)
                Else
                    lstZReturn = lstZPodminka
                End If
            End If

            Return lstZReturn
        End Function

    End Class


End Namespace
