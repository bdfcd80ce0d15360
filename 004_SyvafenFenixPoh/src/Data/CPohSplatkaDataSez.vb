' Loads lists of poh_splat rows by building SELECT statements from CPohSplatkaData's descriptor
' and running them on a CDbServer. Each public loader picks a filter: pohl ids, id_obrat with
' zp_platby, splatka id, ico and symbols, or ids linked to an aIdOcekPlatby. It builds the WHERE
' text from value objects or id lists and passes the statement to NaplnitSePodleSqlDotazu. That
' method clears the list and adds one CPohSplatkaData per returned row, so any reload replaces the
' previous contents.
Imports Syvafen.Fenix.Com
Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Spol

Namespace Data


    Friend Class CPohSplatkaDataSez
        Inherits List(Of CPohSplatkaData)

        ''' <summary>
        ''' Returns only the FROM and WHERE part, without SELECT, so callers put their own column
        ''' list in front. For ids 5 and 7 the result is FROM, the schema prefix and table name,
        ''' then WHERE (, the pohl column name, IN (, the list text for 5 and 7, and finally )).
        ''' </summary>
        Public Overloads Shared Function DatSqlProNacteniSplatekPodleSeznamuIdPohledavek(ByVal aSezIdPohledavek As CInt32Sez, ByVal aDbServer As CDbServer) As String
            Dim lResult As String
            Dim lPopisDBHodnot As CPolePopisuDbHodnot = CPohSplatkaData.PopisDbHodnot

            lResult = " FROM " & aDbServer.DatJmenoDbSchematuSTeckou() & lPopisDBHodnot.DatNazevTabulky() &
      " WHERE (" & lPopisDBHodnot.DatPopis(CPohSplatkaData.enUdaj.pohl).NazSloupceVDatabazi() & " IN (" & aSezIdPohledavek.DatSezCiselOddelenyCarkou & "))"

            Return lResult
        End Function

        Friend Sub NaplnitPodleSeznamuIdPohledavek(ByVal aSezIdPohledavek As CInt32Sez, ByVal aDbServer As CDbServer)

            ' An empty id list clears the list without querying, because an IN with nothing inside
            ' its parentheses is not valid SQL.
            If aSezIdPohledavek.Count > 0 Then
                Dim lPopisDbHodnot As CPolePopisuDbHodnot = CPohSplatkaData.PopisDbHodnot
                Dim lSQL As String = "SELECT " & lPopisDbHodnot.DatSeznamSloupcuTabulky(False) & DatSqlProNacteniSplatekPodleSeznamuIdPohledavek(aSezIdPohledavek, aDbServer)

                NaplnitSePodleSqlDotazu(lSQL, aDbServer)
            Else
                Me.Clear()
            End If
        End Sub

        Friend Sub NaplnitSeDleIdObratu(ByVal aDbServer As CDbServer, ByVal aIdObratu As Integer, ByVal aZpPlatby As String)
            Dim lSQL As String
            Dim lPopisDbHodnot As CPolePopisuDbHodnot
            Dim lHodnotaIdObratu As CDbHodnotaInt32
            Dim lHodnotaZpPlatby As CDbHodnotaStringFix

            lPopisDbHodnot = CPohSplatkaData.PopisDbHodnot
            lSQL = "SELECT " & lPopisDbHodnot.DatSeznamSloupcuTabulky(False) &
                   " FROM " & aDbServer.DatJmenoDbSchematuSTeckou() & lPopisDbHodnot.DatNazevTabulky() &
                   " WHERE "
            ' Both arguments are wrapped in typed value objects, and each object renders its own
            ' equality condition for aDbServer instead of being concatenated into the text here.
            lHodnotaIdObratu = New CDbHodnotaInt32
            lHodnotaIdObratu.Hodnota = aIdObratu
            lHodnotaZpPlatby = New CDbHodnotaStringFix
            lHodnotaZpPlatby.Hodnota = aZpPlatby

            ' SpojitSqlPodminky joins the two conditions with AND, and the joined text is appended
            ' after WHERE. A row matches only when both id_obrat and zp_platby are equal;
            ' zp_platby is declared in CPohSplatkaData as a fixed string of length 1.
            lSQL &= SpojitSqlPodminky(lHodnotaIdObratu.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnot.DatPopisSTabulkou(CPohSplatkaData.enUdaj.id_obrat)),
                                      lHodnotaZpPlatby.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnot.DatPopisSTabulkou(CPohSplatkaData.enUdaj.zp_platby)),
                                      enOperatorSqlDotazu.AND_OPERATOR)

            NaplnitSePodleSqlDotazu(lSQL, aDbServer)
        End Sub

        Friend Sub NaplnitSeDleIdSplatky(ByVal aDbServer As CDbServer, ByVal aIdSplatky As Integer)
            Dim lSQL As String
            Dim lPopisDbHodnot As CPolePopisuDbHodnot
            Dim lHodnota As CDbHodnotaInt32

            lPopisDbHodnot = CPohSplatkaData.PopisDbHodnot
            lSQL = "SELECT " & lPopisDbHodnot.DatSeznamSloupcuTabulky(False) &
                   " FROM " & aDbServer.DatJmenoDbSchematuSTeckou() & lPopisDbHodnot.DatNazevTabulky() &
                   " WHERE "
            lHodnota = New CDbHodnotaInt32
            lHodnota.Hodnota = aIdSplatky

            ' Filters on the splatka column only, so the list holds whatever rows share that
            ' value.
            lSQL &= lHodnota.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnot.DatPopisSTabulkou(CPohSplatkaData.enUdaj.splatka))

            NaplnitSePodleSqlDotazu(lSQL, aDbServer)
        End Sub


        Public Sub NaplnitSeDlePlatebnichSymbolu(ByVal aIco As Decimal, ByVal aRok As Int16,
                                                 ByVal aVarSym As Decimal, ByVal aSpecSym As Decimal,
                                                 ByVal aEnZpusobHledaniDleRoku As enZpusobHledaniDleRoku,
                                                 ByVal aDbServer As CDbServer)
            Dim lSQL As String
            Dim lPopisDbHodnot As CPolePopisuDbHodnot
            Dim lHodnotaIco As CDbHodnotaDecimal
            Dim lHodnotaVarSym As CDbHodnotaDecimal


            lPopisDbHodnot = CPohSplatkaData.PopisDbHodnot
            lSQL = "SELECT " & lPopisDbHodnot.DatSeznamSloupcuTabulky(False) &
                   " FROM " & aDbServer.DatJmenoDbSchematuSTeckou() & lPopisDbHodnot.DatNazevTabulky() &
                   " WHERE "
            lHodnotaIco = New CDbHodnotaDecimal
            lHodnotaIco.Hodnota = aIco

            ' The ico condition always comes first after WHERE. Every later condition is joined
            ' with AND to the whole statement text built so far.
            lSQL &= lHodnotaIco.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnot.DatPopisSTabulkou(CPohSplatkaData.enUdaj.ico))

            ' Roku filters on rok = aRok. NeHledat still adds a condition, rok = 0, so it matches
            ' only rows whose rok is 0 instead of ignoring the year. Any other mode adds no year
            ' condition, and aRok is then unused.
            Select Case aEnZpusobHledaniDleRoku
                Case enZpusobHledaniDleRoku.Roku
                    Dim lHodnotaRok As New CDbHodnotaInt16
                    lHodnotaRok.Hodnota = aRok
                    lSQL = SpojitSqlPodminky(lSQL, lHodnotaRok.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnot.DatPopisSTabulkou(CPohSplatkaData.enUdaj.rok)), enOperatorSqlDotazu.AND_OPERATOR)

                Case enZpusobHledaniDleRoku.NeHledat
                    Dim lHodnotaRok As New CDbHodnotaInt16
                    lHodnotaRok.Hodnota = 0
                    lSQL = SpojitSqlPodminky(lSQL, lHodnotaRok.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnot.DatPopisSTabulkou(CPohSplatkaData.enUdaj.rok)), enOperatorSqlDotazu.AND_OPERATOR)

            End Select
            lHodnotaVarSym = New CDbHodnotaDecimal
            lHodnotaVarSym.Hodnota = aVarSym

            ' var_sym is always required. When aVarSym is 0, only rows with var_sym 0 match.
            lSQL = SpojitSqlPodminky(lSQL, lHodnotaVarSym.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnot.DatPopisSTabulkou(CPohSplatkaData.enUdaj.var_sym)), enOperatorSqlDotazu.AND_OPERATOR)

            ' spec_sym filters only when it is positive. An aSpecSym of 0 or less leaves it out,
            ' while 308 adds spec_sym = 308 to the AND chain.
            If aSpecSym > 0 Then
                Dim lHodnotaSpecSym As CDbHodnotaDecimal
                lHodnotaSpecSym = New CDbHodnotaDecimal
                lHodnotaSpecSym.Hodnota = aSpecSym
                lSQL = SpojitSqlPodminky(lSQL, lHodnotaSpecSym.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnot.DatPopisSTabulkou(CPohSplatkaData.enUdaj.spec_sym)), enOperatorSqlDotazu.AND_OPERATOR)
            End If

            NaplnitSePodleSqlDotazu(lSQL, aDbServer)
        End Sub


        ''' <summary>
        ''' aDbServer is ByRef but is never reassigned here, so the caller's reference stays as it
        ''' was. Loads every row whose pohl column equals aPohledavkaId.
        ''' </summary>
        Public Sub NaplnitSeDleIdPohledavky(ByVal aPohledavkaId As Integer, ByRef aDbServer As CDbServer)
            Dim lSQL As String
            Dim lPopisDbHodnot As CPolePopisuDbHodnot
            Dim lHodnota As CDbHodnotaInt32

            lPopisDbHodnot = CPohSplatkaData.PopisDbHodnot
            lSQL = "SELECT " & lPopisDbHodnot.DatSeznamSloupcuTabulky(False) &
                   " FROM " & aDbServer.DatJmenoDbSchematuSTeckou() & lPopisDbHodnot.DatNazevTabulky() &
                   " WHERE "
            lHodnota = New CDbHodnotaInt32
            lHodnota.Hodnota = aPohledavkaId

            lSQL &= lHodnota.DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnot.DatPopisSTabulkou(CPohSplatkaData.enUdaj.pohl))
            NaplnitSePodleSqlDotazu(lSQL, aDbServer)
        End Sub


        Public Sub NaplnitPodleIdOcekavanePlatby(ByVal aIdOcekPlatby As Integer, ByVal aDbserver As CDbServer)
            Dim lSeznamIdSplatek As CInt32Sez
            Dim lOcekPlatbaSplatkaSez As New CPohAsSplatOcplatSez

            ' The CPohAsSplatOcplatSez link list is filled for aIdOcekPlatby and supplies the
            ' splatka ids, which are then loaded from poh_splat in one IN query.
            lOcekPlatbaSplatkaSez.NaplniPodleIdOcekavanePlatby(aIdOcekPlatby, aDbserver)
            lSeznamIdSplatek = lOcekPlatbaSplatkaSez.DatSeznamIdSplatek()
            ' With no linked instalments no query runs and the list is only cleared.
            If lSeznamIdSplatek.Count > 0 Then
                Dim lPoleIdSplatek As String
                Dim lPopisHodnot As CPolePopisuDbHodnot
                Dim lSql As String
                lPoleIdSplatek = lSeznamIdSplatek.DatSezCiselOddelenyCarkou

                lPopisHodnot = CPohSplatkaData.PopisDbHodnot
                ' Only the bare column name is taken here, through PopisHodnoty. The equality
                ' loaders instead pass the whole DatPopisSTabulkou description to a value object.
                lSql = "SELECT " & lPopisHodnot.DatSeznamSloupcuTabulky(False) &
                 " FROM " & aDbserver.DatJmenoDbSchematuSTeckou() & lPopisHodnot.DatNazevTabulky() &
                 " WHERE " & lPopisHodnot.DatPopisSTabulkou(CPohSplatkaData.enUdaj.splatka).PopisHodnoty.NazSloupceVDatabazi & " IN (" & lPoleIdSplatek & ")"

                NaplnitSePodleSqlDotazu(lSql, aDbserver)
            Else
                Me.Clear()
            End If
        End Sub

        ''' <summary>
        ''' Takes the server from CPohServer.DbServer instead of a parameter. Otherwise it clears
        ''' and fills the list the same way as the overload below.
        ''' </summary>
        Private Sub NaplnitSePodleSqlDotazu(ByVal aSql As String)
            Dim lDbServer As CDbServer
            Me.Clear()

            lDbServer = CPohServer.DbServer
            Dim dr As IDataReader = lDbServer.ProvestSqlDotaz(aSql)
            Do While dr.Read
                Me.Add(New CPohSplatkaData(dr, lDbServer.DatTypDatabaze))
            Loop
            dr.Close()
        End Sub


        ''' <summary>
        ''' The list is cleared before the query runs, so a failing query leaves it empty rather
        ''' than holding old rows. Each row becomes a CPohSplatkaData through its reader
        ''' constructor, and the reader is closed in Finally even when building a row throws.
        ''' </summary>
        Private Sub NaplnitSePodleSqlDotazu(ByVal aSql As String, ByVal aDbServer As CDbServer)
            Dim dr As IDataReader

            Me.Clear()
            dr = aDbServer.ProvestSqlDotaz(aSql)
            Try
                Do While dr.Read
                    Me.Add(New CPohSplatkaData(dr, aDbServer.DatTypDatabaze))
                Loop
            Finally
                dr.Close()
            End Try
        End Sub

    End Class
End Namespace
