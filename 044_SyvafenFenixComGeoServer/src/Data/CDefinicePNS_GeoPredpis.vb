' Defines a progressively loaded list of CGeoPredpis items. It creates each new item and supplies
' a table description. That description is built from the geo_ucetni_predpis columns of
' CGeoPredpisData and joined to the CTypPohledavkyData table, and the list has no sort definition.
Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Poh.Data

Namespace Data
Friend Class CDefinicePNS_GeoPredpis
  Implements IDefinicePostupneNacitanehoSeznamu

  Private mPopisTabulky As CPopisTabulky

  Public Function DatNovyObjektPostupneNacitanehoSeznamu() As IObjektPostupneNacitanehoSeznamu Implements IDefinicePostupneNacitanehoSeznamu.DatNovyObjektPostupneNacitanehoSeznamu
    Return New CGeoPredpis
  End Function

  Public Function DatRazeneUdajeSez() As IRazeneUdajeSez Implements IDefinicePostupneNacitanehoSeznamu.DatRazeneUdajeSez
    Return Nothing
  End Function

  Public Function DatPopisTabulky() As CPopisTabulky Implements IDefinicePostupneNacitanehoSeznamu.DatPopisTabulky
    ' The description is built only on the first call and cached in mPopisTabulky. Later calls
    ' return the same object with its one join, kod_poplatku matched to typ_dluz_id, already in
    ' place.
    If mPopisTabulky Is Nothing Then
      mPopisTabulky = New CPopisTabulky(CGeoPredpisData.PopisDbHodnot)
      Dim PopisTabulkyPohledavek As CPopisTabulky
      PopisTabulkyPohledavek = New CPopisTabulky(CTypPohledavkyData.PopisDbHodnot)
      Dim PopisVazby As New CPopisVazbyMeziTabulkami(mPopisTabulky, PopisTabulkyPohledavek)
      PopisVazby.AddVazbaMeziUdaji(CGeoPredpisData.enUdaj.kod_poplatku, CTypPohledavkyData.enUdaj.typ_dluz_id)
      mPopisTabulky.PridatVazbuNaTabulku(PopisTabulkyPohledavek, PopisVazby)
    End If
    Return mPopisTabulky
  End Function

  Public Sub New()
    mPopisTabulky = Nothing
  End Sub

End Class
End Namespace
