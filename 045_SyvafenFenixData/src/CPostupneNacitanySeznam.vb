#Region "Source code comment"
'#############################################################################################################################################################
'-22.09.2012
'troufajici dotaz:    If Me.DatPopisTabulky.EvidencniZaznamNactenParcialne Then                  << vyhledat v aktualni verzi
'Pokud ano, bude chyba vyvolana u dorovnani k autalni verzi.

'#############################################################################################################################################################
'#############################################################################################################################################################
'#############################################################################################################################################################
'12.5.2011
'v aktualni verzi zde by tato trida mela byt zcela pro vycarovana. Vzhledem k tomu, ze v tuto chvili dorovnavam aktualni verzi k archivni
'jsem v situaci, kdy nekde je trida zpetne kompatibilni, vychci a zcela nova, aniz bych mel stanoveci pravidla, jak je pouzivat.

'#############################################################################################################################################################
'#############################################################################################################################################################
'#############################################################################################################################################################
'2.3.2011
'Tato trida byla nove vytvorena v aktualni verzi.
'Do archivni verze bude propsana az po osvedceni samostatne, v nouzi lze pouzit kod kliknuti-pusteni. Tato trida vychazi z tridy pro aktualni verzi. 

'#############################################################################################################################################################
'#############################################################################################################################################################
'#############################################################################################################################################################
#End Region

'-2.3.2011
'Supercisty D2
Public Class CPostupneNacitanySeznam(Of T As IObjektPostupneNacitanehoSeznamu)

  '##########################################################################################################
  'Zakladni data tridy


#Region "Soukrome promenne"
  'hodnoty serazene podle unikatniho klice prvni tabulky ve sloucene tabulce    
  Private mSezHodnot As List(Of CRadekPostupneNacitanehoSeznamu)
  'popis hodnot v radce u kterych budou (postupne) nacitany udaje
  Private mSezHodnotPopis As CPolePopisuDbHodnotSTabulkou
  '2.3.2011.
  '21.2.2011
  'popis unikatniho klice
  Private mUnikatniKlicPopis As List(Of CPopisDbHodnotySTabulkou)
  '- 22.09.2012
  'počet položek unikatního klíče
  Private mUnikatniKlicPocetHodnot As Int16
  '21.2.2011. Do tohoto seznamu jsou postupne dopisovany sloupce, ktere jsou znamy u vsech zaznamu a tudiz je u nich znamy i pocet ruznych hodnot
  '2.3.2011.
  Private mSloupceZcelaNactene As List(Of CPopisDbHodnotySTabulkou)
  '21.2.2011. Pokud je Seznam serazen, pak klic serazeneho pole, podle ktereho je serazen
  Private mRazeneSloupceData As List(Of CPoleDbHodnot)
  '21.2.2011. Popis serazenych sloupcu. V nem se vychazi pri nacitani dat z DB a dat z nich (z tohoto pole) se pri pristupu ke kazdemu prvku budou
  'precitat hodnoty, ktere teprve nejsou nacteny (jsou Nothing).
  Private mRazeneSloupcePopis As List(Of CPopisDbHodnotySTabulkou)
  'Pokud v serazeny seznam bylo postupovano ze zacatku seznamu, pak je tu pocet zaznamu od zacatku beze zmeny. Pokud se snizi, pak v serazenem seznamu nebyly vsechny
  'udaje obsazeny - v ose jako je seznamdokladu v evidenci nedojde ke zmene poradi zaznamu (zaradovani probiha podle zpracovani) a v poli nemuzeme byt postupovani
  '21.2.2011
  Private mPocetZaznamuUNichzBylyNactenyVsechnyHodnoty As Integer

  '2.3.2011.
  Private mDbServer As CDbServer
  'comparer slouzici k hledani indexu pro zadany unikatni klic, ktery je soucasti obekt (T)
  Private mComparerVlastniUnikatniKlic As CPoleDbHodnotComparer
  Private mDefinicePNS As IDefinicePostupneNacitanehoSeznamu
#End Region '<== Soukrome promenne


#Region "property"
  'comparer prislusny ke hledanemu unikatnimu klici, ktery je soucasti obekt (T)
  Private ReadOnly Property DatComparerProHledaniDleVlastnihoUnikatnihoKlice() As CPoleDbHodnotComparer
    Get
      ' Built once and cached. It compares the key-only arrays from
      ' DatHodnotyUnikatnihoVlastnihoKliceZPole_mSezHodnot, so each cloned key description gets
      ' DataInt equal to its position in that short array, not in the full row. Example: key
      ' columns at row positions 3 and 7 are compared at 0 and 1. Cloning leaves the shared
      ' descriptions' DataInt untouched.
      If Me.mComparerVlastniUnikatniKlic Is Nothing Then
        Me.mComparerVlastniUnikatniKlic = New CPoleDbHodnotComparer
        Dim lmPomPopHod As CPopisDbHodnoty
        Dim lmIndexVKlici As Integer = 0
        For Each Item As CPopisDbHodnotySTabulkou In Me.mUnikatniKlicPopis
          lmPomPopHod = Item.PopisHodnoty.DatKlon
          lmPomPopHod.DataInt = lmIndexVKlici
          Me.mComparerVlastniUnikatniKlic.AddUdajProRazeni(lmPomPopHod)
          lmIndexVKlici += 1
        Next
      End If 'Me.mComparerVlastniUnikatniKlic Is Nothing
      Return Me.mComparerVlastniUnikatniKlic
    End Get
  End Property
  'popis serazenych sloupcu jehoz soucasti je unikatni klic a za nimi jsou serazene sloupce
  Private Function DatPopisRazenychSloupcuVcetneKlice() As CPolePopisuDbHodnotSTabulkou
    ' Nothing means the list is not sorted. Seradit turns an empty column list into Nothing, so
    ' an empty list here means that rule was bypassed.
    If Me.mRazeneSloupcePopis Is Nothing Then Return Nothing
    If Me.mRazeneSloupcePopis.Count <= 0 Then Throw New Exception("(Me.mRazeneSloupcePopis.Count <= 0)")
    ' Order matters: key columns come first, then sort columns, so in each sorted row the key
    ' sits at 0..k-1 and the first sort value at k. Example: 2 key columns and 1 sort column put
    ' the sort value at index 2.
    Dim lmRet As New CPolePopisuDbHodnotSTabulkou
    '1. unikatni klic
    For Each lmItem As CPopisDbHodnotySTabulkou In Me.mUnikatniKlicPopis
      lmRet.Add(lmItem.DatKlon)
    Next
    '2. sloupce, podle kterych je seznam reazen
    For Each lmItem As CPopisDbHodnotySTabulkou In Me.mRazeneSloupcePopis
      lmRet.Add(lmItem.DatKlon)
    Next
    Return lmRet
  End Function
#End Region '<== property

#Region "Verejne metody - zajistuji interface k serazenym polozkam"
  'Opakovaným voláním prostě jen "rozhodí pole" podle zvoleného sloupce/tabulky.
  '1.	razený sloupec musí být ze sloupce jedné z tabulek evidence, které volala metoda PocatecniNaplneniVlastnichKlicu
  Public Sub Seradit(ByVal aRazeneSloupce As List(Of CPopisDbHodnotySTabulkou))
    ' Requires PocatecniNaplneniVlastnichKlicu. Each call replaces the previous sort completely.
    ' Nothing or an empty list removes sorting, and DatItem falls back to key order.
    Me.KontrolaZdaProbehloPocatecniNaplneniVlastnichKlicu()
    Me.mRazeneSloupcePopis = aRazeneSloupce
    'kontrola uzivattelem zadanych sloupcu
    If Me.mRazeneSloupcePopis Is Nothing Then Me.mRazeneSloupcePopis = New List(Of CPopisDbHodnotySTabulkou)
    'pokud si uzivatle zadal prazdne, pak nebude serazeni provadeno - bude se postupovat jako by seznam nebyl serazen
    If Me.mRazeneSloupcePopis.Count = 0 Then
      Me.mRazeneSloupcePopis = Nothing 'popis serazenych sloupcu
      Me.mRazeneSloupceData = Nothing  'serazena pole v pomocne promenne                             
      Exit Sub
    End If
    '----
    If Me.JsouNactenyVsechnySloupcePodleNichzSeRadi Then
      Me.NaplnitSerazenePoleDleDriveNactenychDat()
    Else
      Me.NaplnitSerazenePoleZDatabaze()
    End If
  End Sub
  'Umoznuje zjistit index hodnoty (ne unikatniho klice!) v serazenem poli
  'Tuto otazku lze rozlozit na 2 castri a to podle toho, kolik sloupcu se pri serazeni pouziva:
  '  -a) 1 sloupec lze vysvetlit a resit snadno
  '  -b) vice sloupcu se hur veysvetluje a hlavne je obtizne se v nich zorientovat, protoze se jedna vlastne o vyuziti stromu
  Public Function DatIndexVSerazenemPoli(ByVal aHodnotaPrvnihoRazenehoUdaje As String) As Integer
    'nenaplneni serazeni se nastavi na vsech mistech na Nothing
    If Me.mRazeneSloupcePopis Is Nothing Then Throw New Exception("Seznam není seřazen, metodu nelze volat.")
    ' Only the first sort column is searched. Its value in each sorted row sits right after the
    ' key values, at index mUnikatniKlicPocetHodnot.
    Dim lmPopSlRazenehoSl As CPopisDbHodnotySTabulkou = Me.mRazeneSloupcePopis.Item(0)
    'a) 1 razeny sloupec
    'priprava hledane hodnoty
    Dim lmHledanaHodnota As CDbHodnota = lmPopSlRazenehoSl.PopisHodnoty.DatDbHodnotuNaplnenou(aHodnotaPrvnihoRazenehoUdaje)
    'hledani
    Dim lmRet As Integer
    ' Only fixed strings and decimals can be searched; other column types throw.
    Select Case lmPopSlRazenehoSl.PopisHodnoty.TypHodnoty()
      Case enTypDbHodnoty.enTypDbHodnoty_StringFix
        lmRet = Me.DatIndexVSerazenemPoliDleTypuString(lmHledanaHodnota)
      Case enTypDbHodnoty.enTypDbHodnoty_Decimal
        lmRet = Me.DatIndexVSerazenemPoliDleTypuDecimal(lmHledanaHodnota)
      Case Else 'neprichazi v uvahu
        Throw New Exception("Chybně zvolený typ proměnné. Místo chyby: CPostupneNacitanySeznam.DatIndexVSerazenemPoli.")
    End Select

    Return lmRet
  End Function
  ''' <summary>
  ''' This linear scan relies on mRazeneSloupceData being sorted by this column. It returns the
  ''' first equal entry and gives up with -1 at the first entry that compares greater. Example:
  ''' values 1, 3, 5 searched for 4 stop at index 2 with -1.
  ''' </summary>
  Private Function DatIndexVSerazenemPoliDleTypuDecimal(ByVal aHledanaHodnota As CDbHodnota) As Integer
    Dim lmCmp As Integer
    Dim lmRet As Integer
    lmRet = 0
    For Each lmItem As CPoleDbHodnot In Me.mRazeneSloupceData
      lmCmp = lmItem.DatHodnotu(Me.mUnikatniKlicPocetHodnot).Porovnat(aHledanaHodnota)
      If lmCmp = 0 Then
        Return lmRet
      Else
        If lmCmp > 0 Then
          Return -1
        End If
      End If
      lmRet += 1
    Next
    Return -1
  End Function
  ''' <summary>
  ''' Unlike the decimal search, this scans every row without stopping early. It returns the first
  ''' row whose PorovnatSubstringUpper result is 0, or -1. The cast throws if the value at that
  ''' index is not a CDbHodnotaStringFix.
  ''' </summary>
  Private Function DatIndexVSerazenemPoliDleTypuString(ByVal aHledanaHodnota As CDbHodnota) As Integer
    Dim lmCmp As Integer
    Dim lmRet As Integer
    lmRet = 0
    For Each lmItem As CPoleDbHodnot In Me.mRazeneSloupceData
      'Poznamka: -20.10.2010
      'Pokud se zde cte hodnota v indexu na unikatnim klici, pak operace muze byt nahrazena PorovnatSubstringUpperLower(CInt(aHladina))
      lmCmp = CType(lmItem.DatHodnotu(Me.mUnikatniKlicPocetHodnot), CDbHodnotaStringFix).PorovnatSubstringUpper(aHledanaHodnota)
      If lmCmp = 0 Then Return lmRet
      lmRet += 1
    Next
    Return -1
  End Function
  'metoda umoznuje postupne cist udaje (hodnoty typu T) v tom poradi jak jsou jiz serazeny, 
  '   - vracene objekty (typu T) jsou zaplneny pouze jednou hodnotou a to unikatnim klicem. Udaje jsou dopnovany volani Dotaz1
  Public Function DatItem(ByVal aIndex As Integer) As T
    ' When a sort is set, aIndex is a position in sort order; otherwise it is a position in
    ' mSezHodnot, which is in unique key order. Sorted rows carry only key and sort values. The
    ' key is therefore taken from the sorted row and looked up in mSezHodnot by binary search to
    ' reach the cached or lazily loaded record.
    Dim lmVlastniKlic As CPoleDbHodnot
    Dim lmIndexVlastnihoKliceZPole_mSezHodnot As Integer

    'kontrola zda
    If Not Me.mRazeneSloupcePopis Is Nothing Then
      If Me.mRazeneSloupcePopis.Count > 0 Then
        'v serazenem poli je index na vlastni klic
        lmVlastniKlic = Me.DatHodnotyUnikatnihoVlastnihoKliceZPole_mRazeneSloupceData(aIndex)
        lmIndexVlastnihoKliceZPole_mSezHodnot = Me.DatIndexVlastnihoKliceZPole_mSezHodnot(lmVlastniKlic, 0, Me.mSezHodnot.Count - 1)
        Return Me.DatUplneNaplnenyZaznamZPole_mSezHodnot(lmIndexVlastnihoKliceZPole_mSezHodnot)
      End If
    End If 'Not Me.mRazeneSloupcePopis Is Nothing
    'neserazena data 
    Return Me.DatUplneNaplnenyZaznamZPole_mSezHodnot(aIndex)
  End Function
  'vraci pocet prvku v seznamu
  Public Function Count() As Integer
    ' Counts all keys loaded at start and does not depend on sorting.
    Me.KontrolaZdaProbehloPocatecniNaplneniVlastnichKlicu()
    Return Me.mSezHodnot.Count
  End Function
  'Vraci True, pokud jestli je jiz znám celý sloupec. v techto typech seznamu je to zejmena sloupec(e) podle kterych je serazen
  Private Function UVsechZaznamuBylyNactenyVsechnyUdaje() As Boolean
    Return (Me.mPocetZaznamuUNichzBylyNactenyVsechnyHodnoty >= Me.mSezHodnot.Count)
  End Function
  Private Sub KontrolaZdaProbehloNacteniKlicu()
    If Me.mSezHodnot Is Nothing Then Throw New Exception("Nebyla dosud volana metoda 'PocatecniNaplneniVlastnichKlicu'.")
  End Sub
#End Region '<== Verejne metody - zajistuji interface k serazenym polozkam.

#Region "Podpurne metody"
  Private Sub NaplnitSerazenePoleDleDriveNactenychDat()
    Throw New Exception()
  End Sub
  'Pokud poradi sloupce u kterych je umozneno pohodlne ctneni, pak je tento udaj nacten v pozadovany cas
  Private Sub NaplnitSerazenePoleZDatabaze()
    If Me.mRazeneSloupcePopis Is Nothing Then Throw New Exception("Me.mRazeneSloupcePopis Is Nothing")
    Dim lmPocLiUnikKlic As Integer = Me.mUnikatniKlicPopis.Count
    'a) popis sloupcu vcetne razenych a jejich nacitani ve spravnem poradi - viz pole serazene podle technicek, takze serazene specifickym zpusobem
    Dim lmPopisRazenychSloupcu As CPolePopisuDbHodnotSTabulkou = Me.DatPopisRazenychSloupcuVcetneKlice
    'b) 
    Dim lmSel As String = "SELECT " & lmPopisRazenychSloupcu.DatNazvyVsechSloupcuOddeleneCarkou & " FROM " & Me.mDefinicePNS.DatPopisTabulky.Item(Me.mDbServer)
    Dim lmWh As String = Me.mDefinicePNS.DatPopisTabulky.DatSqlPodminkuProJoin(Me.mDbServer)
    Dim lmPomWh As String
    Dim lmSql As String
    ' Without a composite condition, the join condition and the simple condition are joined with
    ' AND. WHERE is added only when the result is not empty.
    If Me.mDefinicePNS.DatPopisTabulky.SqlPodminkaSlozena Is Nothing Then
      lmPomWh = lmWh
      If Trim(Me.mDefinicePNS.DatPopisTabulky.SqlPodminkaJednoducha).Length > 0 Then lmPomWh = SpolFce.SpojitSqlPodminky(lmPomWh, "(" & Me.mDefinicePNS.DatPopisTabulky.SqlPodminkaJednoducha & ")", SpolFce.enOperatorSqlDotazu.enOperatorSqlDotazu_AND)
      lmSql = lmSel
      If lmPomWh.Length > 0 Then lmSql &= " WHERE (" & lmPomWh & ")"
    Else
      ' With a composite condition, each branch repeats the same SELECT and ANDs the join
      ' condition to its own condition. The branches are joined with
      ' MnozinovyOperatorProSqlDotaz. The second branch is skipped when Podminka2 is blank, and
      ' the third when VytvorPodminkuProPodrozvahu returns an empty string.
      Dim lmDotaz1 As String
      Dim lmDotaz2 As String
      Dim lmDotaz3 As String
      lmPomWh = lmWh
      lmPomWh = SpolFce.SpojitSqlPodminky(lmPomWh, Me.mDefinicePNS.DatPopisTabulky.SqlPodminkaSlozena.Podminka1, SpolFce.enOperatorSqlDotazu.enOperatorSqlDotazu_AND)
      lmDotaz1 = lmSel & " WHERE (" & lmPomWh & ")"
      lmDotaz2 = String.Empty
      If Me.mDefinicePNS.DatPopisTabulky.SqlPodminkaSlozena.Podminka2.Trim.Length > 0 Then
        lmPomWh = lmWh
        lmPomWh = SpolFce.SpojitSqlPodminky(lmPomWh, Me.mDefinicePNS.DatPopisTabulky.SqlPodminkaSlozena.Podminka2, SpolFce.enOperatorSqlDotazu.enOperatorSqlDotazu_AND)
        lmDotaz2 = lmSel & " WHERE (" & lmPomWh & ")"
      End If
      lmDotaz3 = Me.VytvorPodminkuProPodrozvahu(Me.mDefinicePNS.DatPopisTabulky.SqlPodminkaSlozena)
      ' A set operator needs every branch to return the same number of columns. The third
      ' branch's select list must therefore line up with the key and sort columns of lmSel.
      lmSql = "(" & lmDotaz1 & ") "
      If lmDotaz2.Trim.Length > 0 Then
        lmSql &= Me.mDefinicePNS.DatPopisTabulky.SqlPodminkaSlozena.MnozinovyOperatorProSqlDotaz
        lmSql &= " (" & lmDotaz2 & ")"
      End If
      If lmDotaz3.Trim.Length > 0 Then
        lmSql &= Me.mDefinicePNS.DatPopisTabulky.SqlPodminkaSlozena.MnozinovyOperatorProSqlDotaz
        lmSql &= "(" & lmDotaz3 & ")"
      End If
    End If
    Using lmReader As IDataReader = Me.mDbServer.ProvestSqlDotaz(lmSql)
      'objekt razeneho pole
      Me.mRazeneSloupceData = New List(Of CPoleDbHodnot)
      Dim lmTyDb As CDbServer.enTypDatabaze = Me.mDbServer.DatTypDatabaze
      Dim lmItem As CPoleDbHodnot
      While lmReader.Read
        ' Each array is built in lmPopisRazenychSloupcu order: key values first, then sort values.
        lmItem = lmPopisRazenychSloupcu.DatNovePoleHodnot_NaplnitDleDataReaderu(lmReader, lmTyDb)
        Me.mRazeneSloupceData.Add(lmItem)
      End While
    End Using
    'Vytvoreni comparetoru pro razena data a razeni
    Dim lmCom As New CPoleDbHodnotComparer
    Dim lmPocLiKl As Integer = lmPocLiUnikKlic
    Dim lmPomPDbHo As CPopisDbHodnoty
    For Each lmItem4 As CPopisDbHodnotySTabulkou In Me.mRazeneSloupcePopis
      lmPomPDbHo = lmItem4.PopisHodnoty.DatKlon
      lmPomPDbHo.DataInt = lmPocLiKl
      lmCom.AddUdajProRazeni(lmPomPDbHo)
      lmPocLiKl += 1
    Next
    ' List.Sort is not stable, so rows with equal sort values have no defined relative order.
    Me.mRazeneSloupceData.Sort(lmCom)
  End Sub

  'Metoda vraci informaci o tom, zda v databazi je pole upravene a tudiz se budou dat precist nad ramec toho, cim by se rizenil obycejny SELECT dle
  'vybraneho unikatniho klice. V techto typech seznamu je to zejmena ta tabulka, ktera je razena. Pokud by byl nejaky jiny sloupec, tak je nacitana stejne,
  'ale jeji hodnoty se nacitaji postupne podle toho jak postupujeme v serazenem poli a selecty se provadeji opakovane.
  Private Function JsouNactenyVsechnySloupcePodleNichzSeRadi() As Boolean
    Return False
  End Function

  Private Sub PridatSloupecDoSeznamuZcelaNactenych(ByVal aPopis As CPopisDbHodnoty)
    Throw New Exception()
  End Sub

  ''' <summary>
  ''' Copies the first mUnikatniKlicPocetHodnot values of a sorted row, which are the key values,
  ''' into a key-only array in mUnikatniKlicPopis order. This is the layout the comparer of
  ''' DatComparerProHledaniDleVlastnihoUnikatnihoKlice expects.
  ''' </summary>
  Private Function DatHodnotyUnikatnihoVlastnihoKliceZPole_mRazeneSloupceData(ByVal aIndex As Integer) As CPoleDbHodnot
    Dim lmRazenePole As CPoleDbHodnot = Me.mRazeneSloupceData.Item(aIndex)
    Dim lmRetPole As New CPoleDbHodnot(Me.mUnikatniKlicPocetHodnot)
    Dim lmI As Int16
    lmI = 0
    For Each lmItem As CPopisDbHodnotySTabulkou In Me.mUnikatniKlicPopis
      lmRetPole.Add(lmRazenePole.DatHodnotu(lmI))
      lmI += 1
    Next
    Return lmRetPole
  End Function
  ''' <summary>
  ''' Rows in mSezHodnot hold every column, so key values are read at their DataInt position in
  ''' the full row. They are packed into the same key-only layout as above.
  ''' </summary>
  Private Function DatHodnotyUnikatnihoVlastnihoKliceZPole_mSezHodnot(ByVal aIndex As Integer) As CPoleDbHodnot
    Dim lmRetPole As New CPoleDbHodnot(Me.mUnikatniKlicPocetHodnot)
    Dim lmRadekRaw As CRadekPostupneNacitanehoSeznamu
    lmRadekRaw = Me.mSezHodnot.Item(aIndex)
    For Each lmItem As CPopisDbHodnotySTabulkou In Me.mUnikatniKlicPopis
      lmRetPole.Add(lmRadekRaw.PoleHodnot.DatHodnotu(CType(lmItem.PopisHodnoty.DataInt, Int16)))
    Next
    Return lmRetPole
  End Function
  ''' <summary>
  ''' Binary search over mSezHodnot, which PocatecniNaplneniVlastnichKlicu sorted by the same key
  ''' columns in the same order, so both comparers agree. Ranges where maxIndex - minIndex is
  ''' below 5, at most 5 entries, are scanned linearly. Example: range 0..99 probes 49 first. An
  ''' absent key throws instead of returning -1.
  ''' </summary>
  Private Function DatIndexVlastnihoKliceZPole_mSezHodnot(ByVal aHledanyKlic As CPoleDbHodnot, ByVal minIndex As Integer, ByVal maxIndex As Integer) As Integer
    Dim lmKlicNaPozici As CPoleDbHodnot
    Dim lmComparer As CPoleDbHodnotComparer = Me.DatComparerProHledaniDleVlastnihoUnikatnihoKlice
    Dim lmCmp As Integer
    '-22.09.2012
    If maxIndex - minIndex >= 5 Then
      Dim lmPom As Integer = (maxIndex + minIndex) \ 2
      lmKlicNaPozici = Me.DatHodnotyUnikatnihoVlastnihoKliceZPole_mSezHodnot(lmPom)
      lmCmp = lmComparer.Compare(lmKlicNaPozici, aHledanyKlic)
      If lmCmp < 0 Then
        Return Me.DatIndexVlastnihoKliceZPole_mSezHodnot(aHledanyKlic, lmPom + 1, maxIndex)
      ElseIf lmCmp > 0 Then
        Return Me.DatIndexVlastnihoKliceZPole_mSezHodnot(aHledanyKlic, minIndex, lmPom - 1)
      ElseIf lmCmp = 0 Then
        Return lmPom
      End If
    Else 'maxIndex - minIndex < 5
      For I1 As Integer = minIndex To maxIndex
        lmKlicNaPozici = Me.DatHodnotyUnikatnihoVlastnihoKliceZPole_mSezHodnot(I1)
        lmCmp = lmComparer.Compare(lmKlicNaPozici, aHledanyKlic)
        If lmCmp = 0 Then
          Return I1
        End If 'lmCmp = 0
      Next
      've vybranem rozsahu nebyl hledany klic nalezen
      Throw New Exception("Klic nenalezen.")
    End If 'maxIndex - minIndex >= 5
  End Function
  ''' <summary>
  ''' Loads the full record at most once per row with a SELECT of all columns, filtered by every
  ''' key column and the join condition. Only the first returned row is used, and no row throws.
  ''' The array is replaced by the full row, and the T object is created by the definition and
  ''' filled from per-table values. Later calls return that cached object.
  ''' </summary>
  Private Function DatUplneNaplnenyZaznamZPole_mSezHodnot(ByVal aIndex As Integer) As T
    Dim lmRadekRaw As CRadekPostupneNacitanehoSeznamu
    lmRadekRaw = Me.mSezHodnot.Item(aIndex)
    'ma jiz uplne naplneny radek?
    If Not lmRadekRaw.VsechnyUdajeZaznamuNaplneny Then
      'neni
      'vytvoreni dotazu
      'a) podminka podle unikatniho klice
      Dim lmPod As String = ""
      For Each lmItem As CPopisDbHodnotySTabulkou In Me.mUnikatniKlicPopis
        ' DataInt is the key column's position in the full row, where
        ' PocatecniNaplneniVlastnichKlicu stored the value.
        Dim lmHodnotaKlice As CDbHodnota = lmRadekRaw.PoleHodnot.DatHodnotu(lmItem.PopisHodnoty.DataInt)
        If lmPod.Length > 0 Then lmPod &= " AND "
        lmPod &= "(" & lmItem.PopisHodnoty.NazSloupceVDatabazi & "=" & lmHodnotaKlice.DatHodnotuProSqlDotaz(Me.mDbServer, lmItem.PopisHodnoty) & ")"
      Next
      Dim lmTmpPom As String = Me.mDefinicePNS.DatPopisTabulky.DatSqlPodminkuProJoin(Me.mDbServer)
      If lmTmpPom.Length > 0 Then lmPod &= " AND (" & lmTmpPom & ")"
      Dim lmSel As String
      lmSel = "SELECT " & Me.mSezHodnotPopis.DatNazvyVsechSloupcuOddeleneCarkou & " FROM " & Me.mDefinicePNS.DatPopisTabulky.Item(Me.mDbServer) & " WHERE " & lmPod
      Dim lmTyDb As CDbServer.enTypDatabaze = Me.mDbServer.DatTypDatabaze()
      Using lmRead As IDataReader = Me.mDbServer.ProvestSqlDotaz(lmSel)
        If Not lmRead.Read Then Throw New Exception("Nenalezen zaznam v databazi podle unikatniho klice (" & lmPod & ").")
        lmRadekRaw.PoleHodnot = Me.mSezHodnotPopis.DatNovePoleHodnot_NaplnitDleDataReaderu(lmRead, Me.mDbServer.DatTypDatabaze())
      End Using
      lmRadekRaw.VsechnyUdajeZaznamuNaplneny = True
      '-16.09.2012
      Dim lmPom As CPoleDbHodnotRozsireneSez = Me.mDefinicePNS.DatPopisTabulky.DatPoleHodnotProJednotliveTabulky(lmRadekRaw.PoleHodnot)
      lmRadekRaw.ObjPN = Me.mDefinicePNS.DatNovyObjektPostupneNacitanehoSeznamu
      ' Checked before filling, so a wrong definition fails with a readable message rather than
      ' an invalid cast on return.
      If Not TypeOf (lmRadekRaw.ObjPN) Is T Then Throw New Exception("Chybna definice postupne nacitaneho seznamu. '" & "DatNovyObjektPostupneNacitanehoSeznamu" & "' vraci jiny typ nez '" & GetType(T).ToString() & "'")
      lmRadekRaw.ObjPN.NaplnitSePodleSeznamuPoliHodnot(lmPom)
    End If
    Return CType(lmRadekRaw.ObjPN, T)
  End Function
  'Zajistuje interface pro test, zda pred volaty jinych metod byla zavolana metoda PocatecniNaplneniVlastnichKlicu
  Private Sub KontrolaZdaProbehloPocatecniNaplneniVlastnichKlicu()
    If Me.mSezHodnot Is Nothing Then
      Throw New Exception("Nebyla dosud volana metoda 'PocatecniNaplneniVlastnichKlicu'. (Me.mSezHodnot Is Nothing).")
    End If
  End Sub


  ''' <summary>
  ''' Builds one key-only SELECT branch. The condition is trimmed, bracketed and ANDed with the
  ''' join condition; when both are empty, no WHERE is written. Key columns are qualified by the
  ''' main table name and listed in mUnikatniKlicPopis order, because
  ''' PocatecniNaplneniVlastnichKlicu reads them by ordinal.
  ''' </summary>
  Private Function PocatecniNaplneniVlastnichKlicu_DatSqlDotaz(ByVal aSqlPodminka As String) As String
    'Orez mezer
    aSqlPodminka = Trim(aSqlPodminka)
    Dim psPodminka As String = ""
    If aSqlPodminka.Length > 0 Then psPodminka &= "(" & aSqlPodminka & ")"

    Dim lmTmpPom As String = Me.mDefinicePNS.DatPopisTabulky.DatSqlPodminkuProJoin(Me.mDbServer)
    If lmTmpPom.Length > 0 Then
      If psPodminka.Length > 0 Then psPodminka &= " AND "
      psPodminka &= "(" & lmTmpPom & ")"
    End If
    '3. zakladni sloupce 
    'unikatni klic
    Dim psSloupce As String = ""
    For Each lmItem As CPopisDbHodnotySTabulkou In Me.mUnikatniKlicPopis
      If psSloupce.Length > 0 Then psSloupce &= ","
      psSloupce &= Me.mDefinicePNS.DatPopisTabulky.PolePopisuHlavniTabulky.DatNazevTabulky & "." & lmItem.PopisHodnoty.NazSloupceVDatabazi
    Next
    Dim lmSql As String = "SELECT " & psSloupce & " FROM " & Me.mDefinicePNS.DatPopisTabulky.Item(Me.mDbServer)
    If psPodminka.Length > 0 Then lmSql &= " WHERE (" & psPodminka & ")"
    Return lmSql
  End Function
  ''' <summary>
  ''' For a composite condition, branch one is always built. Branch two is built only when
  ''' Podminka2 is not blank, and a third only when Podminka3Select, Podminka3From and
  ''' Podminka3Where are all non-blank. The third branch must return the key columns in the same
  ''' order as the others.
  ''' </summary>
  Private Function PocatecniNaplneniVlastnichKlicu_DatSqlDotaz() As String
    Dim lmSql As String = String.Empty
    If Not Me.mDefinicePNS.DatPopisTabulky.SqlPodminkaSlozena Is Nothing Then
      Dim lmPodm3 As String = String.Empty
      If Me.mDefinicePNS.DatPopisTabulky.SqlPodminkaSlozena.Podminka3Select.Trim.Length > 0 And _
         Me.mDefinicePNS.DatPopisTabulky.SqlPodminkaSlozena.Podminka3From.Trim.Length > 0 And _
         Me.mDefinicePNS.DatPopisTabulky.SqlPodminkaSlozena.Podminka3Where.Trim.Length > 0 Then
        lmPodm3 = "SELECT " & Me.mDefinicePNS.DatPopisTabulky.SqlPodminkaSlozena.Podminka3Select
        lmPodm3 &= " FROM " & Me.mDefinicePNS.DatPopisTabulky.SqlPodminkaSlozena.Podminka3From
        lmPodm3 &= " WHERE " & Me.mDefinicePNS.DatPopisTabulky.SqlPodminkaSlozena.Podminka3Where
      End If
      If Me.mDefinicePNS.DatPopisTabulky.SqlPodminkaSlozena Is Nothing Then
        Return Me.PocatecniNaplneniVlastnichKlicu_DatSqlDotaz(Me.mDefinicePNS.DatPopisTabulky.SqlPodminkaJednoducha)
      End If
      '----
      lmSql = "("
      lmSql &= Me.PocatecniNaplneniVlastnichKlicu_DatSqlDotaz(Me.mDefinicePNS.DatPopisTabulky.SqlPodminkaSlozena.Podminka1)
      lmSql &= ") "
      If Me.mDefinicePNS.DatPopisTabulky.SqlPodminkaSlozena.Podminka2.Trim.Length > 0 Then
        lmSql &= Me.mDefinicePNS.DatPopisTabulky.SqlPodminkaSlozena.MnozinovyOperatorProSqlDotaz
        lmSql &= " ("
        lmSql &= Me.PocatecniNaplneniVlastnichKlicu_DatSqlDotaz(Me.mDefinicePNS.DatPopisTabulky.SqlPodminkaSlozena.Podminka2)
        lmSql &= ")"
      End If
      '----
      If lmPodm3.Trim.Length > 0 Then
        lmSql &= Me.mDefinicePNS.DatPopisTabulky.SqlPodminkaSlozena.MnozinovyOperatorProSqlDotaz
        lmSql &= " ("
        lmSql &= lmPodm3
        lmSql &= ")"
      End If
    Else
      'podminka jednoducha
      Dim lmNZev As String = Me.mDefinicePNS.DatPopisTabulky.PolePopisuHlavniTabulky.DatNazevTabulky
      Dim lmSqlPod As String = Me.mDefinicePNS.DatPopisTabulky.Item(Me.mDbServer)
      Dim lmPodminkaJoin As String = Me.mDefinicePNS.DatPopisTabulky.DatSqlPodminkuProJoin(Me.mDbServer)
      Dim lmUniKli As String = Me.mDefinicePNS.DatPopisTabulky.PolePopisuHlavniTabulky.DatNazvySloupcuUnikatnihoKlice(False)
      Dim lmPodminka As String = Trim(Me.mDefinicePNS.DatPopisTabulky.SqlPodminkaJednoducha)
      If lmPodminka.Length > 0 Then lmPodminka = "(" & lmPodminka & ")"
      lmPodminka = SpolFce.SpojitSqlPodminky(lmPodminka, lmPodminkaJoin, SpolFce.enOperatorSqlDotazu.enOperatorSqlDotazu_AND)
      lmSql = "SELECT " & lmUniKli & " FROM " & lmSqlPod
      If lmPodminka.Length > 0 Then lmSql &= " WHERE " & lmPodminka
    End If 'Not Me.mDefinicePNS.DatPopisTabulky.SqlPodminkaSlozena Is Nothing
    Return lmSql
  End Function
#End Region '<== Podpurne metody

#Region "PUBLIC2"
  'Slouzi ctenim dat z databaze k inicializaci dat, ktera jsou pouzivana v pripade, kdy se potrebuje poradi radku zmenit (sort) nebo chceme z
  'efektivniho duvodu se neptat na stav databaze. Tato data se nazvaji jako serazena.  
  'Pri teto metode se nevraceji konrektni hodnoty, pouze se ptmo seradi podle zadaneho unikatniho klice a podle zvoleneho razeni, tak jak
  'se je potreba dobrat. Ma to svoje kouzlo, protoze se nemusime rozhodovat, zda potrebujeme cist rozsah dat, ale tuto otazku si rozhodneme
  'jen podle toho, do seraceneho pole sechtime cist stromove zdola nebo shora nebo do nejake jine cizi struktury.
  Public Sub PocatecniNaplneniVlastnichKlicu()
    ' May run only once; a second call throws. Every other member indexes into the key list
    ' built here.
    If Not Me.mSezHodnot Is Nothing Then Throw New Exception("Metoda 'PocatecniNaplneniVlastnichKlicu' nemuze byt volana opakovane.")
    Dim lmSql As String = Me.PocatecniNaplneniVlastnichKlicu_DatSqlDotaz
    Dim lmPomItem As CRadekPostupneNacitanehoSeznamu
    '----
    Dim lmTyDb As CDbServer.enTypDatabaze = Me.mDbServer.DatTypDatabaze()
    Using lmReader As IDataReader = Me.mDbServer.ProvestSqlDotaz(lmSql)
      Me.mSezHodnot = New List(Of CRadekPostupneNacitanehoSeznamu)

      While lmReader.Read
        lmPomItem = New CRadekPostupneNacitanehoSeznamu
        ' Each row gets a full-size array, but only the key slots are filled: the value at reader
        ' ordinal n goes to that key column's DataInt slot. Example: a first key column at row
        ' position 4 is read from ordinal 0 into slot 4. The rest is loaded later by
        ' DatUplneNaplnenyZaznamZPole_mSezHodnot.
        lmPomItem.PoleHodnot = Me.mDefinicePNS.DatPopisTabulky.DatPopisSloupcuZeVsechTabulek.DatNovePoleDbHodnot
        Dim lmIndexVeCteni As Int16 = 0
        Dim lmIndexVPoli As Integer
        For Each lmItem As CPopisDbHodnotySTabulkou In Me.mUnikatniKlicPopis
          lmIndexVPoli = lmItem.PopisHodnoty.DataInt
          lmPomItem.PoleHodnot.DatHodnotu(lmIndexVPoli).NaplnitSeZDataReaderu(lmReader, lmIndexVeCteni, lmTyDb, lmItem.PopisHodnoty)
          lmIndexVeCteni += 1
        Next
        Me.mSezHodnot.Add(lmPomItem)
      End While
    End Using
    '23.2.2011
    'Vytvoreni comparetoru pro razena data a razeni
    Dim lmCom As New CPoleDbHodnotComparer
    For Each lmItem4 As CPopisDbHodnotySTabulkou In Me.mUnikatniKlicPopis
      lmCom.AddUdajProRazeni(lmItem4.PopisHodnoty)
    Next
    'Razeni dosavadniho seznamu
    Me.mSezHodnot.Sort(New CRadekPostupneNacitanehoSeznamuComparer(lmCom))
    '------------------------------------------------------------------------
    'Nastaveni pole popisu jiz znamych sloupcu
    'a) vytvoreni
    Me.mSloupceZcelaNactene = New List(Of CPopisDbHodnotySTabulkou)
    'b) naplneni, neboh pri prvnin nacteni jsou sloupce zcela znamy
    For Each lmItem3 As CPopisDbHodnotySTabulkou In Me.mUnikatniKlicPopis
      Me.mSloupceZcelaNactene.Add(lmItem3)
    Next

    '21.2.2011.
    'za ucelem vyhybani se re-nacitani pole by u tohoto seznamu bylo vhodne zvazit, zda ma aktualni sloupec/e nejak primo zavisi na tabulce unikatniho klice. pokud ano,
    'pak by to slo timto zpusobem poresit, ze by vychazelo z tabulky, seradilo na klic, pak by se dalo serazeni i podle dalsiho sloupce z te stejne tabulky a pak by sechlo i dale.
    '-------------------------------------------------------------------------
  End Sub
#End Region '<== PUBLIC2
  'vytvori podminku pro podrozvahu/dluznika
  Private Function VytvorPodminkuProPodrozvahu(ByRef aPodminkaSlozena As CSqlPodminkaSlozena) As String
    ' A third branch is built only when Podminka3Select is not blank. It reads
    ' mRazeneSloupcePopis(0), so a sort must already be set; NaplnitSerazenePoleZDatabaze checks
    ' this before calling.
    If aPodminkaSlozena.Podminka3Select.Trim.Length > 0 Then
      Dim lmPopSl As List(Of CPopisDbHodnotySTabulkou) = Me.mRazeneSloupcePopis 'neresene slouicu :)
      '1.
      Dim lmSel As String = " SELECT " & aPodminkaSlozena.Podminka3Select
      Dim lmFm As String = " FROM " & aPodminkaSlozena.Podminka3From
      Dim lmWh As String = " WHERE " & aPodminkaSlozena.Podminka3Where
      '2.
      If lmPopSl(0).NazevTabulky = "poh_dluznik" Then
        lmSel &= ",poh_dluznik.jm_dluz"
        If Not lmFm.Contains("poh_dluznik") Then
          lmFm &= ",poh_dluznik"
          lmWh &= " AND (poh_pohl.dluznik = poh_dluznik.dluznik)"
        End If
      End If
      '3.
      'protoze v podrozvaze se nemuzou objevit jako oddelovaci sloupce spec_sym a var_sym, tak nejsou v handheldu
      If lmPopSl(0).PopisHodnoty.NazSloupceVDatabazi = "spec_sym" Then
        lmSel &= ",poh_pohl.spec_sym"
      End If
      If lmPopSl(0).PopisHodnoty.NazSloupceVDatabazi = "var_sym" Then
        lmSel &= ",poh_pohl.var_sym"
      End If
      Return lmSel & lmFm & lmWh
    End If
    Return String.Empty
  End Function
  Private Sub Inicializace()
    Me.mSezHodnot = Nothing
    Me.mSezHodnotPopis = Nothing
    Me.mUnikatniKlicPopis = Nothing
    Me.mSloupceZcelaNactene = Nothing
    Me.mRazeneSloupceData = Nothing
    Me.mRazeneSloupcePopis = Nothing
    Me.mPocetZaznamuUNichzBylyNactenyVsechnyHodnoty = 0
    Me.mDbServer = Nothing
    Me.mComparerVlastniUnikatniKlic = Nothing
    Me.mDefinicePNS = Nothing
  End Sub
  ''' <summary>
  ''' The main table description must be locked against changes and contain at least one unique
  ''' key part; otherwise construction throws.
  ''' </summary>
  Public Sub New(ByVal aDefinicePNS As IDefinicePostupneNacitanehoSeznamu, ByVal aDbServer As CDbServer)
    Me.Inicializace()
    If aDefinicePNS Is Nothing Then Throw New Exception("(aDefinicePNS  Is Nothing)")
    Me.mDefinicePNS = aDefinicePNS
    If Me.mDefinicePNS.DatPopisTabulky.PolePopisuHlavniTabulky.UzamcenoProtiZmenam = False Then Throw New Exception("'aT.DatPopisTabulky.PolePopisuHlavniTabulky' neni uzamcen proti zmenam.")
    If Me.mDefinicePNS.DatPopisTabulky.PolePopisuHlavniTabulky.DatSlozkyUnikatnihoKlice.Count <= 0 Then Throw New Exception("'aT.DatPopisTabulky.PolePopisuHlavniTabulky' neobsahuje unikatni klic.")
    Me.mSezHodnotPopis = Me.mDefinicePNS.DatPopisTabulky.DatPopisSloupcuZeVsechTabulek 'definice je uz prave tady na svem miste! ("jako sekundarni" ale je naopak to plazivejsi a myslim zasadnejsi...)

    '21.2.2011.
    Me.mUnikatniKlicPopis = New List(Of CPopisDbHodnotySTabulkou)
    For I1 As Integer = 0 To Me.mDefinicePNS.DatPopisTabulky.PolePopisuHlavniTabulky.DatPocetHodnot - 1
      'Pokud jsou techto vecic(Sl 3x castky), tak to udela hrozny zmatek
      'a) pole vytvorit v tride CPolePopisuDbHodnotSTabulkou
      'b) uprava kodu napriklad v CPostupneNacitanySeznam2 - metoda PocatecniNaplneniVlastnichKlicu 
      Dim lmPom As New CPopisDbHodnotySTabulkou(Me.mDefinicePNS.DatPopisTabulky.PolePopisuHlavniTabulky, I1)
      ' Only unique key parts are kept. Each is cloned, and its DataInt is set to I1, its
      ' position in the main table description, which later indexes the row value arrays.
      If TypeOf (lmPom.PopisHodnoty) Is CPopisDbHodnotySlozkaUnikatnihoKlice Then
        Dim lmPomPopisHod As CPopisDbHodnotySTabulkou = lmPom.DatKlon
        lmPomPopisHod.PopisHodnoty.DataInt = I1 'indexace do pole hodnot unikatního klíče
        Me.mUnikatniKlicPopis.Add(lmPomPopisHod)
      End If
    Next
    '22.09.2012
    Me.mUnikatniKlicPocetHodnot = CType(Me.mUnikatniKlicPopis.Count, Int16)
    '2.3.2011.
    If aDbServer Is Nothing Then Throw New Exception("(aDbServer Is Nothing)")
    Me.mDbServer = aDbServer
  End Sub
End Class
