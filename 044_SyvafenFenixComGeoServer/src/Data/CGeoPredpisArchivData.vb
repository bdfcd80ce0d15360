' Describes one row of the geo_predpis_archiv table. The enum attributes give each column's name,
' type and fixed string length. A shared description is built once from that enum, and each
' instance holds its own value array, either empty or filled from the current row of a data
' reader.
Imports Syvafen.Fenix.Data

Namespace Data
Friend Class CGeoPredpisArchivData

  ''' <summary>
  ''' The shared description is built from this enum type and its attributes, and predpis_id is the
  ''' only member marked as part of the unique key. Unlike CGeoPredpisData, this table has platba_id
  ''' instead of stav_pohledavky.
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

    <FenDataAtr_DatumCas("vystaveno", True)> _
    vystaveno

    <FenDataAtr_DatumCas("splatno", True)> _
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

    <FenDataAtr_DatumCas("lastupdate", True)> _
    lastupdate

    <FenDataAtr_Int32("platba_id", False)> _
    platba_id

    <FenDataAtr_Decimal("ss", False)> _
    ss

    <FenDataAtr_StringFix("typ_ocplat", False, 1)> _
    typ_ocplat

    <FenDataAtr_DatumCas("dat_narozeni", True)>
    dat_narozeni

    <FenDataAtr_Int16("typ_dluz", False)>
    typ_dluz
  End Enum

  ''' <summary>
  ''' Shared by every instance, created on the first read of PopisDbHodnot and then reused.
  ''' </summary>
  Private Shared mPolePopisuDbHodnot As CPolePopisuDbHodnot = Nothing
  Public Shared ReadOnly Property PopisDbHodnot() As CPolePopisuDbHodnot
    Get
      If mPolePopisuDbHodnot Is Nothing Then
        mPolePopisuDbHodnot = New CPolePopisuDbHodnot("geo_predpis_archiv", GetType(enUdaj))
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

#Region "DATOVY PRISTUP"

  Public Sub New()
    mPoleDbHodnot = Nothing
  End Sub

  ''' <summary>
  ''' Reads the reader's current row, so the caller must already have called Read.
  ''' </summary>
  Friend Sub New(ByVal aDR As IDataReader, _
                 ByVal aTypDatabaze As CDbServer.enTypDatabaze)
    mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(aDR, aTypDatabaze)
  End Sub

#End Region

End Class
End Namespace
