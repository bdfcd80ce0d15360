' Loads and describes rows of claim-related link tables. Each data class keeps one shared column
' description, built lazily from the attributes on its enUdaj enum. Each instance lazily gets its
' own value array from that description. The list classes build a SELECT DISTINCT over all
' described columns and append one equality condition on a single key column. They run the query
' through CDbServer and turn each reader row into a data object with the reader-based constructor.
Imports System.Data.SqlClient
Imports Syvafen.Fenix.Poh.Data.CPohAsUkonDluznikData.enUdaj
Imports Syvafen.Fenix.Data

Namespace Data


#Region "CPohAsTyppohTyppohDataSez"

    Friend Class CPohAsTyppohTyppohDataSez
        Inherits List(Of CPohAsTyppohTyppohData)


        ''' <summary>
        ''' Fills the list with rows whose id_typpoh_master equals the given type id. Any earlier
        ''' contents are discarded by the shared fill routine.
        ''' </summary>
        Public Sub NaplnitPodleTypuMaster(ByVal aIdTypPohledavkyMaster As Short, ByVal aDbServer As CDbServer)
            Dim PolePopisuDbHodnot As CPolePopisuDbHodnot = CPohAsTyppohTyppohData.PopisDbHodnot

            ' The text always ends with WHERE, so exactly one condition must be appended below.
            ' The table name is prefixed with the server's schema name, which already carries its
            ' trailing dot.
            Dim Sql As String = "SELECT DISTINCT " & PolePopisuDbHodnot.DatSeznamSloupcuTabulky(False) & " FROM " & aDbServer.DatJmenoDbSchematuSTeckou() & PolePopisuDbHodnot.DatNazevTabulky() & " WHERE "

            Dim PopisSTbl = PolePopisuDbHodnot.DatPopisSTabulkou(CPohAsTyppohTyppohData.enUdaj.id_typpoh_master)
            ' The value object comes from the column's own description, so the declared type
            ' (Int16 here) must match that column. After Hodnota is set, the value builds the
            ' equality condition itself for the given server.
            Dim DbHodnota As CDbHodnotaInt16 = PopisSTbl.PopisHodnoty.DatDbHodnotu
            DbHodnota.Hodnota = aIdTypPohledavkyMaster
            Sql &= DbHodnota.DatSqlPodminku_Rovno(aDbServer, PopisSTbl)

            NaplnitSePodleSqlDotazu(Sql, aDbServer)
        End Sub

        ''' <summary>
        ''' Builds the same query as NaplnitPodleTypuMaster but filters on id_typpoh_slave instead.
        ''' </summary>
        Public Sub NaplnitPodleTypuSlave(ByVal aIdTypPohledavkySlave As Short, ByVal aDbServer As CDbServer)
            Dim PolePopisuDbHodnot As CPolePopisuDbHodnot = CPohAsTyppohTyppohData.PopisDbHodnot

            Dim Sql As String = "SELECT DISTINCT " & PolePopisuDbHodnot.DatSeznamSloupcuTabulky(False) & " FROM " & aDbServer.DatJmenoDbSchematuSTeckou() & PolePopisuDbHodnot.DatNazevTabulky() & " WHERE "

            Dim PopisSTbl = PolePopisuDbHodnot.DatPopisSTabulkou(CPohAsTyppohTyppohData.enUdaj.id_typpoh_slave)
            Dim DbHodnota As CDbHodnotaInt16 = PopisSTbl.PopisHodnoty.DatDbHodnotu
            DbHodnota.Hodnota = aIdTypPohledavkySlave
            Sql &= DbHodnota.DatSqlPodminku_Rovno(aDbServer, PopisSTbl)

            NaplnitSePodleSqlDotazu(Sql, aDbServer)
        End Sub

        Private Sub NaplnitSePodleSqlDotazu(ByVal aSql As String, ByVal aDbServer As CDbServer)
            ' Clearing first means a repeated fill replaces the list rather than appending to it.
            ' When no rows match, the list ends up empty.
            Clear()

            Dim DR As IDataReader = aDbServer.ProvestSqlDotaz(aSql)

            Try
                While DR.Read
                    Add(New CPohAsTyppohTyppohData(DR, aDbServer.DatTypDatabaze))
                End While
            Finally
                ' Runs in Finally, so the reader is released even when constructing a row throws.
                DR.Close()
            End Try
        End Sub
    End Class


#End Region

#Region "CPohAsUkonDluznikData"

    ''' <summary>
    ''' Describes one row of poh_as_ukon_dluznik. Unlike CPohAsUkonOcplatData it has no reader-based
    ''' constructor, so CPohAsUkonDluznikDataSez cannot fill itself the same way.
    ''' </summary>
    Friend Class CPohAsUkonDluznikData
        Private mPoleDbHodnot As CPoleDbHodnot

        Shared mPolePopisuDbHodnot As CPolePopisuDbHodnot = Nothing

        Shared ReadOnly Property PopisDbHodnot() As CPolePopisuDbHodnot
            Get
                ' Built on first use from the enUdaj attributes and then shared by every instance
                ' of the class.
                If mPolePopisuDbHodnot Is Nothing Then mPolePopisuDbHodnot = New CPolePopisuDbHodnot("poh_as_ukon_dluznik", GetType(enUdaj))

                Return mPolePopisuDbHodnot
            End Get
        End Property

        Public ReadOnly Property PoleDbHodnot() As CPoleDbHodnot
            Get
                ' Each instance creates its own value array only when first asked for it. A newly
                ' constructed object therefore holds no values until this property is read.
                If mPoleDbHodnot Is Nothing Then mPoleDbHodnot = PopisDbHodnot.DatNovePoleDbHodnot()

                Return mPoleDbHodnot
            End Get
        End Property


        Public Sub New()
            mPoleDbHodnot = Nothing
        End Sub


#Region "UDAJ"

        Public Enum enUdaj As Short
            ''' <summary>
            ''' Marks id_as_ukon_dluznik as a component of the unique key.
            ''' </summary>
            <FenDataAtr_SlozkaUnikatnihoKlice()> _
            <FenDataAtr_Int32("id_as_ukon_dluznik", False)> _
            id_as_ukon_dluznik = 0
            <FenDataAtr_Int32("ukon_id", False)> _
            ukon_id = 1
            <FenDataAtr_Int32("dluznik_id", False)> _
            dluznik_id = 2
            <FenDataAtr_Int32("adresa_id", True)> _
            adresa_id = 3
        End Enum

#End Region
    End Class

#End Region

#Region "CPohAsUkonDluznikDataSez"

    ''' <summary>
    ''' Plain list of link rows with no fill method of its own.
    ''' </summary>
    Friend Class CPohAsUkonDluznikDataSez
        Inherits List(Of CPohAsUkonDluznikData)

    End Class

#End Region

#Region "CPohAsUkonOcplatData"

    Friend Class CPohAsUkonOcplatData
        Private mPoleDbHodnot As CPoleDbHodnot

        Shared mPolePopisuDbHodnot As CPolePopisuDbHodnot = Nothing

        Shared ReadOnly Property PopisDbHodnot() As CPolePopisuDbHodnot
            Get
                If mPolePopisuDbHodnot Is Nothing Then mPolePopisuDbHodnot = New CPolePopisuDbHodnot("poh_as_ukon_ocplat", GetType(enUdaj))

                Return mPolePopisuDbHodnot
            End Get
        End Property

        Public ReadOnly Property PoleDbHodnot() As CPoleDbHodnot
            Get
                If mPoleDbHodnot Is Nothing Then mPoleDbHodnot = PopisDbHodnot.DatNovePoleDbHodnot()

                Return mPoleDbHodnot
            End Get
        End Property


        Public Sub New()
            mPoleDbHodnot = Nothing
        End Sub

        Friend Sub New(ByVal aDR As IDataReader, ByVal aTypDatabaze As CDbServer.enTypDatabaze)
            ' The reader must already be positioned on a row. Values are read from it by the
            ' shared description, taking the database type into account.
            mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(aDR, aTypDatabaze)
        End Sub

#Region "UDAJ"

        Public Enum enUdaj As Short
            ''' <summary>
            ''' Marks id_as_ukon_ocplat as a component of the unique key. castka is the only
            ''' non-integer column and is read as Decimal.
            ''' </summary>
            <FenDataAtr_SlozkaUnikatnihoKlice()> _
            <FenDataAtr_Int32("id_as_ukon_ocplat", False)> _
            id_as_ukon_ocplat = 0
            <FenDataAtr_Int32("ukon_id", False)> _
            ukon_id = 1
            <FenDataAtr_Int32("ocplat_id", False)> _
            ocplat_id = 2
            <FenDataAtr_Decimal("castka", False)> _
            castka = 3
        End Enum

#End Region
    End Class

#End Region

#Region "CPohAsUkonOcplatDataSez"

    Friend Class CPohAsUkonOcplatDataSez
        Inherits List(Of CPohAsUkonOcplatData)

        ''' <summary>
        ''' Fills the list with links whose ocplat_id equals the given id, replacing any earlier
        ''' contents.
        ''' </summary>
        Public Sub NaplnitPodleIdOcekavanePlatby(ByVal aIdOcekavanePlatby As Integer, ByVal aDbServer As CDbServer)
            Dim PolePopisuDbHodnot As CPolePopisuDbHodnot = CPohAsUkonOcplatData.PopisDbHodnot

            Dim Sql As String = "SELECT DISTINCT " & PolePopisuDbHodnot.DatSeznamSloupcuTabulky(False) & " FROM " & aDbServer.DatJmenoDbSchematuSTeckou() & PolePopisuDbHodnot.DatNazevTabulky() & " WHERE "

            Dim PopisSTbl = PolePopisuDbHodnot.DatPopisSTabulkou(CPohAsUkonOcplatData.enUdaj.ocplat_id)
            ' CDbHodnotaInt32 matches the FenDataAtr_Int32 attribute on ocplat_id. A mismatched
            ' value type here would break the conversion.
            Dim DbHodnota As CDbHodnotaInt32 = PopisSTbl.PopisHodnoty.DatDbHodnotu
            DbHodnota.Hodnota = aIdOcekavanePlatby
            Sql &= DbHodnota.DatSqlPodminku_Rovno(aDbServer, PopisSTbl)

            NaplnitSePodleSqlDotazu(Sql, aDbServer)

        End Sub

        Private Sub NaplnitSePodleSqlDotazu(ByVal aSql As String, ByVal aDbServer As CDbServer)
            ' Same clear, read and close sequence as in CPohAsTyppohTyppohDataSez, so a refill
            ' replaces the list.
            Clear()

            Dim DR As IDataReader = aDbServer.ProvestSqlDotaz(aSql)

            Try
                While DR.Read
                    Add(New CPohAsUkonOcplatData(DR, aDbServer.DatTypDatabaze))
                End While
            Finally
                ' Closed in Finally so the reader is released even if building a row fails.
                DR.Close()
            End Try
        End Sub
    End Class


#End Region

End Namespace
