' Loads rows of poh_typ_ocplat_ucto into a list of CTypOcplatUctoData, either all rows or those
' for one typ_ocplat_id. Both loaders take the server from CPohServer.DbServer and clear the list
' before querying. They read each row into a new item through a reader disposed by Using.
Option Strict On
Option Explicit On

Imports Syvafen.Fenix.Data
Imports System.Data
Imports Syvafen.Fenix.Com

Namespace Data

    Friend Class CTypOcplatUctoDataSez
        Inherits List(Of CTypOcplatUctoData)

        ''' <summary>
        ''' Runs an unfiltered SELECT of the whole table, replacing any earlier contents.
        ''' </summary>
        Public Sub NaplnitVsemi()

            'Vyprazdnit seznam
            Clear()

            Dim aDbServer As CDbServer = CPohServer.DbServer
            Dim aPP As CPolePopisuDbHodnot = CTypOcplatUctoData.PopisDbHodnot

            Dim lS As String = "SELECT " & aPP.DatSeznamSloupcuTabulky(False) & " FROM " & aDbServer.DatJmenoDbSchematuSTeckou() & aPP.DatNazevTabulky

            Using dr As IDataReader = aDbServer.ProvestSqlDotaz(lS)
                While dr.Read
                    Dim lTOU As New CTypOcplatUctoData(dr, aDbServer.DatTypDatabaze)
                    Add(lTOU)
                End While
            End Using

        End Sub

        ''' <summary>
        ''' Because the list is cleared before querying, it stays empty when no row matches or when
        ''' the query throws.
        ''' </summary>
        Public Sub NaplnitDleTypOcplatId(ByVal aTypOcplatId As Integer)

            'Vyprazdnit seznam
            Clear()

            Dim aDbServer As CDbServer = CPohServer.DbServer
            Dim aPP As CPolePopisuDbHodnot = CTypOcplatUctoData.PopisDbHodnot

            Dim lS As String = "SELECT " & aPP.DatSeznamSloupcuTabulky(False) & " FROM " & aDbServer.DatJmenoDbSchematuSTeckou() & aPP.DatNazevTabulky & " WHERE "

            ' lPopisDbHodnotySTabulkou qualifies the typ_ocplat_id column with the table name in the condition.
            Dim lPopisDbHodnotySTabulkou As New CPopisDbHodnotySTabulkou(aPP, CTypOcplatUctoData.enUdaj.typ_ocplat_id)
            ' The value object comes from the typ_ocplat_id description, so the cast to
            ' CDbHodnotaInt32 relies on that column's Int32 attribute.
            With CType(lPopisDbHodnotySTabulkou.PopisHodnoty.DatDbHodnotu, CDbHodnotaInt32)
                .Hodnota = aTypOcplatId
                lS = lS & .DatSqlPodminku_Rovno(aDbServer, lPopisDbHodnotySTabulkou)
            End With

            Using dr As IDataReader = aDbServer.ProvestSqlDotaz(lS)
                While dr.Read
                    ' Each item copies the current row before the next Read moves the reader on.
                    Dim lTOU As New CTypOcplatUctoData(dr, aDbServer.DatTypDatabaze)
                    Add(lTOU)
                End While
            End Using

        End Sub

    End Class

End Namespace
