' Loads item types from poh_typ_ocplat into a list of CTypOcplatData, either for one receivable
' type or for one owner's ico. Both loaders build the WHERE condition through a value object taken
' from the filtered column's own description. They then pass the SQL to a private helper, which
' clears the list, reads every row and disposes the reader through Using.
Option Strict On
Option Explicit On

Imports Syvafen.Fenix.Data
Imports System.Data
Imports Syvafen.Fenix.Com
Namespace Data

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Referencuje typy polozek pohledavek
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Friend Class CTypOcplatDataSez
        Inherits List(Of CTypOcplatData)

        Public Sub NaplnitPodleTypuPohledavky(ByVal aIdTypuPohledavky As Integer, ByVal aDbServer As CDbServer)

            'Definice SQL kodu
            Dim aPP As CPolePopisuDbHodnot = CTypOcplatData.PopisDbHodnot

            Dim lS As String = "SELECT " & aPP.DatSeznamSloupcuTabulky(False) & " FROM " & aDbServer.DatJmenoDbSchematuSTeckou() & aPP.DatNazevTabulky & " WHERE "

            ' lPopisDbHodnotySTabulkou pairs the column with its table, so the condition is table-qualified.
            Dim lPopisDbHodnotySTabulkou As New CPopisDbHodnotySTabulkou(aPP, CTypOcplatData.enUdaj.typ_pohl)
            ' The value object comes from the typ_pohl description, so the cast to CDbHodnotaInt32
            ' relies on that column's Int32 attribute.
            With CType(lPopisDbHodnotySTabulkou.PopisHodnoty.DatDbHodnotu, CDbHodnotaInt32)
                .Hodnota = aIdTypuPohledavky
                ' DatSqlPodminku_Rovno renders the equality, which is appended after the WHERE
                ' keyword already in lS.
                lS = lS & .DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnotySTabulkou)
            End With

            NaplnitSePodleSqlDotazu(lS, aDbServer)
        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Naplni ritu se vsemi typy polozek pohledavek
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public Sub NaplnitVsemi(ByVal aIcoMajitele As CIco, ByVal aDbServer As CDbServer)

            'Definice SQL kodu
            Dim aPP As CPolePopisuDbHodnot = CTypOcplatData.PopisDbHodnot

            ' The query keeps only rows whose ico equals aIcoMajitele; with no match the list ends
            ' up empty.
            Dim lS As String = "SELECT " & aPP.DatSeznamSloupcuTabulky(False) & " FROM " & aDbServer.DatJmenoDbSchematuSTeckou() & aPP.DatNazevTabulky & " WHERE "

            Dim lPopisDbHodnotySTabulkou As New CPopisDbHodnotySTabulkou(aPP, CTypOcplatData.enUdaj.ico)
            With CType(lPopisDbHodnotySTabulkou.PopisHodnoty.DatDbHodnotu, CDbHodnotaDecimal)
                ' The ico column is declared Decimal, so the owner's value is converted before
                ' being stored in the Decimal value object.
                .Hodnota = CType(aIcoMajitele.Hodnota, Decimal)
                lS = lS & .DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnotySTabulkou)
            End With

            NaplnitSePodleSqlDotazu(lS, aDbServer)
        End Sub

        ''' <summary>
        ''' Clears before querying; Using disposes the reader even if building an item throws.
        ''' </summary>
        Private Sub NaplnitSePodleSqlDotazu(ByVal aSql As String, ByVal aDbServer As CDbServer)
            'Vyprazdneni seznamu
            Me.Clear()

            'Provedeni dotazu
            Using dr As IDataReader = aDbServer.ProvestSqlDotaz(aSql)

                'Nahrani vysledku
                While dr.Read
                    Dim lTypOcplat As New CTypOcplatData(dr, aDbServer.DatTypDatabaze)
                    Me.Add(lTypOcplat)
                End While
            End Using
        End Sub

    End Class

End Namespace
