' Holds one row of the poh_as_typpoh_typpoh association, which pairs a typ_pohl_master with a
' typ_pohl_slave under its own key. A shared CPolePopisuDbHodnot describes the table layout and is
' built lazily from the enUdaj attributes. Each instance carries its own CPoleDbHodnot value set.
' An instance gets its values in one of three ways: empty on the first read of PoleDbHodnot,
' copied from the current row of an open data reader, or loaded by querying the table for a given
' slave type id.
Imports Syvafen.Fenix.Data


Namespace Data

    ''' <summary>
    ''' 06.05.2020: Asociace typu pohledavky - nadrazený a podrizený typ
    ''' </summary>
    Friend Class CPohAsTyppohTyppohData
        ''' <summary>
        ''' Built on the first read of PopisDbHodnot, then shared by every instance and by all three
        ''' constructors.
        ''' </summary>
        Private Shared mPolePopisuDbHodnot As CPolePopisuDbHodnot = Nothing
        Public Shared ReadOnly Property PopisDbHodnot As CPolePopisuDbHodnot
            Get
                If mPolePopisuDbHodnot Is Nothing Then
                    mPolePopisuDbHodnot = New CPolePopisuDbHodnot(CPohDbTabulky.poh_as_typpoh_typpoh, GetType(enUdaj))
                End If
                Return mPolePopisuDbHodnot
            End Get
        End Property

        Private mPoleDbHodnot As CPoleDbHodnot
        Public ReadOnly Property PoleDbHodnot As CPoleDbHodnot
            Get
                ' Instances made with New(), or not found by the slave-id constructor, have no
                ' values until this first read, which creates an empty set from the shared
                ' description.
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
        ''' Copies the row the reader is currently on, so the caller must already have called Read
        ''' on it.
        ''' </summary>
        Friend Sub New(aDR As IDataReader, aTypDatabaze As CDbServer.enTypDatabaze)
            mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(aDR, aTypDatabaze)
        End Sub

        ''' <summary>
        ''' Nacte data tojtu davky dat podle dodaneho identifikatoru
        ''' </summary>
        Friend Sub New(aIdTypPohlSlave As Short, ByRef aDbServer As CDbServer)
            ' Selects all columns where typ_pohl_slave equals the given id and loads only the
            ' first matching row. With no match, mPoleDbHodnot stays Nothing and PoleDbHodnot
            ' later returns empty values.
            Dim pSqlNactiStarou As String

            Dim pPopisTab As CPolePopisuDbHodnot = PopisDbHodnot

            pSqlNactiStarou = "SELECT " & pPopisTab.DatSeznamSloupcuTabulky(True) & _
            " FROM " & aDbServer.DatJmenoDbSchematuSTeckou & pPopisTab.DatNazevTabulky & " WHERE "

            Dim pPopis As CPopisDbHodnotySTabulkou = pPopisTab.DatPopisSTabulkou(enUdaj.typ_pohl_slave)
            ' Hodnota must be set before DatSqlPodminku_Rovno is called, because the condition is
            ' rendered from that value together with the column description.
            With CType(pPopis.PopisHodnoty.DatDbHodnotu, CDbHodnotaInt16)
                .Hodnota = aIdTypPohlSlave
                pSqlNactiStarou &= .DatSqlPodminku_Rovno(aDbServer, pPopis)
            End With

            Using pDR As IDataReader = aDbServer.ProvestSqlDotaz(pSqlNactiStarou)

                ' Only the first row is read; any further rows with the same slave id are ignored.
                If (pDR.Read) Then
                    mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(pDR, aDbServer.DatTypDatabaze)
                End If
            End Using
        End Sub

        Friend Sub VymazatAsocDleTypPohlSlave(aIdTypPohledavkySlave As Short)
            Dim pSqlVymaz As String

            pSqlVymaz = "DELETE FROM " & CPohDbTabulky.poh_as_typpohl_typpohl & " WHERE " &
            CPohDbSloupce.typ_pohl_slave & " = " & CStr(aIdTypPohledavkySlave)
        End Sub

        ''' <summary>
        ''' Member values are the indexes of the values in the set. id_typpoh_master and
        ''' id_typpoh_slave reuse values 1 and 2, so they address the same values as typ_pohl_master
        ''' and typ_pohl_slave.
        ''' </summary>
        Public Enum enUdaj As Short
            <FenDataAtr_SlozkaUnikatnihoKlice, FenDataAtr_Int32(CPohDbSloupce.id_poh_as_typpoh_typpoh, False)> id_poh_as_typpoh_typpoh = 0
            <FenDataAtr_Int16(CPohDbSloupce.typ_pohl_master, False)> typ_pohl_master = 1
            <FenDataAtr_Int16(CPohDbSloupce.typ_pohl_slave, False)> typ_pohl_slave = 2
            ' names of the same columns used by other versions of the callers
            id_typpoh_master = typ_pohl_master
            id_typpoh_slave = typ_pohl_slave
        End Enum

        ''' <summary>
        ''' Indexes of the values under the names CPohAsTyppohTyppoh uses.
        ''' </summary>
        Public Enum enDbSloupce As Short
            id_poh_as_typpoh_typpoh = enUdaj.id_poh_as_typpoh_typpoh
            typ_pohl_master = enUdaj.typ_pohl_master
            typ_pohl_slave = enUdaj.typ_pohl_slave
        End Enum

    End Class

End Namespace
