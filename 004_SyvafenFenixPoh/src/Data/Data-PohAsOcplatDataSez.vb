' Loads rows of four association tables into typed row objects and lists of them. Each row class
' keeps a shared table description, built lazily from its enUdaj attributes, and a per-instance
' value set that is either created empty on demand or filled from the current row of a data
' reader. Each list class composes a SELECT with a WHERE condition in its public fill methods and
' hands it to its private NaplnitSePodleSqlDotazu, which clears the list, adds one row object per
' reader row and closes the reader. CPohAsPohlPohlDataSez also follows the stary_rok_pohl_id and
' novy_rok_pohl_id links recursively to collect a whole chain of rows.
Imports Syvafen.Fenix.Com
Imports Syvafen.Fenix.Data


Namespace Data

    ''' <summary>
    ''' One row of poh_as_ocplat_ocplat_uhrady, linking a predpis_ocplat_id to an uhrada_ocplat_id
    ''' together with uhrazena_castka, flagy and poznamka.
    ''' </summary>
    Friend Class CPohAsOcplatOcplatUhradyData

        ''' <summary>
        ''' Shared by all instances; it is built on the first read of PopisDbHodnot and reused
        ''' afterwards.
        ''' </summary>
        Private Shared mPolePopisuDbHodnot As CPolePopisuDbHodnot = Nothing
        Public Shared ReadOnly Property PopisDbHodnot As CPolePopisuDbHodnot
            Get
                If mPolePopisuDbHodnot Is Nothing Then
                    mPolePopisuDbHodnot = New CPolePopisuDbHodnot(CPohDbTabulky.poh_as_ocplat_ocplat_uhrady, GetType(enUdaj))
                End If
                Return mPolePopisuDbHodnot
            End Get
        End Property

        Private mPoleDbHodnot As CPoleDbHodnot
        Public ReadOnly Property PoleDbHodnot As CPoleDbHodnot
            Get
                ' Stays Nothing for instances made with New() until this first read creates an
                ' empty value set.
                If mPoleDbHodnot Is Nothing Then
                    mPoleDbHodnot = PopisDbHodnot.DatNovePoleDbHodnot()
                End If
                Return mPoleDbHodnot
            End Get
        End Property

        Public Sub New()
            mPoleDbHodnot = Nothing
        End Sub

        ''' <summary>
        ''' The caller must have called Read so that the reader is on the row to copy.
        ''' </summary>
        Friend Sub New(aDR As IDataReader, aTypDatabaze As CDbServer.enTypDatabaze)
            mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(aDR, aTypDatabaze)
        End Sub

        ''' <summary>
        ''' Member values are the indexes into the value set; the first member is marked as part of
        ''' the unique key.
        ''' </summary>
        Public Enum enUdaj As Short
            <FenDataAtr_SlozkaUnikatnihoKlice, FenDataAtr_Int32(CPohDbSloupce.id_as_ocplat_ocplat_uhrady, False)> id_as_ocplat_ocplat_uhrady = 0
            <FenDataAtr_Int32(CPohDbSloupce.predpis_ocplat_id, False)> predpis_ocplat_id = 1
            <FenDataAtr_Int32(CPohDbSloupce.uhrada_ocplat_id, False)> uhrada_ocplat_id = 2
            <FenDataAtr_Decimal(CPohDbSloupce.uhrazena_castka, False)> uhrazena_castka = 3
            <FenDataAtr_Int32(CPohDbSloupce.flagy, False)> flagy = 4
            <FenDataAtr_StringFix(CPohDbSloupce.poznamka, False, 50)> poznamka = 5
        End Enum
    End Class

    ''' <summary>
    ''' List of CPohAsOcplatOcplatUhradyData rows; each fill method below replaces the previous
    ''' contents.
    ''' </summary>
    Friend Class CPohAsOcplatOcplatUhradyDataSez
        Inherits List(Of CPohAsOcplatOcplatUhradyData)

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' aSezIdPohledavek is inserted as plain text into an IN list, so it must already be a
        ''' comma-separated list valid inside IN (...). For "5,7" the subquery selects ocplat from
        ''' poh_ocplat where pohl IN (5,7). The outer query then returns the association rows whose
        ''' predpis_ocplat_id or uhrada_ocplat_id is one of those ocplat values.
        ''' </summary>
        Friend Sub NaplnitPodleSeznamuIdPohledavek(aSezIdPohledavek As String, aDbServer As CDbServer)
            ' Len returns 0 for Nothing as well, so both an empty string and Nothing skip the
            ' query.
            If Len(aSezIdPohledavek) > 0 Then
                Dim pPopisTabulky As CPolePopisuDbHodnot = CPohAsOcplatOcplatUhradyData.PopisDbHodnot

                Dim pSql As String
                Dim pSqlDotazNaOcplaty As String
                Dim pSqlDotazOper As String

                pSqlDotazNaOcplaty = "SELECT " & CPohDbSloupce.ocplat & " FROM " & aDbServer.DatJmenoDbSchematuSTeckou & CPohDbTabulky.poh_ocplat &
                " WHERE " & CPohDbSloupce.pohl & " IN (" & aSezIdPohledavek & ")"

                pSqlDotazOper = "SELECT  " & pPopisTabulky.DatSeznamSloupcuTabulky(False) &
                                " FROM " & aDbServer.DatJmenoDbSchematuSTeckou & pPopisTabulky.DatNazevTabulky

                ' Both halves use the same column list, as UNION requires. Plain UNION also
                ' removes duplicates, so a row matching on both columns appears once.
                pSql = pSqlDotazOper &
                        " WHERE (" & CPohDbSloupce.predpis_ocplat_id & " IN (" & pSqlDotazNaOcplaty & "))"
                pSql &= " UNION "
                pSql &= pSqlDotazOper &
                        " WHERE (" & CPohDbSloupce.uhrada_ocplat_id & " IN (" & pSqlDotazNaOcplaty & "))"

                NaplnitSePodleSqlDotazu(pSql, aDbServer)
            Else
                ' Without ids the list is emptied rather than left holding rows from an earlier
                ' fill.
                Me.Clear()
            End If
        End Sub

        ''' <summary>
        ''' Clears first, so the list holds only the rows of the latest query. The query is executed
        ''' on aDbServer.
        ''' </summary>
        Private Sub NaplnitSePodleSqlDotazu(aSql As String, aDbServer As CDbServer)
            ' If a row fails to load, the exception propagates after Close, and the list keeps the
            ' rows added before the failure.
            Dim pDR As IDataReader

            Me.Clear()

            With aDbServer
                pDR = .ProvestSqlDotaz(aSql)

                Try
                    Do While pDR.Read
                        Me.Add(New CPohAsOcplatOcplatUhradyData(pDR, .DatTypDatabaze))
                    Loop
                Finally
                    ' Close in Finally releases the reader even when the loop or a row constructor
                    ' throws.
                    pDR.Close()
                End Try
            End With
        End Sub
    End Class


    ''' <summary>
    ''' One row of poh_as_ocplat_podrozvaha, pairing an oc_plat_master with an oc_plat_podrozvaha
    ''' under its own key. It follows the same lazy description and value-set pattern as the class
    ''' above.
    ''' </summary>
    Friend Class CPohAsOcplatPodrozvahaData
        Private Shared mPolePopisuDbHodnot As CPolePopisuDbHodnot = Nothing
        Public Shared ReadOnly Property PopisDbHodnot As CPolePopisuDbHodnot
            Get
                If mPolePopisuDbHodnot Is Nothing Then
                    mPolePopisuDbHodnot = New CPolePopisuDbHodnot(CPohDbTabulky.poh_as_ocplat_podrozvaha, GetType(enUdaj))
                End If
                Return mPolePopisuDbHodnot
            End Get
        End Property

        Private mPoleDbHodnot As CPoleDbHodnot
        Public ReadOnly Property PoleDbHodnot As CPoleDbHodnot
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

        Friend Sub New(aDR As IDataReader, aTypDatabaze As CDbServer.enTypDatabaze)
            mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(aDR, aTypDatabaze)
        End Sub

        ''' <summary>
        ''' Values 0 to 2 index the value set, and enDbSloupce repeats them under the same names.
        ''' </summary>
        Public Enum enUdaj As Short
            <FenDataAtr_SlozkaUnikatnihoKlice, FenDataAtr_Int32(CPohDbSloupce.id_poh_as_ocplat_podrozvaha, False)> id_poh_as_ocplat_podrozvaha = 0
            <FenDataAtr_Int32(CPohDbSloupce.oc_plat_master, False)> oc_plat_master = 1
            <FenDataAtr_Int32(CPohDbSloupce.oc_plat_podrozvaha, False)> oc_plat_podrozvaha = 2
        End Enum

        ''' <summary>
        ''' Indexes of the values under the names CPohAsOcplatPodrozvaha uses.
        ''' </summary>
        Public Enum enDbSloupce As Short
            id_poh_as_ocplat_podrozvaha = enUdaj.id_poh_as_ocplat_podrozvaha
            oc_plat_master = enUdaj.oc_plat_master
            oc_plat_podrozvaha = enUdaj.oc_plat_podrozvaha
        End Enum
    End Class

    ''' <summary>
    ''' List of CPohAsOcplatPodrozvahaData rows; each fill method selects on one column and replaces
    ''' the current contents.
    ''' </summary>
    Friend Class CPohAsOcplatPodrozvahaDataSez
        Inherits List(Of CPohAsOcplatPodrozvahaData)

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Selects all columns where oc_plat_master equals the id; DISTINCT drops identical rows
        ''' from the result.
        ''' </summary>
        Public Sub NaplnitPodleOcplatMaster(aIdOcplatMaster As Integer, aDbServer As CDbServer)

            Dim pPopisTabulky As CPolePopisuDbHodnot = CPohAsOcplatPodrozvahaData.PopisDbHodnot

            Dim pSql As String

            pSql = "SELECT DISTINCT " & pPopisTabulky.DatSeznamSloupcuTabulky(False) &
            " FROM " & aDbServer.DatJmenoDbSchematuSTeckou & pPopisTabulky.DatNazevTabulky & " WHERE "

            Dim pPopis As CPopisDbHodnotySTabulkou = pPopisTabulky.DatPopisSTabulkou(CPohAsOcplatPodrozvahaData.enUdaj.oc_plat_master)
            ' The value object from the column description receives the id first, because
            ' DatSqlPodminku_Rovno builds the condition from it and from the column description.
            With CType(pPopis.PopisHodnoty.DatDbHodnotu, CDbHodnotaInt32)
                .Hodnota = aIdOcplatMaster
                pSql &= .DatSqlPodminku_Rovno(aDbServer, pPopis)
            End With

            NaplnitSePodleSqlDotazu(pSql, aDbServer)
        End Sub

        ''' <summary>
        ''' Same query as NaplnitPodleOcplatMaster, but filtered on oc_plat_podrozvaha.
        ''' </summary>
        Public Sub NaplnitPodleOcplatPodrozvaha(aOcplatPodrozvana As Integer, aDbServer As CDbServer)

            Dim pPopisTabulky As CPolePopisuDbHodnot = CPohAsOcplatPodrozvahaData.PopisDbHodnot

            Dim pSql As String

            pSql = "SELECT DISTINCT " & pPopisTabulky.DatSeznamSloupcuTabulky(False) &
            " FROM " & aDbServer.DatJmenoDbSchematuSTeckou & pPopisTabulky.DatNazevTabulky & " WHERE "

            Dim pPopis As CPopisDbHodnotySTabulkou = pPopisTabulky.DatPopisSTabulkou(CPohAsOcplatPodrozvahaData.enUdaj.oc_plat_podrozvaha)
            With CType(pPopis.PopisHodnoty.DatDbHodnotu, CDbHodnotaInt32)
                .Hodnota = aOcplatPodrozvana
                pSql &= .DatSqlPodminku_Rovno(aDbServer, pPopis)
            End With

            NaplnitSePodleSqlDotazu(pSql, aDbServer)
        End Sub


        Private Sub NaplnitSePodleSqlDotazu(aSql As String, aDbServer As CDbServer)
            Dim pDR As IDataReader

            ' Because the list is cleared first, a query that returns nothing leaves it empty.
            Me.Clear()

            pDR = aDbServer.ProvestSqlDotaz(aSql)

            Try
                Do While pDR.Read
                    Me.Add(New CPohAsOcplatPodrozvahaData(pDR, aDbServer.DatTypDatabaze))
                Loop
            Finally
                ' Closed in Finally, so a failure while reading still releases the reader.
                pDR.Close()
            End Try

        End Sub

    End Class


    ''' <summary>
    ''' 06.08.2019: Nastavení nadpolí v rámci podrozvahových položek pohledávek
    ''' </summary>
    Friend Class CPohAsPohlPodrozvahaData

        ''' <summary>
        ''' Shared description of poh_as_pohl_podrozvaha, built once on first use.
        ''' </summary>
        Private Shared mPolePopisuDbHodnot As CPolePopisuDbHodnot = Nothing
        Public Shared ReadOnly Property PopisDbHodnot As CPolePopisuDbHodnot
            Get
                If mPolePopisuDbHodnot Is Nothing Then
                    mPolePopisuDbHodnot = New CPolePopisuDbHodnot(CPohDbTabulky.poh_as_pohl_podrozvaha, GetType(enUdaj))
                End If
                Return mPolePopisuDbHodnot
            End Get
        End Property

        Private mPoleDbHodnot As CPoleDbHodnot
        Public ReadOnly Property PoleDbHodnot As CPoleDbHodnot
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

        Friend Sub New(aDR As IDataReader, aTypDatabaze As CDbServer.enTypDatabaze)
            mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(aDR, aTypDatabaze)
        End Sub

        ''' <summary>
        ''' puvpohl and vyppohl reuse values 1 and 2, so they address the pohl_master and
        ''' pohl_podrozvaha values.
        ''' </summary>
        Public Enum enUdaj As Short
            <FenDataAtr_SlozkaUnikatnihoKlice, FenDataAtr_Int32(CPohDbSloupce.id_poh_as_pohl_podrozvaha, False)> id_poh_as_pohl_podrozvaha = 0
            <FenDataAtr_Int32(CPohDbSloupce.pohl_master, False)> pohl_master = 1
            <FenDataAtr_Int32(CPohDbSloupce.pohl_podrozvaha, False)> pohl_podrozvaha = 2
            ' names of the same columns used by other versions of the callers
            puvpohl = pohl_master
            vyppohl = pohl_podrozvaha
        End Enum

        ''' <summary>
        ''' Indexes of the values under the names CPohAsPohlPodrozvaha uses.
        ''' </summary>
        Public Enum enDbSloupce As Short
            id_poh_as_pohl_podrozvaha = enUdaj.id_poh_as_pohl_podrozvaha
            pohl_master = enUdaj.pohl_master
            pohl_podrozvaha = enUdaj.pohl_podrozvaha
        End Enum
    End Class

    ''' <summary>
    ''' List of CPohAsPohlPodrozvahaData rows, filled either by pohl_master or by pohl_podrozvaha.
    ''' </summary>
    Friend Class CPohAsPohlPodrozvahaDataSez
        Inherits List(Of CPohAsPohlPodrozvahaData)

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Returns the rows whose pohl_master equals the id; with no match the list ends up empty.
        ''' </summary>
        Public Sub NaplnitPodlePohledavkyMaster(aIdPohledavkyMaster As Integer, aDbServer As CDbServer)

            Dim pPopisTabulky As CPolePopisuDbHodnot = CPohAsPohlPodrozvahaData.PopisDbHodnot

            Dim pSql As String

            pSql = "SELECT DISTINCT " & pPopisTabulky.DatSeznamSloupcuTabulky(False) &
            " FROM " & aDbServer.DatJmenoDbSchematuSTeckou & pPopisTabulky.DatNazevTabulky & " WHERE "

            Dim pPopis As CPopisDbHodnotySTabulkou = pPopisTabulky.DatPopisSTabulkou(CPohAsPohlPodrozvahaData.enUdaj.pohl_master)
            With CType(pPopis.PopisHodnoty.DatDbHodnotu, CDbHodnotaInt32)
                .Hodnota = aIdPohledavkyMaster
                pSql &= .DatSqlPodminku_Rovno(aDbServer, pPopis)
            End With

            NaplnitSePodleSqlDotazu(pSql, aDbServer)
        End Sub

        ''' <summary>
        ''' Counterpart of NaplnitPodlePohledavkyMaster on the pohl_podrozvaha column.
        ''' </summary>
        Public Sub NaplnitPodlePohledavkyPodrozvaha(aIdPohledavkySlave As Integer, aDbServer As CDbServer)

            Dim pPopisTabulky As CPolePopisuDbHodnot = CPohAsPohlPodrozvahaData.PopisDbHodnot

            Dim pSql As String

            pSql = "SELECT DISTINCT " & pPopisTabulky.DatSeznamSloupcuTabulky(False) &
            " FROM " & aDbServer.DatJmenoDbSchematuSTeckou & pPopisTabulky.DatNazevTabulky & " WHERE "

            Dim pPopis As CPopisDbHodnotySTabulkou = pPopisTabulky.DatPopisSTabulkou(CPohAsPohlPodrozvahaData.enUdaj.pohl_podrozvaha)
            With CType(pPopis.PopisHodnoty.DatDbHodnotu, CDbHodnotaInt32)
                .Hodnota = aIdPohledavkySlave
                pSql &= .DatSqlPodminku_Rovno(aDbServer, pPopis)
            End With

            NaplnitSePodleSqlDotazu(pSql, aDbServer)
        End Sub


        ''' <summary>
        ''' Clears, then adds one row object per reader row until Read returns False; the reader is
        ''' closed in Finally.
        ''' </summary>
        Private Sub NaplnitSePodleSqlDotazu(aSql As String, aDbServer As CDbServer)
            Dim pDR As IDataReader

            Me.Clear()

            pDR = aDbServer.ProvestSqlDotaz(aSql)

            Try
                Do While pDR.Read
                    Me.Add(New CPohAsPohlPodrozvahaData(pDR, aDbServer.DatTypDatabaze))
                Loop
            Finally
                pDR.Close()
            End Try

        End Sub

    End Class

    ''' <summary>
    ''' 05.09.2019: Řešení asociací pohledávek
    ''' </summary>
    Friend Class CPohAsPohlPohlData

        ''' <summary>
        ''' Shared description of poh_as_pohl_pohl, whose rows link a stary_rok_pohl_id with a
        ''' novy_rok_pohl_id and a stary_rok.
        ''' </summary>
        Private Shared mPolePopisuDbHodnot As CPolePopisuDbHodnot = Nothing
        Public Shared ReadOnly Property PopisDbHodnot As CPolePopisuDbHodnot
            Get
                If mPolePopisuDbHodnot Is Nothing Then
                    mPolePopisuDbHodnot = New CPolePopisuDbHodnot(CPohDbTabulky.poh_as_pohl_pohl, GetType(enUdaj))
                End If
                Return mPolePopisuDbHodnot
            End Get
        End Property

        Private mPoleDbHodnot As CPoleDbHodnot
        Public ReadOnly Property PoleDbHodnot As CPoleDbHodnot
            Get
                If mPoleDbHodnot Is Nothing Then
                    mPoleDbHodnot = PopisDbHodnot.DatNovePoleDbHodnot()
                End If
                Return mPoleDbHodnot
            End Get
        End Property


        ''' <summary>
        ''' Reads the field directly rather than through PoleDbHodnot, so the instance must have
        ''' been filled from a reader. The cast matches the Int32 attribute on stary_rok_pohl_id.
        ''' </summary>
        Public ReadOnly Property IdStaryRok As Integer
            Get
                With DirectCast(mPoleDbHodnot.DatHodnotu(enUdaj.stary_rok_pohl_id), CDbHodnotaInt32)
                    Return .Hodnota
                End With
            End Get

        End Property

        ''' <summary>
        ''' Same as IdStaryRok, but for novy_rok_pohl_id; the history walk uses it to step toward
        ''' newer rows.
        ''' </summary>
        Public ReadOnly Property IdNovyRok As Integer
            Get
                With DirectCast(mPoleDbHodnot.DatHodnotu(enUdaj.novy_rok_pohl_id), CDbHodnotaInt32)
                    Return .Hodnota
                End With
            End Get

        End Property

        Public Sub New()
            mPoleDbHodnot = Nothing
        End Sub

        Friend Sub New(aDR As IDataReader, aTypDatabaze As CDbServer.enTypDatabaze)
            mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(aDR, aTypDatabaze)
        End Sub

        ''' <summary>
        ''' stary_rok is declared Int16 while the two ids are Int32, which is why the properties
        ''' above cast to CDbHodnotaInt32.
        ''' </summary>
        Public Enum enUdaj As Short
            <FenDataAtr_SlozkaUnikatnihoKlice, FenDataAtr_Int32(CPohDbSloupce.id_as_pohl_pohl, False)> id_as_pohl_pohl = 0
            <FenDataAtr_Int32(CPohDbSloupce.stary_rok_pohl_id, False)> stary_rok_pohl_id = 1
            <FenDataAtr_Int16(CPohDbSloupce.stary_rok, False)> stary_rok = 2
            <FenDataAtr_Int32(CPohDbSloupce.novy_rok_pohl_id, False)> novy_rok_pohl_id = 3
        End Enum
    End Class

    ''' <summary>
    ''' List of CPohAsPohlPohlData rows; the history methods build a chain of linked rows in it.
    ''' </summary>
    Friend Class CPohAsPohlPohlDataSez
        Inherits List(Of CPohAsPohlPohlData)

        Public Sub New()
            MyBase.New()
        End Sub

        Private Sub NaplnitSePodleSeznamuIdPohledavek(aSezId As CInt32Sez, aDbServer As CDbServer)
            If aSezId.Count > 0 Then

                Dim pPopisTabulky As CPolePopisuDbHodnot = CPohAsPohlPohlData.PopisDbHodnot

                Dim pSql As String

                pSql = "SELECT " & pPopisTabulky.DatSeznamSloupcuTabulky(False) &
                " FROM " & aDbServer.DatJmenoDbSchematuSTeckou & pPopisTabulky.DatNazevTabulky & " WHERE (" & _
                pPopisTabulky.DatPopis(CPohAsPohlPohlData.enUdaj.novy_rok_pohl_id).NazSloupceVDatabazi & " IN (" & aSezId.DatSezCiselOddelenyCarkou & "))" & _
                " OR (" & pPopisTabulky.DatPopis(CPohAsPohlPohlData.enUdaj.stary_rok_pohl_id).NazSloupceVDatabazi & " IN (" & aSezId.DatSezCiselOddelenyCarkou & "))"

                NaplnitSePodleSqlDotazu(pSql, aDbServer)
            Else
                Me.Clear()
            End If
        End Sub


        ''' <summary>
        ''' 29.10.2019: Načte do seznamu asociace pohledávek mířících vždy ke starším roků
        ''' </summary>
        ''' <param name="aIdPohledavky">Identifikátor pohledávky, pro kterou je seznam hledán</param>
        ''' <param name="aDbServer">Zdroj dat</param>
        Friend Sub NaplnitSeHistoriiPohledavkySmeremKeStarsimRokum(aIdPohledavky As Integer, aDbServer As CDbServer)
            ' Walks the chain toward older rows. It loads the row whose novy_rok_pohl_id equals
            ' the id, then repeats with that row's stary_rok_pohl_id. Take rows A (stary 10, novy
            ' 20) and B (stary 20, novy 30): a call with 30 finds B, the recursive call with 20
            ' finds A, and the call with 10 finds nothing, so the list ends as B, A. No matching
            ' row ends the walk; more than one row throws.
            Dim pPopisTbl As CPolePopisuDbHodnot = CPohAsPohlPohlData.PopisDbHodnot

            Dim pPopisSloupce As CPopisDbHodnotySTabulkou = pPopisTbl.DatPopisSTabulkou(CPohAsPohlPohlData.enUdaj.novy_rok_pohl_id)
            ' A fresh value object holds the id and renders the equality condition against the
            ' novy_rok_pohl_id column description.
            Dim pDBHod As CDbHodnotaInt32 = New CDbHodnotaInt32() With {.Hodnota = aIdPohledavky}

            Dim pSql = "SELECT " & pPopisTbl.DatSeznamSloupcuTabulky(False) &
                " FROM " & aDbServer.DatJmenoDbSchematuSTeckou & pPopisTbl.DatNazevTabulky & " WHERE " & pDBHod.DatSqlPodminku_Rovno(aDbServer, pPopisSloupce)
            ' The fill clears the list, so any earlier contents are discarded.
            Me.NaplnitSePodleSqlDotazu(pSql, aDbServer)

            If Me.Count = 1 Then
                Dim pPohl As CPohAsPohlPohlData = Me(0)
                ' A separate list is needed because each fill clears its own list; filling Me
                ' again would drop the row just found.
                Dim pSezPohl As CPohAsPohlPohlDataSez = New CPohAsPohlPohlDataSez()
                pSezPohl.NaplnitSeHistoriiPohledavkySmeremKeStarsimRokum(pPohl.IdStaryRok, aDbServer)

                ' Older rows are appended after Me(0), so the list runs in chain order from the
                ' starting row backward.
                For Each pPohlTemp As CPohAsPohlPohlData In pSezPohl
                    Me.Add(pPohlTemp)
                Next

            ElseIf Me.Count > 1 Then
                ' Two rows with the same novy_rok_pohl_id would branch the chain. The rows already
                ' read stay in the list when this is thrown.
                Throw New Exception("interni chyba: (Me.Count > 1) (aIdPohledavky=" & aIdPohledavky.ToString & ").")
            End If

        End Sub


        ''' <summary>
        ''' 29.10.2019: Načte do seznamu historii pohledávky smerem k mladším rokům
        ''' </summary>
        ''' <param name="aIdPohledavky">Identifikátor pohledávky, pro kterou je seznam hledán</param>
        ''' <param name="aDbServer">Zdroj dat</param>
        Friend Sub NaplnitSeHistoriiPohledavkySmeremKMladsimRokum(aIdPohledavky As Integer, aDbServer As CDbServer)
            ' Mirror of the older-year walk. It matches stary_rok_pohl_id and continues with
            ' IdNovyRok, so with A and B from above, a call with 10 yields A, B.
            Dim pPopisTbl As CPolePopisuDbHodnot = CPohAsPohlPohlData.PopisDbHodnot

            Dim pPopisSloupce As CPopisDbHodnotySTabulkou = pPopisTbl.DatPopisSTabulkou(CPohAsPohlPohlData.enUdaj.stary_rok_pohl_id)
            Dim pDBHod As CDbHodnotaInt32 = New CDbHodnotaInt32() With {.Hodnota = aIdPohledavky}

            Dim pSql = "SELECT " & pPopisTbl.DatSeznamSloupcuTabulky(False) &
                " FROM " & aDbServer.DatJmenoDbSchematuSTeckou & pPopisTbl.DatNazevTabulky & " WHERE " & pDBHod.DatSqlPodminku_Rovno(aDbServer, pPopisSloupce)
            Me.NaplnitSePodleSqlDotazu(pSql, aDbServer)

            If Me.Count = 1 Then
                Dim pPohl As CPohAsPohlPohlData = Me(0)
                Dim pSezPohl As CPohAsPohlPohlDataSez = New CPohAsPohlPohlDataSez()
                pSezPohl.NaplnitSeHistoriiPohledavkySmeremKMladsimRokum(pPohl.IdNovyRok, aDbServer)

                For Each pPohlTemp As CPohAsPohlPohlData In pSezPohl
                    Me.Add(pPohlTemp)
                Next

            ElseIf Me.Count > 1 Then
                ' Raised when two rows share the same stary_rok_pohl_id, because the walk cannot
                ' pick one of them.
                Throw New Exception("interni chyba: (Me.Count > 1) (aIdPohledavky=" & aIdPohledavky.ToString & ").")
            End If
        End Sub

        ''' <summary>
        ''' Clears first. Rows are read from aDbServer.
        ''' </summary>
        Private Sub NaplnitSePodleSqlDotazu(aSql As String, aDbServer As CDbServer)
            ' Used by both history walks. If reading fails, the reader is still closed and the
            ' exception passes to the caller.
            Dim pDR As IDataReader

            Me.Clear()

            With aDbServer
                pDR = .ProvestSqlDotaz(aSql)

                Try
                    Do While pDR.Read
                        Me.Add(New CPohAsPohlPohlData(pDR, .DatTypDatabaze))
                    Loop
                Finally
                    pDR.Close()
                End Try
            End With
        End Sub

    End Class

End Namespace
