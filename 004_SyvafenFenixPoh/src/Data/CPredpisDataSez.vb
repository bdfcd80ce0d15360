' Holds receivable items loaded from poh_ocplat, one CPredpisData per result row. Every loader
' composes a SELECT from the shared column description of CPredpisData, runs it on a CDbServer and
' hands the reader to NaplnitSePodleVysledkuDotazu. That method clears the list first, so each
' load replaces the previous contents. Loads can cover all rows, one item id, one receivable with
' or without rows whose vydano is 2, or a list of receivable ids sorted ascending.
Imports System.Data
Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Com

Namespace Data

    Friend Class CPredpisDataSez
        Inherits List(Of CPredpisData)

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Vrati SQL kod pro vyber predpisu pohledavek na zaklade ID pohledavek
        ''' zadanych v seznamu aSezIdPohledavek 
        ''' </summary>
        Public Shared Function DatSqlProNacteniPredpisuPodleSeznamuIdPohledavek(ByVal aSezIdPohledavek As CInt32Sez, ByVal aDbServer As CDbServer) As String
            ' Returns only the FROM and WHERE part, starting with a space, so the caller prepends
            ' SELECT with a column list and may append ORDER BY; the pohl column is not
            ' table-qualified here.
            Dim aPP As CPolePopisuDbHodnot = CPredpisData.PopisDbHodnot

            ' The clause has the form " FROM <schema><table> WHERE (pohl IN (<ids>))", where the
            ' id text comes from DatSezCiselOddelenyCarkou.
            Dim lS As String = " FROM " & aDbServer.DatJmenoDbSchematuSTeckou() & aPP.DatNazevTabulky() & " WHERE (" _
                    & aPP.DatPopis(CUInt(CPredpisData.enUdaj.pohl)). _
                            NazSloupceVDatabazi & " IN (" & aSezIdPohledavek.DatSezCiselOddelenyCarkou & "))"

            Return lS
        End Function

        ''' <summary>
        ''' With no ids the list is only cleared and no query runs, which keeps an empty IN list out
        ''' of the SQL.
        ''' </summary>
        Friend Sub NaplnitSeVsemiPredpisyDleSeznamuIdPohledavekSeraditDlePohlIdVzestupne(ByVal aSezIdPohledavek As CInt32Sez, ByVal aDbServer As CDbServer)
            If aSezIdPohledavek.Count > 0 Then
                Dim lS As String = "SELECT " & CPredpisData.PopisDbHodnot.DatSeznamSloupcuTabulky(False) & DatSqlProNacteniPredpisuPodleSeznamuIdPohledavek(aSezIdPohledavek, aDbServer)

                Dim aPP As CPolePopisuDbHodnot = CPredpisData.PopisDbHodnot

                ' Sorting by pohl keeps all items of one receivable next to each other, in
                ' ascending receivable order.
                lS = lS & " ORDER BY " & aPP.DatPopis(CUInt(CPredpisData.enUdaj.pohl)).NazSloupceVDatabazi & " ASC"

                NaplnitSePodleSqlDotazu(aDbServer, lS)
            Else
                Me.Clear()
            End If

        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Provadi inicializaci objektu ze vsemi dostupnymi daty v systemu
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Friend Sub NaplnitVsemi(ByVal aDbServer As CDbServer)
            ' Reads every row of the table without a WHERE clause; the column list is requested
            ' with True here, whereas the id-based loads pass False.
            Dim lS As String = "SELECT " & CPredpisData.PopisDbHodnot.DatSeznamSloupcuTabulky(True) & " FROM " & aDbServer.DatJmenoDbSchematuSTeckou() & CPredpisData.PopisDbHodnot.DatNazevTabulky

            Dim dr As IDataReader = aDbServer.ProvestSqlDotaz(lS)
            NaplnitSePodleVysledkuDotazu(dr, aDbServer)
        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Provadi inicializaci objektu ze vsemi dostupnymi daty v systemu na zaklade
        ''' hlavniho identifikatoru
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Friend Sub NaplnitSeDleId(ByVal aDbServer As CDbServer, ByVal aIdPredpis As Integer)
            'Definice SQL kodu
            Dim aPP As CPolePopisuDbHodnot = CPredpisData.PopisDbHodnot

            Dim lS As String = "SELECT " & aPP.DatSeznamSloupcuTabulky(False) & " FROM " & aDbServer.DatJmenoDbSchematuSTeckou() & aPP.DatNazevTabulky & " WHERE "

            Dim lHodnotaIdPredpisu As New CDbHodnotaInt32
            lHodnotaIdPredpisu.Hodnota = aIdPredpis
            ' The key column ocplat is compared with aIdPredpis in a table-qualified equality
            ' rendered by DatSqlPodminku_Rovno.
            lS = lS & lHodnotaIdPredpisu.DatSqlPodminku_Rovno(aDbServer, aPP.DatPopisSTabulkou(CPredpisData.enUdaj.ocplat))

            'Provedeni dotazu
            Dim dr As IDataReader = aDbServer.ProvestSqlDotaz(lS)

            'Nahrani vysledku
            Try
                NaplnitSePodleVysledkuDotazu(dr, aDbServer)
            Finally
                dr.Close()
            End Try

        End Sub

        Friend Sub NaplnitSePodleSqlDotazu(ByVal aSql As String)
            ' Runs the query on the shared server from CPohServer instead of one supplied by the
            ' caller.
            Dim lDbServer As CDbServer = CPohServer.DbServer()

            Dim dr As IDataReader = lDbServer.ProvestSqlDotaz(aSql)
            NaplnitSePodleVysledkuDotazu(dr, lDbServer)
        End Sub

        Friend Sub NaplnitSePodleSqlDotazu(ByVal aDbServer As CDbServer, ByVal aSql As String)
            'Provedeni dotazu
            Dim dr As IDataReader = aDbServer.ProvestSqlDotaz(aSql)
            NaplnitSePodleVysledkuDotazu(dr, aDbServer)
        End Sub


        ''' <summary>
        ''' Loads all items of one receivable. When aVcetneZustatku is False, rows whose vydano
        ''' column equals 2 are excluded by appending AND (NOT …) to the WHERE clause.
        ''' </summary>
        Private Sub NaplnitVsemiPredpisyJednePohledavky(ByVal aDbServer As CDbServer, ByVal aIdPohledavky As Integer, ByVal aVcetneZustatku As Boolean)

            ' The value object is taken from the pohl description, so its SQL literal follows that
            ' column's Int32 attribute; the CType casts rely on that attribute type.
            Dim pp As CPopisDbHodnotyInt32 = CType(CPredpisData.PopisDbHodnot.DatPopis(CPredpisData.enUdaj.pohl), CPopisDbHodnotyInt32)
            Dim hl As CDbHodnotaInt32 = CType(pp.DatDbHodnotu, CDbHodnotaInt32)
            hl.Hodnota = aIdPohledavky

            Dim lS As String = "SELECT " & CPredpisData.PopisDbHodnot.DatSeznamSloupcuTabulky(True) & " FROM " & aDbServer.DatJmenoDbSchematuSTeckou() & CPredpisData.PopisDbHodnot.DatNazevTabulky & " WHERE (" & pp.NazSloupceVDatabazi & "=" & hl.DatHodnotuProSqlDotaz(aDbServer, pp) & ")"

            ' For receivable 42 with aVcetneZustatku False, the SQL ends in "WHERE (pohl=<42>) AND
            ' (NOT <vydano equals 2>)", where the second condition is table-qualified through
            ' DatPopisSTabulkou.
            If Not aVcetneZustatku Then
                Dim hlStavJine As New CDbHodnotaInt16
                hlStavJine.Hodnota = 2
                Dim ppStavJine As CPopisDbHodnotySTabulkou = CPredpisData.PopisDbHodnot.DatPopisSTabulkou(CPredpisData.enUdaj.vydano)
                Dim DatSqlStav As String = hlStavJine.DatSqlPodminku_Rovno(aDbServer, ppStavJine)
                lS = lS & " AND (NOT " & DatSqlStav & ")"
            End If

            'Provedeni dotazu
            Dim dr As IDataReader = aDbServer.ProvestSqlDotaz(lS)
            NaplnitSePodleVysledkuDotazu(dr, aDbServer)
        End Sub

        ''' <summary>
        ''' Keeps the rows with vydano equal to 2.
        ''' </summary>
        Friend Sub NaplnitVsemiPredpisyJednePohledavkyVcetneZustatku(ByVal aDbServer As CDbServer, ByVal aIdPohledavky As Integer)
            NaplnitVsemiPredpisyJednePohledavky(aDbServer, aIdPohledavky, True)
        End Sub

        ''' <summary>
        ''' Drops the rows with vydano equal to 2.
        ''' </summary>
        Friend Sub NaplnitVsemiPredpisyJednePohledavkyBezZustatku(ByVal aDbServer As CDbServer, ByVal aIdPohledavky As Integer)
            NaplnitVsemiPredpisyJednePohledavky(aDbServer, aIdPohledavky, False)
        End Sub

        ''' <summary>
        ''' Clears first so results never mix with an earlier load. The reader is closed in Finally
        ''' even if building an item throws, leaving the list with the rows read up to that point.
        ''' </summary>
        Private Sub NaplnitSePodleVysledkuDotazu(ByVal dr As IDataReader, ByVal aDbServer As CDbServer)
            Me.Clear()

            Try
                While dr.Read
                    ' Each item copies the reader's current row, so it must be created before the
                    ' next Read.
                    Dim pd As New CPredpisData(dr, aDbServer)
                    Me.Add(pd)
                End While
            Finally
                'Uzavreni ctecky
                dr.Close()
            End Try
        End Sub

    End Class

End Namespace
