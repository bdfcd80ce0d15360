' Describes one row of the geo_ucetni_predpis table and builds the SQL filter used to pick rows
' from it. The enum attributes define the columns, a shared description is created once from them,
' and each instance holds its own value array plus an opaque UsrData object. The shared filter
' method turns each given selection criterion into a condition through a value holder from the
' description and joins them all with AND. It also adds the conditions from CTypPohledavkyData and
' writes the result into the passed CPopisTabulky.
Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Com
Imports Syvafen.Fenix.Spol
Imports Syvafen.Fenix.Poh.Data


Namespace Data
Friend Class CGeoPredpisData

  ''' <summary>
  ''' Unlike the archive table, this enum has stav_pohledavky and no platba_id. Value holders in the
  ''' filter below are cast to the type matching each member's attribute, e.g. Decimal for vs and
  ''' StringFix for popis.
  ''' </summary>
  Public Enum enUdaj As Short
    <FenDataAtr_Int32("predpis_id", False), _
    FenDataAtr_SlozkaUnikatnihoKlice> _
    predpis_id

    <FenDataAtr_Decimal("ico_majitele", False)> _
    ico_majitele

    <FenDataAtr_StringFix("prijemce", True, 20)> _
    prijemce

    <FenDataAtr_Decimal("kod_poplatku", False)> _
    kod_poplatku

    <FenDataAtr_Decimal("rok", True)> _
    rok

    <FenDataAtr_StringFix("ico_rc", True, 15)> _
    ico_rc

    <FenDataAtr_Decimal("vs", False)> _
    vs

    <FenDataAtr_Decimal("dopln_vs", False)> _
    dopln_vs

    <FenDataAtr_Decimal("kc", False)> _
    kc

    <FenDataAtr_DatumCas("vystaveno", False)> _
    vystaveno

    <FenDataAtr_DatumCas("splatno", False)> _
    splatno

    <FenDataAtr_StringFix("penale", True, 1)> _
    penale

    <FenDataAtr_Decimal("ucetmesic", False)> _
    ucetmesic

    <FenDataAtr_Decimal("ucetrok", False)> _
    ucetrok

    <FenDataAtr_Decimal("cislo_dokladu", True)> _
    cislo_dokladu

    <FenDataAtr_StringFix("popis", True, 110)> _
    popis

    <FenDataAtr_StringFix("zpracovano", False, 1)> _
    zpracovano

    <FenDataAtr_DatumCas("lastupdate", False)> _
    lastupdate

    <FenDataAtr_Decimal("ss", True)> _
    ss

    <FenDataAtr_Decimal("stav_pohledavky", False)> _
    stav_pohledavky

    <FenDataAtr_StringFix("typ_ocplat", False, 1)> _
    typ_ocplat

    <FenDataAtr_DatumCas("dat_narozeni", True)>
    dat_narozeni

    <FenDataAtr_Int16("typ_dluz", False)>
    typ_dluz
  End Enum


  Private Shared mPolePopisuDbHodnot As CPolePopisuDbHodnot = Nothing
  Public Shared ReadOnly Property PopisDbHodnot() As CPolePopisuDbHodnot
    Get
      If mPolePopisuDbHodnot Is Nothing Then
        mPolePopisuDbHodnot = New CPolePopisuDbHodnot("geo_ucetni_predpis", GetType(enUdaj))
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

  ''' <summary>
  ''' Carried for the caller; nothing in this class reads it, and Inicializace clears it.
  ''' </summary>
  Private mUsrData As Object
  Public Property UsrData() As Object
    Get
      Return mUsrData
    End Get
    Set(ByVal value As Object)
      mUsrData = value
    End Set
  End Property

#Region " DATOVÝ PŘÍSTUP "
  
  Public Shared Sub DatSqlPodminkuPodleParametruProVyberPredpisu(ByVal aPar As CParametryProVyberPredpisu, _
                                                                 ByVal aDbServer As CDbServer, _
                                                                 ByRef aPopisTabulky As CPopisTabulky)
    ' Starts empty, so the first join at the ICO step combines an empty string with the first
    ' condition.
    Dim SqlPodminka As String = ""

    'Podle ICO majitele
    If aPar.IcoMajitele Is Nothing Then
      ' Without the owner ICO no filter is built; every other criterion below is added only when
      ' set.
      Throw New System.Exception("Není určeno IČO majitele.")
    End If
    Dim PopisDbHodnoty_IcoMajitele As CPopisDbHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(enUdaj.ico_majitele)
    ' DatDbHodnotu supplies a value holder for the column. The cast relies on it being a
    ' CDbHodnotaDecimal, which matches the FenDataAtr_Decimal attribute of ico_majitele.
    Dim DbHodnota_IcoMajitele As CDbHodnotaDecimal = _
        CType(PopisDbHodnoty_IcoMajitele.PopisHodnoty.DatDbHodnotu(), CDbHodnotaDecimal)
    DbHodnota_IcoMajitele.Hodnota = aPar.IcoMajitele.Hodnota
    Dim Sql_IcoMajitele As String = DbHodnota_IcoMajitele.DatSqlPodminku_Rovno(aDbServer, PopisDbHodnoty_IcoMajitele)
    SqlPodminka = SpojitSqlPodminky(SqlPodminka, Sql_IcoMajitele, enOperatorSqlDotazu.AND_)

    'podle VS
    If aPar.VarSym IsNot Nothing Then
      Dim PopisDbHodnoty_VarSym As CPopisDbHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(enUdaj.vs)
      Dim PopisDbHodnoty_VarSym_Plus_Dopln As CPopisDbHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(enUdaj.dopln_vs)

      Dim DbHodnota_VarSym As CDbHodnotaDecimal = _
          CType(PopisDbHodnoty_VarSym.PopisHodnoty.DatDbHodnotu(), CDbHodnotaDecimal)
      DbHodnota_VarSym.Hodnota = aPar.VarSym.Hodnota
      Dim DbHodnota_VarSym_Plus_Dopln As CDbHodnotaDecimal = _
          CType(PopisDbHodnoty_VarSym_Plus_Dopln.PopisHodnoty.DatDbHodnotu(), CDbHodnotaDecimal)
      ' The same VS value goes into both holders, so Dle_DoplnVS compares it against dopln_vs
      ' instead of vs.
      DbHodnota_VarSym_Plus_Dopln.Hodnota = aPar.VarSym.Hodnota

      Dim Sql_PodleVarSym As String = DbHodnota_VarSym.DatSqlPodminku_Rovno(aDbServer, PopisDbHodnoty_VarSym)
      Dim Sql_PodleVarSym_Plus_Dopln As String = DbHodnota_VarSym_Plus_Dopln.DatSqlPodminku_Rovno(aDbServer, PopisDbHodnoty_VarSym_Plus_Dopln)

      Dim Sql_VarSym As String = ""
      ' For Dle_VS_a_DoplnVS, the two conditions are joined with OR and wrapped in parentheses so
      ' the outer AND joins cannot split them. The result is A AND (vs OR dopln_vs), not A AND vs
      ' OR dopln_vs.
      Select Case aPar.ZpusobHledaniDleVariabilnihoSymbolu

        Case CParametryProVyberPredpisu.enVyberDleVarSym.Dle_DoplnVS
          Sql_VarSym = Sql_PodleVarSym_Plus_Dopln
        Case CParametryProVyberPredpisu.enVyberDleVarSym.Dle_VS
          Sql_VarSym = Sql_PodleVarSym
        Case CParametryProVyberPredpisu.enVyberDleVarSym.Dle_VS_a_DoplnVS
          Sql_VarSym = "(" & SpojitSqlPodminky(Sql_PodleVarSym, Sql_PodleVarSym_Plus_Dopln, enOperatorSqlDotazu.OR_) & ")"
      End Select
      SqlPodminka = SpojitSqlPodminky(SqlPodminka, Sql_VarSym, enOperatorSqlDotazu.AND_)
    End If

    'Podle SS
    If aPar.SpecSym IsNot Nothing Then
      Dim PopisDbHodnoty_SpecSym As CPopisDbHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(enUdaj.ss)
      Dim DbHodnota_SpecSym As CDbHodnotaDecimal = _
          CType(PopisDbHodnoty_SpecSym.PopisHodnoty.DatDbHodnotu(), CDbHodnotaDecimal)
      DbHodnota_SpecSym.Hodnota = aPar.SpecSym.Hodnota
      Dim Sql_PodleSpecSym As String = DbHodnota_SpecSym.DatSqlPodminku_Rovno(aDbServer, PopisDbHodnoty_SpecSym)
      SqlPodminka = SpojitSqlPodminky(SqlPodminka, Sql_PodleSpecSym, enOperatorSqlDotazu.AND_)
    End If


    'Upřesnění podle polí v hlavičce předpisu
    Dim Sql_UzivPredpisu As String = _
        CTypPohledavkyData.DatSqlPodminkuPodleParametruProVyberPredpisu(aPar, aDbServer)

    ' The CTypPohledavkyData conditions come from the same parameters and are added with AND
    ' whatever VyhledavaniDleUdajuOPlatci is.
    SqlPodminka = SpojitSqlPodminky(SqlPodminka, Sql_UzivPredpisu, enOperatorSqlDotazu.AND_)


    'Podle ÚDAJŮ O PLATCI
    If aPar.VyhledavaniDleUdajuOPlatci <> CParametryProVyberPredpisu.enVyberPodlePlatce.VP_Nespecifikovano Then

      'Podle jména a příjmení/názvu
      Dim FyzOs As Short
      ' The payer's name is matched against the popis column.
      Dim PopisDbHodnoty_Prijmeni As CPopisDbHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(enUdaj.popis)

      Dim Hodnota_Jmeno As String = ""
      ' For a natural person, the name is surname, one space, then first name, each right-trimmed.
      ' For example, "ABC  " and "DE" give "ABC DE", while only a first name gives "DE" with no
      ' leading space.
      If aPar.VyhledavaniDleUdajuOPlatci = CParametryProVyberPredpisu.enVyberPodlePlatce.VP_Plat_FyzOs Then
        FyzOs = 1
        If aPar.Platce_FyzOs_Prijmeni IsNot Nothing Then Hodnota_Jmeno = RTrim(aPar.Platce_FyzOs_Prijmeni.Hodnota)
        If Hodnota_Jmeno.Length > 0 Then Hodnota_Jmeno = Hodnota_Jmeno & " "
        If aPar.Platce_FyzOs_Jmeno IsNot Nothing Then Hodnota_Jmeno = Hodnota_Jmeno & RTrim(aPar.Platce_FyzOs_Jmeno.Hodnota)
      ElseIf aPar.VyhledavaniDleUdajuOPlatci = CParametryProVyberPredpisu.enVyberPodlePlatce.VP_Plat_PravOs Then
        FyzOs = 0
        If aPar.Platce_PravOs_Nazev IsNot Nothing Then Hodnota_Jmeno = RTrim(aPar.Platce_PravOs_Nazev.Hodnota)
      Else
        ' Any value other than the two person types and VP_Nespecifikovano is refused instead of
        ' producing a partial filter.
        Throw New System.Exception("aPar.VyhledavaniDleUdajuOPlatci ma nedovolenou hodnotu.")
      End If
      'podínka podle příjmení
      If Hodnota_Jmeno.Length > 0 Then
        ' An empty name adds no name condition, but the typ_dluz condition below is still added.
        Dim DbHodnota_Jmeno As CDbHodnotaStringFix = _
            CType(PopisDbHodnoty_Prijmeni.PopisHodnoty.DatDbHodnotu(), CDbHodnotaStringFix)
        DbHodnota_Jmeno.Hodnota = Hodnota_Jmeno
        Dim Sql_Jmeno As String
        Sql_Jmeno = DbHodnota_Jmeno.DatSqlPodminku_Rovno(aDbServer, PopisDbHodnoty_Prijmeni)
        SqlPodminka = SpojitSqlPodminky(SqlPodminka, Sql_Jmeno, enOperatorSqlDotazu.AND_)
      End If

      'Podle FO/PO
      'limit:
      '  pracuje se s tím, že číselník nemá víc než 32767 položek (u tohohle typu zaznamu se zatím toto predpoklada).

      Dim PopisDbHodnoty_Platce_PO_FO As CPopisDbHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(enUdaj.typ_dluz)
      Dim DbHodnota_Platce_PO_FO As CDbHodnotaInt16 = _
          New CDbHodnotaInt16()
      ' FyzOs is 1 for a natural person and 0 for a legal person and is compared with typ_dluz.
      ' The holder is created directly as CDbHodnotaInt16, matching the Int16 attribute of that
      ' column.
      DbHodnota_Platce_PO_FO.Hodnota = FyzOs
      Dim Sql_Platce_PO_FO As String = DbHodnota_Platce_PO_FO.DatSqlPodminku_Rovno(aDbServer, PopisDbHodnoty_Platce_PO_FO)
      SqlPodminka = SpojitSqlPodminky(SqlPodminka, Sql_Platce_PO_FO, enOperatorSqlDotazu.AND_)
    End If

    'Podle ICO/Rodneho cisla
    If aPar.VyhledavaniDleUdajuOPlatci <> CParametryProVyberPredpisu.enVyberPodlePlatce.VP_Nespecifikovano Then
      ' Uses the same mode test as the name block, and both values are matched against ico_rc
      ' after trimming both ends. A natural person is matched on Platce_FyzOs_RodneCislo and a
      ' legal person on Platce_PravOs_Ico, and an empty value adds nothing.
      Dim PopisDbHodnoty_ICO_RodneCislo As CPopisDbHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(enUdaj.ico_rc)

      Dim Hodnota_ICO_RodneCislo As String = ""
      If aPar.VyhledavaniDleUdajuOPlatci = CParametryProVyberPredpisu.enVyberPodlePlatce.VP_Plat_FyzOs Then
        If aPar.Platce_FyzOs_RodneCislo IsNot Nothing Then Hodnota_ICO_RodneCislo = aPar.Platce_FyzOs_RodneCislo.Hodnota.Trim()
      ElseIf aPar.VyhledavaniDleUdajuOPlatci = CParametryProVyberPredpisu.enVyberPodlePlatce.VP_Plat_PravOs Then
        If aPar.Platce_PravOs_Ico IsNot Nothing Then Hodnota_ICO_RodneCislo = aPar.Platce_PravOs_Ico.Hodnota.Trim()
      Else
        Throw New System.Exception("aPar.VyhledavaniDleUdajuOPlatci ma nedovolenou hodnotu.")
      End If
      'podmínka podle rodného/(evid.)čísla
      If Hodnota_ICO_RodneCislo.Length > 0 Then
        Dim DbHodnota_ICO_RodneCislo As CDbHodnotaStringFix = _
            CType(PopisDbHodnoty_ICO_RodneCislo.PopisHodnoty.DatDbHodnotu(), CDbHodnotaStringFix)
        DbHodnota_ICO_RodneCislo.Hodnota = Hodnota_ICO_RodneCislo
        Dim Sql_ICORodneCislo As String
        Sql_ICORodneCislo = DbHodnota_ICO_RodneCislo.DatSqlPodminku_Rovno(aDbServer, PopisDbHodnoty_ICO_RodneCislo)
        SqlPodminka = SpojitSqlPodminky(SqlPodminka, Sql_ICORodneCislo, enOperatorSqlDotazu.AND_)
      End If
    End If

    ' The birth date is used only for a natural person and only when it is given.
    If aPar.VyhledavaniDleUdajuOPlatci = CParametryProVyberPredpisu.enVyberPodlePlatce.VP_Plat_FyzOs AndAlso _
      aPar.Platce_FyzOs_DatumNar IsNot Nothing Then

      Dim PopisDbHodnoty_Narozeni As CPopisDbHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(enUdaj.dat_narozeni)
      Dim DbHodnota_DatumNar As New CDbHodnotaDatumCas
      DbHodnota_DatumNar.Hodnota = aPar.Platce_FyzOs_DatumNar.Hodnota
      Dim Sql_DatumNar As String = _
        DbHodnota_DatumNar.DatSqlPodminku_Rovno(aDbServer, PopisDbHodnoty_Narozeni)
      SqlPodminka = SpojitSqlPodminky(SqlPodminka, Sql_DatumNar, enOperatorSqlDotazu.AND_)
    End If

    'Prepsani ve strukture udaju pro vystupni tabukli
    If aPar.VyhledavatPredpisyZeSkupinPlatcu Then
      ' This flag is refused after the condition is built but before anything is written, so
      ' aPopisTabulky is left unchanged.
      Throw New ArgumentException("aPar.VyhledavatPredpisyZeSkupinPlatcu nesmi byt pro geovap nastaveno")
    End If

    ' The composite condition is cleared and the whole AND-joined text is stored as the simple
    ' condition. aPopisTabulky is changed only through its members, so it must already exist.
    aPopisTabulky.SqlPodminkaSlozena = Nothing
    aPopisTabulky.SqlPodminkaJednoducha = SqlPodminka
  End Sub

#End Region

  ''' <summary>
  ''' Shared by all three constructors, so each starts with no values and no UsrData before its own
  ''' setup.
  ''' </summary>
  Private Sub Inicializace()
    mPoleDbHodnot = Nothing
    mUsrData = Nothing
  End Sub

  Public Sub New()
    Inicializace()
  End Sub

  ''' <summary>
  ''' Reads the reader's current row, so Read must already have returned True.
  ''' </summary>
  Public Sub New(ByVal dr As IDataReader, _
                 ByVal DbServer As CDbServer)
    Inicializace()
    mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(dr, DbServer.DatTypDatabaze())
  End Sub

  ''' <summary>
  ''' Uses the given array as this instance's values. If Nothing is passed, PoleDbHodnot creates a
  ''' new empty array on its first read.
  ''' </summary>
  Public Sub New(ByVal aPoleDbHodnot As CPoleDbHodnot)
    Inicializace()
    mPoleDbHodnot = aPoleDbHodnot
  End Sub

End Class
End Namespace
