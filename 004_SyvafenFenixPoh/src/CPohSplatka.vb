' Represents one installment of a receivable as a typed view over a lazily created
' CPohSplatkaData, whose PoleDbHodnot array holds the column values at fixed slots 0 to 17. The
' lifecycle state in mDbStav decides what UlozitSeDoDb does. A new object is written out directly.
' An object marked for deletion is written out in that state, together with its
' installment-to-expected-payment associations, inside one transaction. Any other state is
' rejected. The payment method is stored as a one-letter code plus a turnover ID and is encoded
' and decoded only as that pair, so callers set it through Nastavit_ZpusobPlatby_IdObrat.
Option Explicit On

Imports System.Data.SqlClient
Imports Syvafen.Fenix.Spol
Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Poh.Data

Public Class CPohSplatka

   ''' <summary>
   ''' Column values; Nothing until first read through DataObj, or supplied already filled by the
   ''' Friend constructor.
   ''' </summary>
   Private mDataObj As CPohSplatkaData
   ''' <summary>
   ''' Lifecycle state: Novy after the public constructor, Nacteny after the Friend one; only Novy
   ''' and KeSmazani can be saved.
   ''' </summary>
   Private mDbStav As enStavDbObjektu

   ''' <summary>
   ''' Associations to expected payments, loaded on first use by SezAsSplatOcplat and cached
   ''' afterwards.
   ''' </summary>
   Private mSezAsSplatOcplat As CPohAsSplatOcplatSez

   Private ReadOnly Property DataObj() As CPohSplatkaData
      Get
         ' Creates an empty data object on first access, so setters work on a freshly constructed
         ' instance.
         If mDataObj Is Nothing Then
            mDataObj = New CPohSplatkaData
         End If
         Return mDataObj
      End Get
   End Property

   ''' <summary>
   ''' Each property reads and writes its own fixed slot of PoleDbHodnot, cast to the value type
   ''' that slot must hold; a slot holding a different type raises InvalidCastException here.
   ''' </summary>
   Public Property id() As Integer                                                '- Identifikacni cislo tabulky
      Get
         Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(0S), CDbHodnotaInt32).Hodnota
      End Get
      Set(ByVal Value As Integer)
         DirectCast(DataObj.PoleDbHodnot.DatHodnotu(0S), CDbHodnotaInt32).Hodnota = Value
      End Set
   End Property

   Public Property rok() As Int16                                                 '- Rok roku. (ciselnik_roku_POH.rok)
      Get
         Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(1S), CDbHodnotaInt16).Hodnota
      End Get
      Set(ByVal Value As Int16)
         DirectCast(DataObj.PoleDbHodnot.DatHodnotu(1S), CDbHodnotaInt16).Hodnota = Value
      End Set
   End Property

   Public Property ico() As Decimal                                               '- Identifikacni číslo dlužníka.
      Get
         Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(2S), CDbHodnotaDecimal).Hodnota
      End Get
      Set(ByVal Value As Decimal)
         DirectCast(DataObj.PoleDbHodnot.DatHodnotu(2S), CDbHodnotaDecimal).Hodnota = Value
      End Set
   End Property

   Public Property var_sym() As Decimal                                           '- Variabilni symbol dluhu.
      Get
         Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(3S), CDbHodnotaDecimal).Hodnota
      End Get
      Set(ByVal Value As Decimal)
         DirectCast(DataObj.PoleDbHodnot.DatHodnotu(3S), CDbHodnotaDecimal).Hodnota = Value
      End Set
   End Property

   Public Property dat_spl() As Date                                              '- Predpokladane datum splatnosti.
      Get
         Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(4S), CDbHodnotaDatumCas).Hodnota
      End Get
      Set(ByVal Value As Date)
         DirectCast(DataObj.PoleDbHodnot.DatHodnotu(4S), CDbHodnotaDatumCas).Hodnota = Value
      End Set
   End Property

   Public Property zapl_cast() As Decimal                                   '- Castka spocitana k zaplaceni.
      Get
         Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(5S), CDbHodnotaDecimal).Hodnota
      End Get
      Set(ByVal Value As Decimal)
         DirectCast(DataObj.PoleDbHodnot.DatHodnotu(5S), CDbHodnotaDecimal).Hodnota = Value
      End Set
   End Property

   Public Property rok_uc() As Int16                                                 '- Rok uctu.
      Get
         Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(6S), CDbHodnotaInt16).Hodnota
      End Get
      Set(ByVal Value As Int16)
         DirectCast(DataObj.PoleDbHodnot.DatHodnotu(6S), CDbHodnotaInt16).Hodnota = Value
      End Set
   End Property

   Public Property obd_uc() As Int16                                                 '- Obdobi uctu.
      Get
         Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(7S), CDbHodnotaInt16).Hodnota
      End Get
      Set(ByVal Value As Int16)
         DirectCast(DataObj.PoleDbHodnot.DatHodnotu(7S), CDbHodnotaInt16).Hodnota = Value
      End Set
   End Property

   Public Property cid() As Integer                                                '- ID coinu zauctovani.
      Get
         Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(8S), CDbHodnotaInt32).Hodnota
      End Get
      Set(ByVal Value As Integer)
         DirectCast(DataObj.PoleDbHodnot.DatHodnotu(8S), CDbHodnotaInt32).Hodnota = Value
      End Set
   End Property

   Public Property dat_zauc() As Date                                              '- Datum zauctovani.
      Get
         Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(9S), CDbHodnotaDatumCas).Hodnota
      End Get
      Set(ByVal Value As Date)
         DirectCast(DataObj.PoleDbHodnot.DatHodnotu(9S), CDbHodnotaDatumCas).Hodnota = Value
      End Set
   End Property

   Public Property uct_zkr() As Int16                                                '- Zkratka typu uctovani.
      Get
         Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(10S), CDbHodnotaInt16).Hodnota
      End Get
      Set(ByVal Value As Int16)
         DirectCast(DataObj.PoleDbHodnot.DatHodnotu(10S), CDbHodnotaInt16).Hodnota = Value
      End Set
   End Property

   ''' <summary>
   ''' Slots 11 and 12 link the installment to its receivable and to its debtor.
   ''' </summary>
   Public Property PohledavkaId() As Integer
      Get
         Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(11S), CDbHodnotaInt32).Hodnota
      End Get
      Set(ByVal Value As Integer)
         DirectCast(DataObj.PoleDbHodnot.DatHodnotu(11S), CDbHodnotaInt32).Hodnota = Value
      End Set
   End Property

   Public Property DluznikId() As Integer
      Get
         Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(12S), CDbHodnotaInt32).Hodnota
      End Get
      Set(ByVal Value As Integer)
         DirectCast(DataObj.PoleDbHodnot.DatHodnotu(12S), CDbHodnotaInt32).Hodnota = Value
      End Set
   End Property


   ' Způsob úhrady toho, co dlužník platí:
   '    'B' - prevodem na učtě
   '    'S' - jednorázovou platbou ze SIPO
   '    'P' - opakovanou platbou ze SIPO
   '    'U' - ručně na exekuci
   Private Property zp_platby() As String                                                '- Zpusob zaplaceni.
      Get
         ' Raw one-letter code, kept private so that it changes only together with id_obrat.
         Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(13S), CDbHodnotaStringFix).Hodnota
      End Get
      Set(ByVal Value As String)
         DirectCast(DataObj.PoleDbHodnot.DatHodnotu(13S), CDbHodnotaStringFix).Hodnota = Value
      End Set
   End Property

   Public ReadOnly Property ZpusobPlatby() As enZpusobUhrady
      Get
         ' Decodes the letter together with the turnover ID: B, S or P with a positive id_obrat
         ' mean the SIPO variants, the same letters with zero or a negative ID mean
         ' PrevodemNaUcet, PrevodemKaznyBlok and Poplatky. For example "S" with id_obrat 42 gives
         ' SipoS, while "S" with 0 gives PrevodemKaznyBlok; an unknown letter gives Neurceno.
         Dim pismeno As String = zp_platby
         If pismeno = "B" And id_obrat > 0 Then
            Return enZpusobUhrady.SipoB
         ElseIf pismeno = "S" And id_obrat > 0 Then
            Return enZpusobUhrady.SipoS
         ElseIf pismeno = "P" And id_obrat > 0 Then
            Return enZpusobUhrady.SipoP
         ElseIf pismeno = "U" Then
            Return enZpusobUhrady.Exekuce
         ElseIf zp_platby = "B" And id_obrat <= 0 Then
            Return enZpusobUhrady.PrevodemNaUcet
         ElseIf zp_platby = "P" And id_obrat <= 0 Then
            Return enZpusobUhrady.Poplatky
         ElseIf zp_platby = "S" And id_obrat <= 0 Then
            Return enZpusobUhrady.PrevodemKaznyBlok
         Else
            Return enZpusobUhrady.Neurceno
         End If
      End Get
   End Property

   ''' <summary>
   ''' Turnover ID; positive only for the SIPO variants, which is what ZpusobPlatby relies on to
   ''' tell them apart from the other meaning of the same letter.
   ''' </summary>
   Private Property id_obrat() As Integer                                                '- ID obratu.
      Get
         Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(14S), CDbHodnotaInt32).Hodnota
      End Get
      Set(ByVal Value As Integer)
         DirectCast(DataObj.PoleDbHodnot.DatHodnotu(14S), CDbHodnotaInt32).Hodnota = Value
      End Set
   End Property

   Public Sub Nastavit_ZpusobPlatby_IdObrat(ByVal aZpusobPlatby As enZpusobUhrady, ByVal aIdObrat As Integer)
      ' SIPO variants must carry a positive turnover ID, otherwise ArgumentException is thrown
      ' before anything is changed. Every other method has its ID forced to 0, so the stored pair
      ' decodes back to the same value: Poplatky with ID 7 stores "P" and 0 and reads back as
      ' Poplatky.
      If aZpusobPlatby = enZpusobUhrady.SipoB Or _
         aZpusobPlatby = enZpusobUhrady.SipoS Or _
         aZpusobPlatby = enZpusobUhrady.SipoP Then
         If aIdObrat <= 0 Then
            Throw New ArgumentException("(aIdObrat <= 0).")
         End If
      Else
         aIdObrat = 0
      End If
      ' After the branch above the ID is either positive or 0; this keeps a negative value from
      ' ever being stored.
      If aIdObrat < 0 Then aIdObrat = 0
      id_obrat() = aIdObrat
      ' The letter is written after the ID, so a value with no letter, such as Neurceno, throws
      ' here after id_obrat has already been set to 0.
      zp_platby = DatPismenoZpusobuPlatby(aZpusobPlatby)
   End Sub

   ''' <summary>
   ''' Encodes a method as its letter. Each of B, S and P is shared by a SIPO variant and a non-SIPO
   ''' method, so the letter alone is ambiguous and the turnover ID decides. CPohSplatkaSez also
   ''' uses it to look up installments by turnover.
   ''' </summary>
   Friend Shared Function DatPismenoZpusobuPlatby(ByVal aZpusobPlatby As enZpusobUhrady) As String
      Select Case aZpusobPlatby
         Case enZpusobUhrady.SipoB : Return "B"
         Case enZpusobUhrady.SipoS : Return "S"
         Case enZpusobUhrady.SipoP : Return "P"
         Case enZpusobUhrady.PrevodemKaznyBlok : Return "S"
         Case enZpusobUhrady.Exekuce : Return "U"
         Case enZpusobUhrady.PrevodemNaUcet : Return "B"
         Case enZpusobUhrady.Poplatky : Return "P"
         Case Else : Throw New ArgumentException("'aZpusobPlatby' ma nedovolenou hodnotu " & aZpusobPlatby.ToString & ".")
      End Select
   End Function

   Public Property vs_spoplat() As Decimal                                        '- Cislo dluhu pro spocitane poplatky.
      Get
         Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(15S), CDbHodnotaDecimal).Hodnota
      End Get
      Set(ByVal Value As Decimal)
         DirectCast(DataObj.PoleDbHodnot.DatHodnotu(15S), CDbHodnotaDecimal).Hodnota = Value
      End Set
   End Property

   Public Property spec_sym() As Decimal                                                  '- Specificky symbol. (urcuje poradi ;)
      Get
         Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(16S), CDbHodnotaDecimal).Hodnota
      End Get
      Set(ByVal Value As Decimal)
         DirectCast(DataObj.PoleDbHodnot.DatHodnotu(16S), CDbHodnotaDecimal).Hodnota = Value
      End Set
   End Property

   Public Property dat_odepsani() As Date                                              '- Datum odepsani.
      Get
         Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(17S), CDbHodnotaDatumCas).Hodnota
      End Get
      Set(ByVal Value As Date)
         DirectCast(DataObj.PoleDbHodnot.DatHodnotu(17S), CDbHodnotaDatumCas).Hodnota = Value
      End Set
   End Property

   Private ReadOnly Property SezAsSplatOcplat(ByVal aDbServer As CDbServer) As CPohAsSplatOcplatSez
      Get
         ' Built once and cached. A new installment has nothing in the database yet, so it starts
         ' with an empty list, while a loaded, changed, to-be-deleted or deleted one loads its
         ' associations by id; any other state throws. The aDbServer of the first call is the one
         ' used for loading.
         If mSezAsSplatOcplat Is Nothing Then
            If mDbStav = enStavDbObjektu.Novy Then
               mSezAsSplatOcplat = New CPohAsSplatOcplatSez
            ElseIf (mDbStav = enStavDbObjektu.Nacteny Or mDbStav = enStavDbObjektu.Pozmeneny Or
                    mDbStav = enStavDbObjektu.KeSmazani Or mDbStav = enStavDbObjektu.Smazany) Then
               mSezAsSplatOcplat = New CPohAsSplatOcplatSez
               mSezAsSplatOcplat.NaplnitPodleIdSplatky(id, aDbServer)
            Else
               Throw New Exception("Nedovolený stav objektu (" & mDbStav.ToString & ").")
            End If
         End If
         Return mSezAsSplatOcplat
      End Get
   End Property

   Private Sub Smazat(ByVal aDbServer As CDbServer)
      ' One transaction covers the associations and the installment row, so on any exception
      ' everything written so far is rolled back and the exception is rethrown to the caller.
      aDbServer.TransakceStart()
      Try
         ' Nastavim v DB dekretem asociacni vztahy o splatkach a obratech na stav Stav_smazany.
         For Each os As CPohAsSplatOcplat In Me.SezAsSplatOcplat(aDbServer)
            os.NastavitStavKeSmazani()
            os.UlozitSeDoDb(aDbServer)
         Next os
         ' Nastavim v DB dekretem uz predpis na stav Stav_smazany.
         aDbServer.ZapsatDoDbPodleStavu(DataObj.PoleDbHodnot, CPohSplatkaData.PopisDbHodnot, _
                                          mDbStav, True)
         aDbServer.TransakceCommit()
      Catch ex As Exception
         aDbServer.TransakceRollback()
         Throw ex
      End Try
   End Sub

   Public Sub UlozitSeDoDb(ByVal aDbServer As CDbServer)
      ' Only two states are accepted. Novy writes the row without a transaction, and KeSmazani
      ' goes through Smazat with its associations. A loaded or changed installment cannot be saved
      ' here.
      If mDbStav = enStavDbObjektu.Novy Then
         aDbServer.ZapsatDoDbPodleStavu(DataObj.PoleDbHodnot, CPohSplatkaData.PopisDbHodnot, _
                                          mDbStav, True)
      ElseIf mDbStav = enStavDbObjektu.KeSmazani Then
         Smazat(aDbServer)
      Else
         Throw New Exception("Me.mDbStav neni 'novy' ani 'ke smazani'.")
      End If
   End Sub

   Public Sub NastavitStavKeSmazani()
      ' Hands the state field to the shared helper; UlozitSeDoDb takes the Smazat path only when
      ' the state has become KeSmazani.
      Funkce.NastavitStavKeSmazani(mDbStav)
   End Sub

   Private Sub Inicializace()
      ' Resets to a blank new installment; the data object stays Nothing until DataObj creates it.
      mDataObj = Nothing
      mDbStav = enStavDbObjektu.Novy
      mSezAsSplatOcplat = Nothing
   End Sub

   Public Sub New()
      Inicializace()
   End Sub

   ''' <summary>
   ''' Wraps an already loaded data row. The Nacteny state makes SezAsSplatOcplat load the
   ''' associations from the database; CPohSplatkaSez builds its items this way.
   ''' </summary>
   Friend Sub New(ByVal aDataObj As CPohSplatkaData)
      mDataObj = aDataObj
      mDbStav = enStavDbObjektu.Nacteny
   End Sub

End Class
