' Loads rows of poh_as_splat_ocplat, each linking a splatka_id with an ocplat_id plus a castka and
' flagy, into CPohAsSplatOcplatData objects. The row class keeps a shared description, built
' lazily from its enUdaj attributes, and a per-instance value set that is created empty on demand
' or copied from the current reader row. CPohAsSplatOcplatDataSez selects rows by a single splatka
' or ocplat id, or by a CInt32Sez of ids through subquery text supplied by CPredpisDataSez and
' CPohSplatkaDataSez. Every fill replaces the list contents.
Imports Syvafen.Fenix.Com
Imports Syvafen.Fenix.Data

Namespace Data

    Friend Class CPohAsSplatOcplatData
        ''' <summary>
        ''' Built on the first read and shared by every instance.
        ''' </summary>
        Private Shared mPolePopisuDbHodnot As CPolePopisuDbHodnot = Nothing
        Public Shared ReadOnly Property PopisDbHodnot As CPolePopisuDbHodnot
            Get
                If mPolePopisuDbHodnot Is Nothing Then
                    mPolePopisuDbHodnot = New CPolePopisuDbHodnot(CPohDbTabulky.poh_as_splat_ocplat, GetType(enUdaj))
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

        ''' <summary>
        ''' The caller must have called Read on aDR before this.
        ''' </summary>
        Friend Sub New(aDR As IDataReader, aTypDatabaze As CDbServer.enTypDatabaze)
            mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(aDR, aTypDatabaze)
        End Sub

        ''' <summary>
        ''' flagy is declared Int16 here, matching the Short-based enFlagy below.
        ''' </summary>
        Public Enum enUdaj As Short
            <FenDataAtr_SlozkaUnikatnihoKlice, FenDataAtr_Int32(CPohDbSloupce.id_as_splat_ocplat, False)> id_as_splat_ocplat = 0
            <FenDataAtr_Int32(CPohDbSloupce.splatka_id, False)> splatka_id = 1
            <FenDataAtr_Int32(CPohDbSloupce.ocplat_id, False)> ocplat_id = 2
            <FenDataAtr_Decimal(CPohDbSloupce.castka, False)> castka = 3
            <FenDataAtr_Int16(CPohDbSloupce.flagy, False)> flagy = 4
        End Enum

        ''' <summary>
        ''' Indexes of the values under the names CPohAsSplatOcplat uses.
        ''' </summary>
        Public Enum enDbSloupce As Short
            ''' <summary>
            ''' id is the short name for the key value at index 0.
            ''' </summary>
            id = enUdaj.id_as_splat_ocplat
            splatka_id = enUdaj.splatka_id
            ocplat_id = enUdaj.ocplat_id
            castka = enUdaj.castka
            flagy = enUdaj.flagy
        End Enum

        ''' <summary>
        ''' Bits of the flagy column.
        ''' </summary>
        Public Enum enFlagy As Short
            Aktivni = 1
        End Enum
    End Class

    ''' <summary>
    ''' Řeší asociaci splátek a očekávaných plateb
    ''' </summary>
    Friend Class CPohAsSplatOcplatDataSez
        Inherits List(Of CPohAsSplatOcplatData)

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Combines two subqueries. The first matches rows whose ocplat_id is among the ocplat
        ''' values selected by the CPredpisDataSez text; the second matches rows whose splatka_id is
        ''' among the splatka values selected by the CPohSplatkaDataSez text. Each helper's text is
        ''' appended right after the selected column name, so it continues that inner SELECT.
        ''' </summary>
        Friend Sub NaplnitPodleSeznamuIdPohledavek(aSezIdPohledavek As CInt32Sez, aDbServer As CDbServer)
            Dim pPopisTabulky As CPolePopisuDbHodnot = CPohAsSplatOcplatData.PopisDbHodnot

            Dim pSqlDotazNaSplatkyA As String
            Dim pSqlDotazNaOcplatyA As String
            Dim pSqlDotazA As String
            Dim pSqlDotaz As String

            pSqlDotazA = "SELECT " & pPopisTabulky.DatSeznamSloupcuTabulky(False) & _
            " FROM " & aDbServer.DatJmenoDbSchematuSTeckou & pPopisTabulky.DatNazevTabulky &
            " WHERE "

            pSqlDotazNaOcplatyA = "(" & pPopisTabulky.DatPopis(CPohAsSplatOcplatData.enUdaj.ocplat_id).NazSloupceVDatabazi & " IN " &
            "(SELECT " & CPredpisData.PopisDbHodnot.DatPopis(CPredpisData.enUdaj.ocplat).NazSloupceVDatabazi &
            CPredpisDataSez.DatSqlProNacteniPredpisuPodleSeznamuIdPohledavek(aSezIdPohledavek, aDbServer) &
            "))"

            pSqlDotazNaSplatkyA = "(" & pPopisTabulky.DatPopis(CPohAsSplatOcplatData.enUdaj.splatka_id).NazSloupceVDatabazi & " IN " &
            "(SELECT " & CPohSplatkaData.PopisDbHodnot.DatPopis(CPohSplatkaData.enUdaj.splatka).NazSloupceVDatabazi &
            CPohSplatkaDataSez.DatSqlProNacteniSplatekPodleSeznamuIdPohledavek(aSezIdPohledavek, aDbServer) &
            "))"

            pSqlDotaz = ""
            pSqlDotaz = pSqlDotazA & pSqlDotazNaOcplatyA
            ' UNION drops duplicate rows, so a link matched through both its ocplat and its
            ' splatka appears once.
            pSqlDotaz &= " UNION "
            pSqlDotaz &= pSqlDotazA & pSqlDotazNaSplatkyA

            NaplnitSePodleSqlDotazu(pSqlDotaz, aDbServer)
        End Sub

        ''' <summary>
        ''' Returns the distinct rows for one splatka_id. The value object from the column
        ''' description is set before the condition is rendered from it.
        ''' </summary>
        Friend Sub NaplnitPodleIdSplatky(aIdSplatky As Integer, aDbServer As CDbServer)
            Dim pPopisTabulky As CPolePopisuDbHodnot = CPohAsSplatOcplatData.PopisDbHodnot

            Dim pSql As String

            pSql = "SELECT DISTINCT " & pPopisTabulky.DatSeznamSloupcuTabulky(False) & _
            " FROM " & aDbServer.DatJmenoDbSchematuSTeckou & pPopisTabulky.DatNazevTabulky & " WHERE "

            Dim pPopis As CPopisDbHodnotySTabulkou = pPopisTabulky.DatPopisSTabulkou(CPohAsSplatOcplatData.enUdaj.splatka_id)
            With CType(pPopis.PopisHodnoty.DatDbHodnotu, CDbHodnotaInt32)
                .Hodnota = aIdSplatky
                pSql &= .DatSqlPodminku_Rovno(aDbServer, pPopis)
            End With

            NaplnitSePodleSqlDotazu(pSql, aDbServer)
        End Sub

        ''' <summary>
        ''' Same as NaplnitPodleIdSplatky, but filtered on ocplat_id.
        ''' </summary>
        Friend Sub NaplnitPodleIdOcekavanePlatby(aIdOcekavanaPlatba As Integer, aDbServer As CDbServer)
            Dim pPopisTabulky As CPolePopisuDbHodnot = CPohAsSplatOcplatData.PopisDbHodnot

            Dim pSql As String

            pSql = "SELECT DISTINCT " & pPopisTabulky.DatSeznamSloupcuTabulky(False) &
            " FROM " & aDbServer.DatJmenoDbSchematuSTeckou & pPopisTabulky.DatNazevTabulky & " WHERE "

            Dim pPopis As CPopisDbHodnotySTabulkou = pPopisTabulky.DatPopisSTabulkou(CPohAsSplatOcplatData.enUdaj.ocplat_id)
            With CType(pPopis.PopisHodnoty.DatDbHodnotu, CDbHodnotaInt32)
                .Hodnota = aIdOcekavanaPlatba
                pSql &= .DatSqlPodminku_Rovno(aDbServer, pPopis)
            End With

            NaplnitSePodleSqlDotazu(pSql, aDbServer)
        End Sub

        ''' <summary>
        ''' Clears the list, adds one row object per reader row, and closes the reader in Finally
        ''' even if reading throws.
        ''' </summary>
        Private Sub NaplnitSePodleSqlDotazu(aSql As String, aDbServer As CDbServer)
            Dim pDR As IDataReader

            Me.Clear()

            pDR = aDbServer.ProvestSqlDotaz(aSql)

            Try
                Do While pDR.Read
                    Me.Add(New CPohAsSplatOcplatData(pDR, aDbServer.DatTypDatabaze))
                Loop
            Finally
                pDR.Close()
            End Try
        End Sub

    End Class

End Namespace
