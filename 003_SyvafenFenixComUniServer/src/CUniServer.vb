' Acts as a COM-exposed entry point that keeps one shared CUniServer instance. That instance holds
' the cooperating-application list and a CDbServer, and serves receivable, template, prescription
' and installment operations. A caller must first run NacistKonfiguraciAplikaciZDatabazeFenix or
' NaplnitPodleDbConnection, which reset the shared state and build a CDbServer and one CPohServer.
' Methods that go through SezAplikaciPrivate throw until then and validate the list on first use.
' The deletion methods load the affected rows first, then change them in one transaction that is
' rolled back and rethrown on any failure.
Option Explicit On
Option Strict On

Imports System.Reflection
Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Spol
Imports Syvafen.Fenix.Poh
Imports Syvafen.Fenix.Com.GeoServer
Imports Syvafen.Fenix.Com.UniServer.Data

<Global.Microsoft.VisualBasic.ComClass("6392c01e-0cda-48e0-ba26-044829147a44", "f298719e-b6da-4f4d-92a7-7302e6401702", "a717cac3-3c12-4570-8a2a-0998ce142aa2")>
Public Class CUniServer

    ''' <summary>
    ''' These constants repeat the GUIDs given to the ComClass attribute, which fix the COM
    ''' identities of the class, its interface and its events. Changing any of them changes what COM
    ''' clients bind to.
    ''' </summary>
    Public Const ClassId As String = "6392c01e-0cda-48e0-ba26-044829147a44"
    Public Const InterfaceId As String = "f298719e-b6da-4f4d-92a7-7302e6401702"
    Public Const EventsId As String = "a717cac3-3c12-4570-8a2a-0998ce142aa2"

    ''' <summary>
    ''' This field is only read and written through SpolecnaInstance, and it stays Nothing until one
    ''' of the two fill methods runs.
    ''' </summary>
    Private mSeznamAplikaci As CSezAplikaci
    ''' <summary>
    ''' Set once NastavitRuntimeParametryAplikaci has checked every entry. Inicializace clears it,
    ''' so a reloaded list is checked again.
    ''' </summary>
    Private mSeznamAplikaci_RuntimeParametryPripojeniVyplneny As Boolean

    Private mDbServer As CDbServer

    ''' <summary>
    ''' Returns the shared application list and runs the one-time check on the first access after
    ''' each load. It throws if no fill method has run yet, which makes a load call a precondition
    ''' of every method that uses it.
    ''' </summary>
    Private Function SezAplikaciPrivate() As CSezAplikaci
      If Not SpolecnaInstance.mSeznamAplikaci Is Nothing Then

        If Not SpolecnaInstance.mSeznamAplikaci_RuntimeParametryPripojeniVyplneny Then
          Call SpolecnaInstance.NastavitRuntimeParametryAplikaci()
        End If

        Return SpolecnaInstance.mSeznamAplikaci
      Else
        Throw New System.Exception("Interní chyba: seznam spolupracujících aplikací nebyl dosud načten (metoda 'NaplnitSeznamAplikaciPodleKonfiguraceUlozeneVDatabaziFenix').")
      End If
    End Function

    ''' <summary>
    ''' Accepts only CPohServer entries. Any other type throws before the flag is set, so the check
    ''' repeats on the next access.
    ''' </summary>
    Private Sub NastavitRuntimeParametryAplikaci()
      If Not SpolecnaInstance.mSeznamAplikaci_RuntimeParametryPripojeniVyplneny Then
        If SpolecnaInstance.mSeznamAplikaci Is Nothing Then
          Throw New System.Exception("Interní chyba: (SpolecnaInstance.mSeznamAplikaci Is Nothing).")
        End If

        Dim lApl As Syvafen.Fenix.Spol.IAplikace
        For Each lApl In SpolecnaInstance.mSeznamAplikaci
          Select Case True
            ' A CPohServer needs no further setup here; this empty case only keeps it out of Case
            ' Else.
            Case TypeOf lApl Is Syvafen.Fenix.Poh.CPohServer
            Case Else
              Throw New System.Exception("Interní chyba: Neznámý typ aplikace.")
          End Select
        Next

        SpolecnaInstance.mSeznamAplikaci_RuntimeParametryPripojeniVyplneny = True
      End If
    End Sub

    Public Sub NacistKonfiguraciAplikaciZDatabazeFenix(ByVal aFenOdbc As Interop.FenOdbcForNet.CFenOdbcForNet)
      ' Naplni seznam spolupracujicich aplikaci podle konfigurace read z db.
      If aFenOdbc Is Nothing Then
        Throw New System.Exception("Parametr aFenOdbc je Nothing.")
      End If

      ' Clearing first drops any earlier list and connection, so calling this again replaces the
      ' shared state instead of adding to it. The fresh list is empty, so the Add below cannot hit
      ' the duplicate-type check.
      SpolecnaInstance.Inicializace()
      ' One wrapped connection feeds both the shared CDbServer and the CPohServer.
      Dim lCon As New CFenOdbcPripojeni(aFenOdbc)
      SpolecnaInstance.mDbServer = New CDbServer(lCon)

      SpolecnaInstance.mSeznamAplikaci = New CSezAplikaci
      Dim lAplP As New CPohServer
      lAplP.Konstruktor(lCon)
      SpolecnaInstance.mSeznamAplikaci.Add(lAplP)
    End Sub

    ''' <summary>
    ''' Does the same setup as NacistKonfiguraciAplikaciZDatabazeFenix, but from any IDbConnection,
    ''' which is passed unchanged to CDbServer and to CPohServer.Konstruktor.
    ''' </summary>
    Public Sub NaplnitPodleDbConnection(ByVal con As System.Data.IDbConnection)
      If con Is Nothing Then
        Throw New ArgumentNullException("con")
      End If
      SpolecnaInstance.Inicializace()

      SpolecnaInstance.mDbServer = New CDbServer(con)

      SpolecnaInstance.mSeznamAplikaci = New CSezAplikaci
      Dim lAplP As New CPohServer
      lAplP.Konstruktor(con)
      SpolecnaInstance.mSeznamAplikaci.Add(lAplP)
    End Sub

    ''' <summary>
    ''' Lazily creates one instance kept in a Static local. Every CUniServer object, including those
    ''' made by COM clients, therefore shares its fields.
    ''' </summary>
    Private Shared Function SpolecnaInstance() As CUniServer
      Static lInstance As CUniServer = Nothing
      If lInstance Is Nothing Then
        lInstance = New CUniServer
      End If

      Return lInstance
    End Function

    ''' <summary>
    ''' Reads the field directly instead of going through SezAplikaciPrivate. Before any load it
    ''' returns an empty array rather than throwing, and it does not trigger the validation pass.
    ''' </summary>
    Public Function SeznamTypuSpolupracujicichAplikaci() As enTypAplikace()
      If SpolecnaInstance.mSeznamAplikaci Is Nothing Then
        ' An upper bound of -1 gives a zero-length array.
        Dim lSezTypuApl(-1) As enTypAplikace
        SeznamTypuSpolupracujicichAplikaci = lSezTypuApl
      Else
        Dim lSezTypuApl(SpolecnaInstance.mSeznamAplikaci.Count - 1) As enTypAplikace
        Dim ii As Integer
        For ii = 0 To SpolecnaInstance.mSeznamAplikaci.Count - 1
          Dim lApl As Syvafen.Fenix.Spol.IAplikace = SpolecnaInstance.mSeznamAplikaci.Item(ii)
          lSezTypuApl(ii) = lApl.TypAplikace
        Next
        SeznamTypuSpolupracujicichAplikaci = lSezTypuApl
      End If
    End Function

    ''' <summary>
    ''' Requires an application of type Fenix in the list. The prescriptions themselves are read
    ''' through CPohServer.DbServer, not through the shared mDbServer.
    ''' </summary>
    Public Function DatSezPredpisuKUhrade(ByVal aParametryVyberu As CParametryProVyberPredpisu) As CPredpisSezPN
      Try
        Dim lAplFenix As Syvafen.Fenix.Spol.IAplikace = SpolecnaInstance.SezAplikaciPrivate.DatAplikaciPodleTypu(enTypAplikace.Fenix)
        If lAplFenix Is Nothing Then
          Throw New System.Exception("(AplikacePOH Is Nothing).")
        Else
          DatSezPredpisuKUhrade = New CPredpisSezPN
          DatSezPredpisuKUhrade.Konstruktor(aParametryVyberu, CPohServer.DbServer)
        End If
      Catch ex As System.Exception
        ' Every failure, including the missing-application case above, is rethrown as a plain
        ' Exception. Its message is the full text of the original exception, with the type and
        ' stack trace included.
        Throw New System.Exception(ex.ToString)
      End Try
    End Function

    ''' <summary>
    ''' Has the same precondition as DatSezPredpisuKUhrade, and fills the template list with every
    ''' template via CPohServer.DbServer.
    ''' </summary>
    Public Function DatSezUcetnichSablon() As IUcetniSablonaSez
      Dim lApl As Syvafen.Fenix.Spol.IAplikace = SpolecnaInstance.SezAplikaciPrivate.DatAplikaciPodleTypu(enTypAplikace.Fenix)
      If lApl Is Nothing Then
        Throw New System.Exception("(AplikacePOH Is Nothing).")
      End If
      Dim lSez As New CUcetniSablonaSez
      lSez.NaplnitVsemi(CPohServer.DbServer)
      Return lSez
    End Function

    ''' <summary>
    ''' Loads the Fenix receivables for the given ids and wraps each one in a CPredpis built with
    ''' the database server. No application-list check is made here.
    ''' </summary>
    Public Function DatSeznamPohledavekFenix(ByVal aSezId As CInt32Sez) As CPredpisSez
      Dim lDb As CDbServer = CPohServer.DbServer

      Dim lSezFenix As New CPohledavkaSez
      lSezFenix.NaplnitPodleSeznamuId(aSezId)

      Dim lSezWS As New CPredpisSez
      For Each lPoh As CPohledavka In lSezFenix
        Dim lPredpis As New CPredpis(lPoh, lDb)
        lSezWS.Add(lPredpis)
      Next

      Return lSezWS
    End Function

    ''' <summary>
    ''' Takes and returns Double for COM callers. The values are converted to Decimal for
    ''' DejVarSymSkupiny, and Var_sym is converted back to Double on return.
    ''' </summary>
    Public Function DatVarSymSkupiny(ByVal aVarSymClenaSkupiny As Double, ByVal aIcoMajitele As Double) As Double
      Dim lDb As CDbServer = CPohServer.DbServer

      Dim lPlat As New CSpolPlatce
      lPlat.DejVarSymSkupiny(CType(aVarSymClenaSkupiny, Decimal), CType(aIcoMajitele, Decimal), lDb)
      Return CType(lPlat.Var_sym, Double)
    End Function

    ''' <summary>
    ''' Geovap counterpart of DatSeznamPohledavekFenix. Each CGeoPredpis is wrapped by the CPredpis
    ''' constructor that takes no database server.
    ''' </summary>
    Public Function DatSeznamPredpisuGeovap(ByVal aSezId As CInt32Sez) As CPredpisSez
      Dim lDb As CDbServer = CPohServer.DbServer

      Dim lSezGeov As New CGeoPredpisSez
      lSezGeov.NaplnitPodleSeznamuId(aSezId)

      Dim lSezWS As New CPredpisSez
      For Each lItem As CGeoPredpis In lSezGeov
        Dim lPredpis As New CPredpis(lItem)
        lSezWS.Add(lPredpis)
      Next

      Return lSezWS
    End Function

    ''' <summary>
    ''' Builds a text report with one block per loaded assembly, each line ending in a bare carriage
    ''' return. A begin marker precedes the first block and a 60-dash line precedes each later one.
    ''' An end marker closes the report even when no assembly is listed.
    ''' </summary>
    Public Function DatVerzeSpolupracujicichKnihoven() As String
      Dim lstr As String = ""
      Dim lAssembly As Assembly

      For Each lAssembly In My.Application.Info.LoadedAssemblies
        If lstr.Length > 0 Then
          lstr &= New String("-"c, 60) & vbCr
        Else
          lstr = "--- begin " & New String("-"c, 50) & vbCr
        End If
        lstr &= "FullName: " & lAssembly.FullName & " (assembly ver.)" & vbCr
        ' Reading Location can throw, for example for dynamically generated assemblies. In that
        ' case the line is left out rather than failing the whole report.
        Try
          lstr &= "Location: " & lAssembly.Location & vbCr
        Catch
        End Try
        lstr &= "GlobalAssemblyCache: " & lAssembly.GlobalAssemblyCache.ToString & vbCr
        lstr &= "ImageRuntimeVersion: " & lAssembly.ImageRuntimeVersion & vbCr
      Next

      lstr &= "--- end --" & New String("-"c, 50) & vbCr
      Return lstr
    End Function

    ''' <summary>
    ''' Forces a blocking garbage collection of all generations.
    ''' </summary>
    Public Sub UvolnitPamet()
      GC.Collect()
    End Sub

    ''' <summary>
    ''' Removes every Fenix installment that matches the turnover id and payment method, along with
    ''' its bank and composite bank links. It then recomputes each parent receivable, all within one
    ''' transaction.
    ''' </summary>
    Public Sub SmazatSplatkuVPohledavkachFenix_DleIdObrat(ByVal aIdObrat As Integer, ByVal aZpusobPlatby As enZpusobUhrady)
      Dim lDb As CDbServer = CPohServer.DbServer

      ' Checked before any read, so a non-positive id never reaches the database.
      If aIdObrat <= 0 Then
        Throw New System.ArgumentException("(aIdObrat <= 0).")
      End If

      Dim lSez As New CPohSplatkaSez
      lSez.NaplnitSeDleIdObratu(lDb, aIdObrat, aZpusobPlatby)
      ' Finding no matching installment is treated as an error rather than a no-op.
      If lSez.Count > 0 Then
        lDb.TransakceStart()
        Try
          For Each lPohSpl As CPohSplatka In lSez

            '-- Smazani vazeb na splatku ---------------------------------------
            Dim lIntSez As New CInt32Sez
            ' The parent receivable is loaded before the installment changes. Its state is
            ' recomputed only after the installment's deletion has been saved below.
            lIntSez.Add(lPohSpl.PohledavkaId)
            Dim lSezPoh As New CPohledavkaSez
            lSezPoh.NaplnitPodleSeznamuId(lIntSez)
            '-------------------------------------------------------------------

            Dim lBanVazbaSez As New CBanVazbaPohDataSez
            ' Link rows that point at the installment are deleted before the installment itself.
            lBanVazbaSez.NaplnitPodleIdSplatky(lPohSpl.id, lDb)
            lBanVazbaSez.VseSmazat(lDb)

            Dim lSlozVazbaSez As New CBanVazbaSlozPohDataSez
            lSlozVazbaSez.NaplnitPodleIdSplatky(lPohSpl.id, lDb)
            lSlozVazbaSez.VseSmazat(lDb)

            lPohSpl.NastavitStavKeSmazani()
            lPohSpl.UlozitSeDoDb(lDb)

            ' Recalculation runs only when exactly one receivable was found for PohledavkaId;
            ' finding none skips it silently.
            If lSezPoh.Count = 1 Then
              lSezPoh.Item(0).PrepocitatStavPohledavkyAUlozit()
            End If

          Next

          lDb.TransakceCommit()
        Catch ex As System.Exception
          ' A failure on any installment rolls back every change made in this call, including
          ' those for earlier installments in the loop.
          lDb.TransakceRollback()
          Throw ex
        End Try
      Else
        Throw New System.Exception("Splatka se zpusobem platby '" & aZpusobPlatby.ToString & "' a id_obrat=" & aIdObrat.ToString & " nebyla v pohledavkach Fenix nalezena.")
      End If
    End Sub

    ''' <summary>
    ''' Deletes the Geovap payments tied to a turnover id, together with their archive rows,
    ''' archived prescriptions and link rows. It refuses if any payment has already been processed.
    ''' </summary>
    Public Sub SmazatSplatkuVPohledavkachGeovap_DleIdObrat(ByVal aIdObrat As Integer, ByVal aZpusobPlatby As enZpusobUhrady)
      Dim lDb As CDbServer = CPohServer.DbServer

      If aIdObrat <= 0 Then
        Throw New System.ArgumentException("(aIdObrat <= 0).")
      End If

      Dim lSkupPlatbaIntSez As New CInt32Sez
      Dim lSkupPlatSez As New CBanVazbaGeoPlatbaDataSez
      Dim lSkupPlatSlozSez As New CBanVazbaSlozGeoDataSez
      Dim lPokPlatSez As New CPokVazbaGeoPlatbaDataSez

      ' The payment method decides which link table supplies the payment ids. Skupinovy reads
      ' group bank links, Skupinovy_slozeny reads composite bank links and Pokladna_prijem reads
      ' cash-desk links. Any other value throws before the database is touched. Only the chosen
      ' list is filled; the other two stay empty.
      If aZpusobPlatby = enZpusobUhrady.Skupinovy Then
        lSkupPlatSez.NaplnitPodleIdObrat(aIdObrat, lDb)
        For Each lSkupPlat As CBanVazbaGeoPlatbaData In lSkupPlatSez
          lSkupPlatbaIntSez.Add(lSkupPlat.platba_id)
        Next
      ElseIf aZpusobPlatby = enZpusobUhrady.Skupinovy_slozeny Then
        lSkupPlatSlozSez.NaplnitPodleIdObrat(aIdObrat, lDb)
        For Each lSkupPlatSlozItem As CBanVazbaSlozGeoData In lSkupPlatSlozSez
          lSkupPlatbaIntSez.Add(lSkupPlatSlozItem.id_geo_platba)
        Next
      ElseIf aZpusobPlatby = enZpusobUhrady.Pokladna_prijem Then
        lPokPlatSez.NaplnitPodleIdObrat(aIdObrat, lDb)
        For Each lPokPlat As CPokVazbaGeoPlatbaData In lPokPlatSez
          lSkupPlatbaIntSez.Add(lPokPlat.platba_id)
        Next
      Else
        Throw New System.Exception("aZpusobPlatby ma nedovolenou hodnotu '" & aZpusobPlatby.ToString & "'.")
      End If

      ' Payments, payment archives and prescription archives are all looked up by the same
      ' collected payment ids.
      Dim lSez As New CGeoPlatbaSez
      lSez.NaplnitSeDleSeznamuId(lSkupPlatbaIntSez, lDb)
      Dim lSezArchiv As New CGeoPlatbaArchivSez
      lSezArchiv.NaplnitSeDleSeznamuId(lSkupPlatbaIntSez, lDb)
      Dim lSezPredpArch As New CGeoPredpisArchivSez
      lSezPredpArch.NaplnitSeDleSeznamuPlatbaId(lSkupPlatbaIntSez, lDb)

      ' Whether anything exists is judged by live payments only; archive rows on their own do not
      ' count.
      If lSez.Count > 0 Then
        lDb.TransakceStart()
        Try
          ' All payments are checked before any is deleted. One payment with zpracovano equal to
          ' "A", in either letter case, aborts the call, and the rollback leaves nothing changed.
          For Each lItem As CGeoPlatba In lSez
            If UCase(lItem.zpracovano) = "A" Then
              'Platba již byla zpracována
              Throw New System.Exception("#-10001#Splátka již byla zpracována v systému GEOVAP")
            End If
          Next

          For Each lItem As CGeoPlatba In lSez
            lItem.NastavitStavKeSmazani()
            lItem.UlozitSe()
          Next

          For Each lItem As CGeoPlatbaArchiv In lSezArchiv
            lItem.NastavitStavKeSmazani()
            lItem.UlozitSe()
          Next

          For Each lItem As CGeoPredpisArchiv In lSezPredpArch
            lItem.NastavitStavKeSmazani()
            lItem.UlozitSe()
          Next

          ' Link rows are removed last. VseSmazat runs on all three lists, although only one of
          ' them was filled above.
          lSkupPlatSez.VseSmazat(lDb)
          lSkupPlatSlozSez.VseSmazat(lDb)
          lPokPlatSez.VseSmazat(lDb)

          lDb.TransakceCommit()
        Catch ex As System.Exception
          lDb.TransakceRollback()
          Throw ex
        End Try
      Else
        Throw New System.Exception("Splatka s id_obrat=" & aIdObrat.ToString & " a zpusobem uhrady '" & aZpusobPlatby.ToString & "' nebyla v pohledavkach Geovap nalezena.")
      End If
    End Sub

    ''' <summary>
    ''' Deletes a single Fenix installment by its own id and recomputes its receivable. Unlike the
    ''' id_obrat variant, no link rows are removed and no positive-id check is made.
    ''' </summary>
    Public Sub SmazatSplatkuVPohledavkachFenix_DleIdSplatky(ByVal aIdSplatky As Integer)

      Dim lDb As CDbServer = CPohServer.DbServer

      Dim lPohSplatkaSez As New CPohSplatkaSez
      lPohSplatkaSez.NaplnitSeDleIdSplatky(lDb, aIdSplatky)
      ' Exactly one match is required; finding none or several throws before the transaction
      ' starts.
      If lPohSplatkaSez.Count <= 0 Then
        Throw New System.Exception("Splatka id=" & aIdSplatky.ToString & " nebyla v pohledavkach nalezena.")
      ElseIf lPohSplatkaSez.Count > 1 Then
        Throw New System.Exception("Nalezena vice nez jedna splatka s id=" & aIdSplatky.ToString & ".")
      End If

      Dim lIntSez As New CInt32Sez
      lIntSez.Add(lPohSplatkaSez.Item(0).PohledavkaId)
      Dim lSezPoh As New CPohledavkaSez
      lSezPoh.NaplnitPodleSeznamuId(lIntSez)

      lDb.TransakceStart()
      Try

        lPohSplatkaSez.Item(0).NastavitStavKeSmazani()
        lPohSplatkaSez.Item(0).UlozitSeDoDb(lDb)

        If lSezPoh.Count = 1 Then
          lSezPoh.Item(0).PrepocitatStavPohledavkyAUlozit()
        End If

        lDb.TransakceCommit()
      Catch ex As System.Exception
        lDb.TransakceRollback()
        Throw ex
      End Try

    End Sub

    ''' <summary>
    ''' Exposes the shared CDbServer, which is Nothing until a fill method has run.
    ''' </summary>
    Public Shared Function DbServer() As CDbServer
      Return CUniServer.SpolecnaInstance.mDbServer
    End Function

    ''' <summary>
    ''' Returns the list, the validation flag and the database server to their unloaded state. The
    ''' fill methods call this on the shared instance before rebuilding.
    ''' </summary>
    Private Sub Inicializace()
      mSeznamAplikaci = Nothing
      mSeznamAplikaci_RuntimeParametryPripojeniVyplneny = False

      mDbServer = Nothing
    End Sub

    ''' <summary>
    ''' Resets this object's own fields, but the public methods work on the shared instance's
    ''' fields. Creating a new object therefore does not clear loaded state.
    ''' </summary>
    Public Sub New()
      Call Inicializace()
    End Sub

  End Class
