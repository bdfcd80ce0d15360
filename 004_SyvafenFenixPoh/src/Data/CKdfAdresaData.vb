Option Strict Off
Option Explicit On

Imports Syvafen.Fenix.Data
Imports System.Data

Namespace Data
    ''' <summary>
    ''' One row of the address register kdf_adresa; CKdfAdresa reads its values by the enUdaj
    ''' indexes.
    ''' </summary>
    Friend Class CKdfAdresaData
        Public Enum enUdaj As Short
            <FenDataAtr_SlozkaUnikatnihoKlice()>
            <FenDataAtr_Int32("adresa", False)>
            adresa = 0
            <FenDataAtr_Int32("psc", True)>
            psc = 1
            <FenDataAtr_StringFix("obec", True, 48)>
            obec = 2
            <FenDataAtr_StringFix("nazco", True, 48)>
            nazco = 3
            <FenDataAtr_StringFix("ulice", True, 48)>
            ulice = 4
            <FenDataAtr_Int32("cisdom", True)>
            cisdom = 5
            <FenDataAtr_StringFix("znakdc", True, 1)>
            znakdc = 6
            <FenDataAtr_Int16("ciso", True)>
            ciso = 7
            <FenDataAtr_StringFix("porc", True, 1)>
            porc = 8
            <FenDataAtr_StringFix("nazmescast", True, 48)>
            nazmescast = 9
            <FenDataAtr_StringFix("dodaci_posta", True, 48)>
            dodaci_posta = 10
            <FenDataAtr_StringFix("po_box", True, 10)>
            po_box = 11
            <FenDataAtr_StringFix("typ_adresy", True, 1)>
            typ_adresy = 12
            <FenDataAtr_StringFix("cislo_bytu", True, 10)>
            cislo_bytu = 13
            <FenDataAtr_StringFix("naz_okr", True, 32)>
            naz_okr = 14
            <FenDataAtr_StringFix("prostrednik", True, 100)>
            prostrednik = 15
            <FenDataAtr_DatumCas("platnost_od", True)>
            platnost_od = 16
            <FenDataAtr_Int32("id_centralni_reg", True)>
            id_centralni_reg = 17
            <FenDataAtr_Int32("id_lokalni_reg", True)>
            id_lokalni_reg = 18
            ''' <summary>The address id as the debtor links name it.</summary>
            id_adresa_reg = adresa
        End Enum

        Private Shared mPolePopisuDbHodnot As CPolePopisuDbHodnot = Nothing
        Public Shared ReadOnly Property PopisDbHodnot() As CPolePopisuDbHodnot
            Get
                If mPolePopisuDbHodnot Is Nothing Then
                    mPolePopisuDbHodnot = New CPolePopisuDbHodnot("kdf_adresa", GetType(enUdaj))
                End If
                Return mPolePopisuDbHodnot
            End Get
        End Property

        Private mPoleDbHodnot As CPoleDbHodnot = Nothing
        Public ReadOnly Property PoleDbHodnot() As CPoleDbHodnot
            Get
                If mPoleDbHodnot Is Nothing Then mPoleDbHodnot = PopisDbHodnot.DatNovePoleDbHodnot
                Return mPoleDbHodnot
            End Get
        End Property

        Public Sub New()
        End Sub

        Friend Sub New(ByVal aDR As IDataReader, ByVal aTypDatabaze As CDbServer.enTypDatabaze)
            mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(aDR, aTypDatabaze)
        End Sub

        ''' <summary>
        ''' The address part of a search: each given item (a text not empty, a number above 0) must
        ''' match, joined by AND; nothing given gives "".
        ''' </summary>
        Public Shared Function DatSqlPodminkuProVyhledaniAdresy(ByVal aDbServer As CDbServer, ByVal aUlice As String, ByVal aObec As String, ByVal aPsc As Integer,
                                                                ByVal aCastObce As String, ByVal aMestskaCast As String, ByVal aDomovniCislo As Integer,
                                                                ByVal aDruhDomovnihoCisla As CKdfAdresa.enDruhDomovnihoCisla, ByVal aCisloOrientacni As Integer,
                                                                ByVal aPismenoOrientacnihoCisla As String) As String
            Dim lSql As String = ""
            lSql = PridatText(aDbServer, lSql, enUdaj.ulice, aUlice)
            lSql = PridatText(aDbServer, lSql, enUdaj.obec, aObec)
            lSql = PridatCislo(aDbServer, lSql, enUdaj.psc, aPsc)
            lSql = PridatText(aDbServer, lSql, enUdaj.nazco, aCastObce)
            lSql = PridatText(aDbServer, lSql, enUdaj.nazmescast, aMestskaCast)
            lSql = PridatCislo(aDbServer, lSql, enUdaj.cisdom, aDomovniCislo)
            If aDomovniCislo > 0 And aDruhDomovnihoCisla = CKdfAdresa.enDruhDomovnihoCisla.enDruhDomovnihoCisla_evidencni Then
                lSql = PridatText(aDbServer, lSql, enUdaj.znakdc, "E")
            End If
            lSql = PridatCislo(aDbServer, lSql, enUdaj.ciso, aCisloOrientacni)
            lSql = PridatText(aDbServer, lSql, enUdaj.porc, aPismenoOrientacnihoCisla)
            Return lSql
        End Function

        Private Shared Function PridatText(ByVal aDbServer As CDbServer, ByVal aSql As String, ByVal aUdaj As enUdaj, ByVal aText As String) As String
            If Trim(aText).Length = 0 Then Return aSql
            Dim lHodnota As New CDbHodnotaStringFix
            lHodnota.Hodnota = Trim(aText)
            Return SpolFce.SpojitSqlPodminky(aSql, lHodnota.DatSqlPodminku_Rovno(aDbServer, PopisDbHodnot.DatPopisSTabulkou(aUdaj)), SpolFce.enOperatorSqlDotazu.AND_)
        End Function

        Private Shared Function PridatCislo(ByVal aDbServer As CDbServer, ByVal aSql As String, ByVal aUdaj As enUdaj, ByVal aCislo As Integer) As String
            If aCislo <= 0 Then Return aSql
            Dim lHodnota As New CDbHodnotaInt32
            lHodnota.Hodnota = aCislo
            Return SpolFce.SpojitSqlPodminky(aSql, lHodnota.DatSqlPodminku_Rovno(aDbServer, PopisDbHodnot.DatPopisSTabulkou(aUdaj)), SpolFce.enOperatorSqlDotazu.AND_)
        End Function
    End Class

    Friend Class CKdfAdresaDataSez
        Inherits List(Of CKdfAdresaData)

        Public Sub NaplnitSeDleIdAdresy(ByVal aIdAdresy As Integer, ByVal aDbServer As CDbServer)
            Me.Clear()
            Dim lPopis As CPolePopisuDbHodnot = CKdfAdresaData.PopisDbHodnot
            Dim lId As New CDbHodnotaInt32
            lId.Hodnota = aIdAdresy
            Dim lSql As String = "SELECT " & lPopis.DatSeznamSloupcuTabulky(False) & " FROM " & aDbServer.DatJmenoDbSchematuSTeckou & lPopis.DatNazevTabulky &
                                 " WHERE " & lId.DatSqlPodminku_Rovno(aDbServer, lPopis.DatPopisSTabulkou(CKdfAdresaData.enUdaj.adresa))
            Dim dr As IDataReader = aDbServer.ProvestSqlDotaz(lSql)
            Try
                While dr.Read
                    Me.Add(New CKdfAdresaData(dr, aDbServer.DatTypDatabaze()))
                End While
            Finally
                dr.Close()
            End Try
        End Sub
    End Class
End Namespace
