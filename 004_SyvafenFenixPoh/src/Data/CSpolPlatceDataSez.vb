' Loads shared-payment rows from poh_spoplat into a list of CSpolPlatceData. The one loader
' filters by a group member's variable symbol and the owner's ico. The private helper clears the
' list, reads each result row into a new item and closes the reader.
Option Strict Off
Option Explicit On

Imports Syvafen.Fenix.Data
Imports System.Data
Imports Syvafen.Fenix.Com
Namespace Data

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Definuje list polozek spolecnych plateb
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Friend Class CSpolPlatceDataSez
        Inherits List(Of CSpolPlatceData)


        ''' <summary>
        ''' The WHERE clause matches vs_rp, not var_sym, against aVarSymClenaSkupiny, then
        ''' SpolFce.SpojitSqlPodminky ANDs a match of ico against aIcoMajitele; both comparisons are
        ''' table-qualified Decimal equalities.
        ''' </summary>
        Friend Sub NaplnSeDleVarSymClenaSkupiny(ByVal aVarSymClenaSkupiny As Decimal, ByVal aIcoMajitele As Decimal, ByRef aDbServer As CDbServer)

            Dim mPolZaklPopis = CSpolPlatceData.PopisDbHodnot

            'Definice SQL kodu
            Dim lS As String = "SELECT " & mPolZaklPopis.DatSeznamSloupcuTabulky(False) & " FROM " & aDbServer.DatJmenoDbSchematuSTeckou() & mPolZaklPopis.DatNazevTabulky & " WHERE "

            Dim dbHodnotaVarSymClenaSkrup As New CDbHodnotaDecimal
            dbHodnotaVarSymClenaSkrup.Hodnota = aVarSymClenaSkupiny

            lS = lS & dbHodnotaVarSymClenaSkrup.DatSqlPodminku_Rovno(aDbServer, mPolZaklPopis.DatPopisSTabulkou(CSpolPlatceData.enUdaj.vs_rp))

            Dim hl As New CDbHodnotaDecimal
            hl.Hodnota = aIcoMajitele

            lS = SpolFce.SpojitSqlPodminky(lS, hl.DatSqlPodminku_Rovno(aDbServer, mPolZaklPopis.DatPopisSTabulkou(CSpolPlatceData.enUdaj.ico)), SpolFce.enOperatorSqlDotazu.opAND)

            NaplnitSePodleSqlDotazu(lS, aDbServer)

        End Sub


        Private Sub NaplnitSePodleSqlDotazu(ByVal aSql As String, ByVal aDbServer As CDbServer)

            ' Clearing happens before the query runs, so the list is left empty if the query
            ' throws.
            Me.Clear()

            'Provedeni dotazu
            Dim dr As IDataReader = aDbServer.ProvestSqlDotaz(aSql)

            Try
                While dr.Read
                    ' The item copies the current row, with the database type passed on for
                    ' loading its values.
                    Dim lSpolPlatce As New CSpolPlatceData(dr, aDbServer.DatTypDatabaze())
                    Me.Add(lSpolPlatce)
                End While
            Finally
                dr.Close()
            End Try

        End Sub

    End Class

End Namespace
