Imports Syvafen.Fenix.Data

Namespace Data
''' <summary>
''' One row of table geo_platba_archiv (an archived Geovap payment); GeoPlatbaArchiv reads its values by the enUdaj indexes.
''' </summary>
Friend Class CGeoPlatbaArchivData

  Public Enum enUdaj As Short
    <FenDataAtr_Int32("platba_id", False), FenDataAtr_SlozkaUnikatnihoKlice> platba_id = 0
    <FenDataAtr_Decimal("ico_majitele", False)> ico_majitele = 1
    <FenDataAtr_StringFix("zdroj", True, 10)> zdroj = 2
    <FenDataAtr_Decimal("kod_poplatku", False)> kod_poplatku = 3
    <FenDataAtr_StringFix("kod_banky", True, 4)> kod_banky = 4
    <FenDataAtr_StringFix("cislo_uctu", True, 17)> cislo_uctu = 5
    <FenDataAtr_Decimal("vs", False)> vs = 6
    <FenDataAtr_StringFix("ss", True, 10)> ss = 7
    <FenDataAtr_Decimal("dopln_vs", False)> dopln_vs = 8
    <FenDataAtr_DatumCas("datum_platby", True)> datum_platby = 9
    <FenDataAtr_Decimal("kc", False)> kc = 10
    <FenDataAtr_DatumCas("naucetdne", True)> naucetdne = 11
    <FenDataAtr_Decimal("cislo_dokladu", True)> cislo_dokladu = 12
    <FenDataAtr_Decimal("ucetmesic", False)> ucetmesic = 13
    <FenDataAtr_Decimal("ucetrok", False)> ucetrok = 14
    <FenDataAtr_Decimal("davka", True)> davka = 15
    <FenDataAtr_StringFix("record", True, 255)> record = 16
    <FenDataAtr_Int16("syntetika_par", True)> syntetika_par = 17
    <FenDataAtr_Int16("analytika_par", True)> analytika_par = 18
    <FenDataAtr_StringFix("popis", True, 110)> popis = 19
    <FenDataAtr_StringFix("zpracovano", False, 1)> zpracovano = 20
    <FenDataAtr_StringFix("user_login", True, 20)> user_login = 21
    <FenDataAtr_DatumCas("lastupdate", True)> lastupdate = 22
  End Enum

  Private Shared mPolePopisuDbHodnot As CPolePopisuDbHodnot = Nothing
  Public Shared ReadOnly Property PopisDbHodnot() As CPolePopisuDbHodnot
    Get
      If mPolePopisuDbHodnot Is Nothing Then
        mPolePopisuDbHodnot = New CPolePopisuDbHodnot("geo_platba_archiv", GetType(enUdaj))
      End If
      Return mPolePopisuDbHodnot
    End Get
  End Property

  Private mPoleDbHodnot As CPoleDbHodnot
  Public ReadOnly Property PoleDbHodnot() As CPoleDbHodnot
    Get
      If mPoleDbHodnot Is Nothing Then
        mPoleDbHodnot = PopisDbHodnot.DatNovePoleDbHodnot()
      End If
      Return mPoleDbHodnot
    End Get
  End Property

  Public Sub New()
    mPoleDbHodnot = Nothing
  End Sub

  Friend Sub New(ByVal aDR As IDataReader, ByVal aTypDatabaze As CDbServer.enTypDatabaze)
    mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(aDR, aTypDatabaze)
  End Sub

End Class

Friend Class CGeoPlatbaArchivDataSez
  Inherits List(Of CGeoPlatbaArchivData)

  Friend Sub NaplnitPodleSeznamuId(ByVal aSezId As CInt32Sez, ByVal aDbServer As CDbServer)
    Clear()
    If aSezId.Count <= 0 Then Exit Sub
    Dim PopisTabulky As CPolePopisuDbHodnot = CGeoPlatbaArchivData.PopisDbHodnot
    Dim Sql As String = "SELECT " & PopisTabulky.DatSeznamSloupcuTabulky(False) & _
                        " FROM " & aDbServer.DatJmenoDbSchematuSTeckou() & PopisTabulky.DatNazevTabulky() & _
                        " WHERE (" & PopisTabulky.DatPopis(CGeoPlatbaArchivData.enUdaj.platba_id).NazSloupceVDatabazi() & _
                        " IN (" & aSezId.DatSezCiselOddelenyCarkou() & "))"
    Dim Dr As IDataReader = aDbServer.ProvestSqlDotaz(Sql)
    Try
      While Dr.Read()
        Add(New CGeoPlatbaArchivData(Dr, aDbServer.DatTypDatabaze()))
      End While
    Finally
      Dr.Close()
    End Try
  End Sub

End Class
End Namespace
