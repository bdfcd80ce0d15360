' Matches payments and negative prescriptions against prescriptions up to a cutoff date, and wraps
' a single act record with its database persistence. CPohColSplatkaPredpisu.Naplnit first applies
' user-entered pairings, then turns negative prescriptions into credits, sorts the credits by date
' and spreads a running balance over the due prescriptions. Each pairing becomes a link record
' with an amount, a date and a mark for user-entered or automatic. The RozpustenaCastka totals on
' the shared CPohCastkaSDatumem items are updated in place, so later steps see only what is still
' open. CPohUkon keeps its values in a data object's field array and a database state that decides
' how UlozitSe writes it.
Imports Syvafen.Fenix.Com
Imports Syvafen.Fenix.Spol
Imports Syvafen.Fenix.Data

''' <summary>
''' List of link records between a prescription item (Predpis) and a paying item (Splatka). Naplnit
''' rebuilds the whole list.
''' </summary>
Public Class CPohColSplatkaPredpisu : Inherits System.Collections.Generic.List(Of CPohSplatkaPredpisu)
   Private mCol As Collection

   ''' <summary>
   ''' Returns the links in which the given item takes part, as seen from that item. Id and
   ''' TypObjektu must both match, because the id alone does not tell a prescription from a payment.
   ''' </summary>
   Public Function DatZaznamyDleSplatky(ByVal pSplatka As CPohCastkaSDatumem) _
               As CPohColSplatkaPredpisu
      If (pSplatka Is Nothing) Then Throw New ArgumentNullException("pSplatka")
      If (pSplatka.TypObjektu = CPohCastkaSDatumem.enCastkaSDatumem_TypObjektu.Neurcen) Then Throw New ArgumentException("Udaj 'pSplatka.TypObjektu' je Neurcen.")

      Dim Col As New CPohColSplatkaPredpisu
      For Each SplatkaPred As CPohSplatkaPredpisu In Me
         If (SplatkaPred.Splatka.Id = pSplatka.Id) Then
            If (SplatkaPred.Splatka.TypObjektu = pSplatka.TypObjektu) Then
               Col.Add(SplatkaPred)
            End If
         ElseIf (SplatkaPred.Splatka.Castka < 0) _
            And (SplatkaPred.Predpis.Id = pSplatka.Id) _
            AndAlso (SplatkaPred.Predpis.TypObjektu = pSplatka.TypObjektu) Then
            ' The item is the prescription side of a link whose paying side has a negative amount.
            ' It is returned as a copy with the amount sign flipped, so the stored record keeps
            ' its own sign. The first two conditions use And, so both of them are always
            ' evaluated.
            Dim Kopie As New CPohSplatkaPredpisu
            With SplatkaPred
               Kopie.Castka = .Castka * (-1)
               Kopie.DatumSplatky = .DatumSplatky
               Kopie.TypZaznamu = .TypZaznamu
               Kopie.Predpis = .Predpis
               Kopie.Splatka = .Splatka
               Kopie.DatumVytvoreniZaznamu = .DatumVytvoreniZaznamu
            End With
            Col.Add(Kopie)
         End If
      Next
      Return (Col)
   End Function

   ''' <summary>
   ''' Matches on Predpis.Id only, with no TypObjektu check. A Nothing argument fails with
   ''' NullReferenceException when the first record is read.
   ''' </summary>
   Public Function DatZaznamyDlePredpisu(ByVal Predpis As CPredpis) As CPohColSplatkaPredpisu
      Dim Col As CPohColSplatkaPredpisu
      Dim SplatkaPredpis As CPohSplatkaPredpisu

      Col = New CPohColSplatkaPredpisu
      For Each SplatkaPredpis In Me
         If (SplatkaPredpis.Predpis.Id = Predpis.Id) Then Col.Add(SplatkaPredpis)
      Next
      Return (Col)
   End Function

   Public Sub SeraditDleDatumuVzestupne()
      ' List.Sort is not stable, so records with equal dates may change their relative order.
      Me.Sort(New CPohColSplatkaPredpisu_ComparerDleDatumuVzestupne)
   End Sub

   ''' <summary>
   ''' Wraps every prescription with an amount of zero or more, zero included, as a PredpisBezny
   ''' item with priority 0. Negative prescriptions are skipped.
   ''' </summary>
   Private Function DatSeznamNezapornychPredpisu(ByVal SezPredpisu As CPredpisSez) _
         As CPohColCastkaSDatumem
      Dim Col As CPohColCastkaSDatumem
      Dim Predpis As CPredpis

      Col = New CPohColCastkaSDatumem
      For Each Predpis In SezPredpisu
         If (Predpis.PredepsanaCastka >= 0) Then
            Dim ItemCol As New CPohCastkaSDatumem
            ItemCol.Castka = Predpis.PredepsanaCastka
            ItemCol.Datum = Predpis.dat_spl
            ItemCol.Id = Predpis.Id
            ItemCol.Priorita = 0
            ItemCol.TypObjektu = CPohCastkaSDatumem.enCastkaSDatumem_TypObjektu.PredpisBezny
            Col.Add(ItemCol)
         End If
      Next
      Return (Col)
   End Function

   ''' <summary>
   ''' Builds the credit side: negative prescriptions with their amount made positive, followed by
   ''' every payment as a Splatka item. Priority is left at its default here.
   ''' </summary>
   Private Function DatSeznamSplatekAZapornychPredpisu(ByVal SezPredpisu As CPredpisSez, _
                                                   ByVal SezSplatek As CPohSplatkaSez) _
               As CPohColCastkaSDatumem
      Dim Col As CPohColCastkaSDatumem
      Dim ItemCol As CPohCastkaSDatumem
      Dim Predpis As CPredpis
      Dim Splatka As CPohSplatka

      Col = New CPohColCastkaSDatumem
      For Each Predpis In SezPredpisu
         If (Predpis.PredepsanaCastka < 0) Then
            ItemCol = New CPohCastkaSDatumem
            ItemCol.Castka = -(Predpis.PredepsanaCastka)
            ItemCol.Datum = Predpis.dat_spl
            ItemCol.Id = Predpis.Id
            ItemCol.TypObjektu = CPohCastkaSDatumem.enCastkaSDatumem_TypObjektu.PredpisBezny
            Col.Add(ItemCol)
         End If
      Next
      For Each Splatka In SezSplatek
         ItemCol = New CPohCastkaSDatumem
         ItemCol.Castka = Splatka.zapl_cast
         ItemCol.Datum = Splatka.dat_spl
         ItemCol.Id = Splatka.id
         ItemCol.TypObjektu = CPohCastkaSDatumem.enCastkaSDatumem_TypObjektu.Splatka
         Col.Add(ItemCol)
      Next
      Return (Col)
   End Function

   ''' <summary>
   ''' Replaces the list with user-entered payment-to-prescription pairings. Both lookup lists must
   ''' already hold the items that each association refers to.
   ''' </summary>
   Private Sub NaplnitDleSeznamuAsSplatOcplat(ByVal SezAsSplatOcplat As CPohAsSplatOcplatSez, _
                                     ByVal SezPredpisu As CPohColCastkaSDatumem, _
                                     ByVal SezSplatek As CPohColCastkaSDatumem, _
                                     ByVal KeDni As Date)
      Me.Clear()
      For Each Asoc As CPohAsSplatOcplat In SezAsSplatOcplat
         Dim ItemPred As CPohCastkaSDatumem = SezPredpisu.DatItemDleId(Asoc.ocplat_id, True)
         Dim Predpis As CPredpis = ItemPred.Objekt
         Dim ItemSpl As CPohCastkaSDatumem = SezSplatek.DatItemDleId(Asoc.splatka_id, True)
         Dim Splatka As CPohSplatka = ItemSpl.Objekt

         ' The prescription is credited only when both dates fall on or before KeDni. The payment
         ' is credited as soon as its own date qualifies. Example: KeDni is end of March, the
         ' prescription is due in April and the payment is from March with 500 paired. The payment
         ' gets 500 more RozpustenaCastka, so that amount is not redistributed automatically. The
         ' prescription is left open and no record is made.
         If (Predpis.dat_spl <= KeDni) And (Splatka.dat_spl <= KeDni) Then
            ItemPred.RozpustenaCastka += Asoc.castka
         End If
         If (Splatka.dat_spl <= KeDni) Then
            ItemSpl.RozpustenaCastka += Asoc.castka
         End If
         If (Predpis.dat_spl <= KeDni) And (Splatka.dat_spl <= KeDni) Then
            Dim SplatkaPred As New CPohSplatkaPredpisu
            SplatkaPred.Castka = Asoc.castka
            SplatkaPred.DatumSplatky = Splatka.dat_spl
            SplatkaPred.TypZaznamu = CPohSplatkaPredpisu.enSplatkaPredpisu_TypZaznamu.ZapsanoUzivatelem
            SplatkaPred.Predpis = ItemPred
            SplatkaPred.Splatka = ItemSpl
            Me.Add(SplatkaPred)
         End If
      Next
   End Sub

   ''' <summary>
   ''' Appends, without clearing, the user-entered pairings of a positive prescription with a
   ''' negative one. It must run after NaplnitDleSeznamuAsSplatOcplat, which clears the list.
   ''' </summary>
   Private Sub PridatDleSeznamuAsOcplatOcplatUhrady(aSezAsOcplatOcplatUhrady As CPohAsOcplatOcplatUhradySez,
                                                    aSezPredpisu As CPohColCastkaSDatumem,
                                                    aKeDni As Date)
      For Each Asoc As CPohAsOcplatOcplatUhrady In aSezAsOcplatOcplatUhrady
         Dim ItemKladnyPred As CPohCastkaSDatumem = aSezPredpisu.DatItemDleId(Asoc.KladnyPredpisId, True)
         Dim KladnyPred As CPredpis = ItemKladnyPred.Objekt
         Dim ItemZapornyPred As CPohCastkaSDatumem = aSezPredpisu.DatItemDleId(Asoc.ZapornyPredpisId, True)
         Dim ZapornyPred As CPredpis = ItemZapornyPred.Objekt

         If (KladnyPred.dat_spl <= aKeDni) And (ZapornyPred.dat_spl <= aKeDni) Then
            ItemKladnyPred.RozpustenaCastka += Asoc.Castka
         End If
         If (ZapornyPred.dat_spl <= aKeDni) Then
            ' A pairing amount of zero or less is rejected with an exception.
            If (Asoc.Castka <= 0) Then
               Throw New Exception("(Asoc.Castka <= 0).")
            End If
            ' The amount is subtracted so that it keeps the negative side's sign. Naplnit later
            ' negates both Castka and RozpustenaCastka of every negative item, which turns this
            ' into a positive total.
            ItemZapornyPred.RozpustenaCastka -= Asoc.Castka
         End If
         If (KladnyPred.dat_spl <= aKeDni) And (ZapornyPred.dat_spl <= aKeDni) Then
            Dim SplatkaPred As New CPohSplatkaPredpisu
            SplatkaPred.Castka = Asoc.Castka
            ' The link uses the negative prescription's due date, and that prescription acts as
            ' the paying side.
            SplatkaPred.DatumSplatky = ZapornyPred.dat_spl
            SplatkaPred.TypZaznamu = CPohSplatkaPredpisu.enSplatkaPredpisu_TypZaznamu.ZapsanoUzivatelem
            SplatkaPred.Predpis = ItemKladnyPred
            SplatkaPred.Splatka = ItemZapornyPred
            Me.Add(SplatkaPred)
         End If
      Next
   End Sub

   ''' <summary>
   ''' Spreads a positive balance over the prescriptions in their current order. Each prescription
   ''' that is due and still open takes the smaller of its open amount and the remainder. Example: a
   ''' balance of 1000 against open amounts 600, 300 and 200 gives links of 600, 300 and 100, and
   ''' the balance ends at 0. Any unspent remainder stays in the caller's ByRef variable.
   ''' </summary>
   Private Sub RozpustitKladnyPreplatekNaPredpisy(ByRef CastkaPreplatku As Decimal, _
                                           ByVal RozpoustenaSplatka As CPohCastkaSDatumem, _
                                           ByRef SezNezapornychPredpisu As CPohColCastkaSDatumem, _
                                           ByVal KeDni As Date)
      If (CastkaPreplatku <= 0) Then Throw New ArgumentException("CPohColSplatkaPredpisu.RozpustitKladnyPreplatekNaPredpisy: (Preplatek <= 0).")

      For Each ItemPred As CPohCastkaSDatumem In SezNezapornychPredpisu
         If (ItemPred.Datum <= KeDni) _
                  AndAlso (ItemPred.NerozpustenaCastka > 0) Then
            Dim Castka As Decimal
            If (ItemPred.NerozpustenaCastka > CastkaPreplatku) Then
               Castka = CastkaPreplatku
            Else
               Castka = ItemPred.NerozpustenaCastka
            End If
            CastkaPreplatku -= Castka
            Dim SplatkaPredpis As New CPohSplatkaPredpisu
            SplatkaPredpis.Castka = Castka
            SplatkaPredpis.DatumSplatky = RozpoustenaSplatka.Datum
            SplatkaPredpis.TypZaznamu = CPohSplatkaPredpisu.enSplatkaPredpisu_TypZaznamu.VytvorenoAutomaticky
            SplatkaPredpis.Predpis = ItemPred
            SplatkaPredpis.Splatka = RozpoustenaSplatka
            Me.Add(SplatkaPredpis)
            ' Both sides of the link are credited by the same amount, so their open amounts stay
            ' consistent with the records.
            ItemPred.RozpustenaCastka += Castka
            RozpoustenaSplatka.RozpustenaCastka += Castka
            If (CastkaPreplatku <= 0) Then Exit For
         End If
      Next
   End Sub

   ''' <summary>
   ''' Handles a negative balance by undoing earlier allocations, walking the prescriptions from the
   ''' last one back. Only prescriptions with a positive RozpustenaCastka are touched.
   ''' </summary>
   Private Sub RozpustitZapornyPreplatekNaPredpisy(ByRef CastkaPreplatku As Decimal, _
                                            ByVal RozpoustenaSplatka As CPohCastkaSDatumem, _
                                            ByRef SezNezapornychPredpisu As CPohColCastkaSDatumem, _
                                            ByVal KeDni As Date)
      If (CastkaPreplatku >= 0) Then Throw New ArgumentException("CPohColSplatkaPredpisu.RozpustitZapornyPreplatekNaPredpisy: (Preplatek >= 0).")

      For I As Integer = (SezNezapornychPredpisu.Count - 1) To 0 Step -1
         Dim ItemPred As CPohCastkaSDatumem = SezNezapornychPredpisu(I)
         If (ItemPred.Datum <= KeDni) _
                  AndAlso (ItemPred.RozpustenaCastka > 0) Then
            Dim Castka As Decimal
            ' Castka is negative here: the whole remaining balance, or minus the prescription's
            ' resolved amount if that is smaller. Example: a balance of -250 with resolved amounts
            ' 400 and 100 (the last one) gives -100 and then -150. The balance becomes 0 and the
            ' loop stops.
            If (ItemPred.RozpustenaCastka > System.Math.Abs(CastkaPreplatku)) Then
               Castka = CastkaPreplatku
            Else
               Castka = -ItemPred.RozpustenaCastka
            End If
            ' Subtracting a negative amount moves the balance toward zero. The added negative link
            ' amounts lower both items' RozpustenaCastka.
            CastkaPreplatku -= Castka
            Dim SplatkaPredpis As New CPohSplatkaPredpisu
            SplatkaPredpis.Castka = Castka
            SplatkaPredpis.DatumSplatky = RozpoustenaSplatka.Datum
            SplatkaPredpis.TypZaznamu = CPohSplatkaPredpisu.enSplatkaPredpisu_TypZaznamu.VytvorenoAutomaticky
            SplatkaPredpis.Predpis = ItemPred
            SplatkaPredpis.Splatka = RozpoustenaSplatka
            Me.Add(SplatkaPredpis)
            ItemPred.RozpustenaCastka += Castka
            RozpoustenaSplatka.RozpustenaCastka += Castka
            If (CastkaPreplatku >= 0) Then Exit For
         End If
      Next
   End Sub

   ''' <summary>
   ''' Rebuilds the links as of KeDni. With the default cutoff, nearly every dated item counts.
   ''' </summary>
   Public Sub Naplnit(ByVal SezAsSplatOcplat As CPohAsSplatOcplatSez, _
                      ByVal SezPredpisu As CPredpisSez, _
                      ByVal SezSplatek As CPohSplatkaSez, _
                      ByVal SezAsOcplatOcplatUhrady As CPohAsOcplatOcplatUhradySez, _
                      Optional ByVal KeDni As Date = #12/31/2100#)
      Dim SezCListPredpisy As New CPohColCastkaSDatumem
      SezCListPredpisy.NaplnitSeZeSeznamuPredpisu(SezPredpisu)
      Dim SezCListSplatky As New CPohColCastkaSDatumem
      SezCListSplatky.NaplnitSeZeSeznamuSplatek(SezSplatek)
      ' User-entered pairings go first, so the automatic distribution below works only with what
      ' they leave open.
      NaplnitDleSeznamuAsSplatOcplat(SezAsSplatOcplat, SezCListPredpisy, SezCListSplatky, KeDni)
      PridatDleSeznamuAsOcplatOcplatUhrady(SezAsOcplatOcplatUhrady, SezCListPredpisy, KeDni)

      ' Negative prescriptions are split off only after the pairings have been applied, because
      ' those pairings look them up in SezCListPredpisy. Each negative prescription then gets both
      ' values negated and joins the credits.
      Dim ColCListPred As New CPohColCastkaSDatumem
      For Each ItemPred As CPohCastkaSDatumem In SezCListPredpisy
         If (ItemPred.Castka >= 0) Then
            ColCListPred.Add(ItemPred)
         Else
            ItemPred.Castka = -(ItemPred.Castka)
            ItemPred.RozpustenaCastka = -(ItemPred.RozpustenaCastka)
            SezCListSplatky.Add(ItemPred)
         End If
      Next
      ' Credits are processed oldest first, so earlier money settles prescriptions first.
      SezCListSplatky.SeraditDleDatumuVzestupne()

      ' A running balance carried across credits. A remainder that a credit could not place is
      ' recorded against the next credit that distributes it, not against the credit it came from.
      Dim PreplatekKRozpusteni As Decimal = 0
      For Each ItemSplatka As CPohCastkaSDatumem In SezCListSplatky
         If (ItemSplatka.Datum <= KeDni) Then
            ' A credit's open amount can be negative, for example from a negative payment. That
            ' lowers the balance and can trigger the reverse path.
            PreplatekKRozpusteni += ItemSplatka.NerozpustenaCastka
            ' The prescriptions are reordered using the current credit's date before every
            ' distribution, so the order depends on which credit is being spread.
            ColCListPred.Seradit_ZacatekDlePriorityADatumu_KonecDleDatumu(ItemSplatka.Datum)
            If (PreplatekKRozpusteni > 0) Then
               RozpustitKladnyPreplatekNaPredpisy(PreplatekKRozpusteni, ItemSplatka, ColCListPred, KeDni)
            ElseIf (PreplatekKRozpusteni = 0) Then
               ' Nic
            ElseIf (PreplatekKRozpusteni < 0) Then
               RozpustitZapornyPreplatekNaPredpisy(PreplatekKRozpusteni, ItemSplatka, ColCListPred, KeDni)
            End If
         End If
      Next
   End Sub

End Class

''' <summary>
''' A single act record. Its values live in a lazily created data object, and mDbStav tells the save
''' call whether to insert, update or delete.
''' </summary>
Public Class CPohUkon
	Private mDataObj As Data.CPohUkonData = Nothing
	Private mDbStav As enStavDbObjektu

	''' <summary>
	''' Creates an empty data object on first use, so a new CPohUkon can be read and written before
	''' anything is loaded.
	''' </summary>
	Private ReadOnly Property DataObj() As Data.CPohUkonData
		Get
			If (mDataObj Is Nothing) Then mDataObj = New Data.CPohUkonData
			Return (mDataObj)
		End Get
	End Property

   ''' <summary>
   ''' Every property follows this pattern. The getter casts the field-array slot to its typed
   ''' holder. The setter compares the new value with the current one and passes mDbStav to
   ''' Funkce.ZmenitDbStavPriZmeneObjektu only on a real change, then writes the value.
   ''' </summary>
   Public Property id_ukon() As Integer
      Get
         Return (CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohUkonData.enPouzeId), CDbHodnotaInt32).Hodnota)
      End Get
      Set(ByVal Value As Integer)
         If (Value <> id_ukon) Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
         CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohUkonData.enPouzeId), CDbHodnotaInt32).Hodnota = Value
      End Set
   End Property

   Public Property typ_ukonu_kod() As Short
      Get
         Return (CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohUkonData.enTyp_ukonu_kod), CDbHodnotaInt16).Hodnota)
      End Get
      Set(ByVal Value As Short)
         If (Value <> typ_ukonu_kod) Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
         CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohUkonData.enTyp_ukonu_kod), CDbHodnotaInt16).Hodnota = Value
      End Set
   End Property

   Public Property urednik() As String
      Get
         Return (CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohUkonData.enuredni), CDbHodnotaStringFix).Hodnota)
      End Get
      Set(ByVal Value As String)
         ' The VB <> operator treats Nothing and an empty string as equal, so switching between
         ' them does not change the state.
         If (Value <> urednik) Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
         CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohUkonData.enuredni), CDbHodnotaStringFix).Hodnota = Value
      End Set
   End Property

   Public Property datum_ukonu() As Date
      Get
         Return (CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohUkonData.enDatum_ukonu), CDbHodnotaDatumCas).Hodnota)
      End Get
      Set(ByVal Value As Date)
         If (Value <> datum_ukonu) Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
         CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohUkonData.enDatum_ukonu), CDbHodnotaDatumCas).Hodnota = Value
      End Set
   End Property

   Public Property poznamka() As String
      Get
         Return (CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohUkonData.enpozn), CDbHodnotaStringFix).Hodnota)
      End Get
      Set(ByVal Value As String)
         If (Value <> poznamka) Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
         CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohUkonData.enpozn), CDbHodnotaStringFix).Hodnota = Value
      End Set
   End Property

   Public Property zruseni_ukonu_datum() As Date
      Get
         Return (CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohUkonData.enzruseni_ukonu_datum), CDbHodnotaDatumCas).Hodnota)
      End Get
      Set(ByVal Value As Date)
         If (Value <> zruseni_ukonu_datum) Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
         CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohUkonData.enzruseni_ukonu_datum), CDbHodnotaDatumCas).Hodnota = Value
      End Set
   End Property

   Public Property zruseni_ukonu_duvod() As String
      Get
         Return (CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohUkonData.enzruseni_ukonu_duvod), CDbHodnotaStringFix).Hodnota)
      End Get
      Set(ByVal Value As String)
         If (Value <> zruseni_ukonu_duvod) Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
         CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohUkonData.enzruseni_ukonu_duvod), CDbHodnotaStringFix).Hodnota = Value
      End Set
   End Property

   Public Property adresa_id() As Integer
      Get
         Return (CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohUkonData.enadresa_id), CDbHodnotaInt32).Hodnota)
      End Get
      Set(ByVal Value As Integer)
         If (Value <> adresa_id) Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
         CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohUkonData.enadresa_id), CDbHodnotaInt32).Hodnota = Value
      End Set
   End Property

   Public Property kontakt_id() As Integer
      Get
         Return (CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohUkonData.enkontakt_id), CDbHodnotaInt32).Hodnota)
      End Get
      Set(ByVal Value As Integer)
         If (Value <> kontakt_id) Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
         CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohUkonData.enkontakt_id), CDbHodnotaInt32).Hodnota = Value
      End Set
   End Property

   Public Property adresa_text() As String
      Get
         Return (CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohUkonData.enadresa_text), CDbHodnotaStringFix).Hodnota)
      End Get
      Set(ByVal Value As String)
         If (Value <> adresa_text) Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
         CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohUkonData.enadresa_text), CDbHodnotaStringFix).Hodnota = Value
      End Set
   End Property

   Public Property castka() As Decimal
      Get
         Return (CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohUkonData.encastka), CDbHodnotaDecimal).Hodnota)
      End Get
      Set(ByVal Value As Decimal)
         If (Value <> castka) Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
         CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohUkonData.encastka), CDbHodnotaDecimal).Hodnota = Value
      End Set
   End Property

   Public Property ico() As Decimal
      Get
         Return (CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohUkonData.enico), CDbHodnotaDecimal).Hodnota)
      End Get
      Set(ByVal Value As Decimal)
         If (Value <> ico) Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
         CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohUkonData.enico), CDbHodnotaDecimal).Hodnota = Value
      End Set
   End Property

   Public Property pozn_syst() As String
      Get
         Return (CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohUkonData.enpozn_syst), CDbHodnotaStringFix).Hodnota)
      End Get
      Set(ByVal Value As String)
         If (Value <> pozn_syst) Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
         CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohUkonData.enpozn_syst), CDbHodnotaStringFix).Hodnota = Value
      End Set
   End Property

   Public Property stav_ukonu_rucne() As Integer
      Get
         Return (CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohUkonData.enstav_ukonu_rucne), CDbHodnotaInt32).Hodnota)
      End Get
      Set(ByVal Value As Integer)
         If (Value <> stav_ukonu_rucne) Then Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
         CType(DataObj.PoleDbHodnot.DatHodnotu(Data.CPohUkonData.enstav_ukonu_rucne), CDbHodnotaInt32).Hodnota = Value
      End Set
   End Property

   Public Sub NastavitStavKeSmazani()
      Funkce.NastavitStavKeSmazani(mDbStav)
   End Sub

   ''' <summary>
   ''' Writes through the shared CPohServer.DbServer according to the current state.
   ''' </summary>
   Public Sub UlozitSe()
      CPohServer.DbServer.ZapsatDoDbPodleStavu(DataObj.PoleDbHodnot, Data.CPohUkonData.PopisDbHodnot, mDbStav, True)
   End Sub

   ''' <summary>
   ''' Same write as above, but through the caller's server, for example to keep it on one
   ''' connection.
   ''' </summary>
   Public Sub UlozitSe(ByRef aDbServer As CDbServer)
      aDbServer.ZapsatDoDbPodleStavu(DataObj.PoleDbHodnot, Data.CPohUkonData.PopisDbHodnot, mDbStav, True)
	End Sub

	''' <summary>
	''' A new record starts in the Vytvoren state, with its data object created on demand.
	''' </summary>
	Public Sub New()
		mDataObj = Nothing
		mDbStav = enStavDbObjektu.Vytvoren
	End Sub

   ''' <summary>
   ''' Wraps a data object that has already been loaded, so the record starts in the Precten state.
   ''' </summary>
   Friend Sub New(ByVal aDataObj As Data.CPohUkonData)
      mDataObj = aDataObj
      mDbStav = enStavDbObjektu.Precten
   End Sub

End Class

Public Class CPohUkonSez : Inherits List(Of CPohUkon)

   ''' <summary>
   ''' Replaces the contents with the acts loaded for one expected payment. Each act is wrapped
   ''' through the Friend constructor, so it starts as read from the database.
   ''' </summary>
   Public Sub NaplnSeDleIdOcekavanePlatby(aIdOcekavanaPlatba As Integer, aDbServer As CDbServer)
		Me.Clear()
		Dim SezDataObj As New Data.CPohUkonDataSez
      SezDataObj.NaplnSeDleIdOcekavanePlatby(aIdOcekavanaPlatba, aDbServer)
		For Each DataObj As Data.CPohUkonData In SezDataObj
			Me.Add(New CPohUkon(DataObj))
		Next
	End Sub

End Class
