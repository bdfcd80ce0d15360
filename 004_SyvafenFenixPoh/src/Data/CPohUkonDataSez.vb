' Loads poh_ukon rows for the id passed to NaplnSeDleIdOcekavanePlatby. The link list
' CPohAsUkonOcplatSez supplies the id_ukon values, and a single IN query then fills this list
' through NaplnitSePodleSqlDotazu, which clears it first.
Imports Syvafen.Fenix.Data
Namespace Data

    Friend Class CPohUkonDataSez
        Inherits List(Of CPohUkonData)


        Public Sub NaplnSeDleIdOcekavanePlatby(ByVal aIdOcekavanaPlatba As Integer, ByVal aDbServer As CDbServer)
            Dim lPohAsUkonOcPlatby As New CPohAsUkonOcplatSez
            Dim lUkonIds As String
            Dim lPopisHodnot As CPolePopisuDbHodnot
            Dim lSql As String


            lPohAsUkonOcPlatby.NaplnitPodleIdOcekavanePlatby(aIdOcekavanaPlatba, aDbServer)
            lUkonIds = lPohAsUkonOcPlatby.DatSeznamIdUkon.DatSezCiselOddelenyCarkou

            ' Tests the id text rather than a count. When there is no link the method throws
            ' instead of clearing, so the list keeps whatever it held before.
            If lUkonIds.Trim.Length > 0 Then
                lPopisHodnot = CPohUkonData.PopisDbHodnot
                lSql = "SELECT " & lPopisHodnot.DatSeznamSloupcuTabulky(False) &
                 " FROM " & aDbServer.DatJmenoDbSchematuSTeckou() & lPopisHodnot.DatNazevTabulky() &
                 " WHERE " & lPopisHodnot.DatPopisSTabulkou(CPohUkonData.enUdaj.id_ukon).PopisHodnoty.NazSloupceVDatabazi & " IN (" & lUkonIds & ")"

                NaplnitSePodleSqlDotazu(lSql, aDbServer)
            Else
                Throw New Exception("Pro ID očekávané platby " & aIdOcekavanaPlatba & " nebyl nalezen žádný úkon.")
            End If
        End Sub


        ''' <summary>
        ''' The reader is closed in Finally even when building a CPohUkonData from a row throws.
        ''' </summary>
        Private Sub NaplnitSePodleSqlDotazu(ByVal aSql As String, ByVal aDbServer As CDbServer)
            Dim dr As IDataReader

            Me.Clear()
            dr = aDbServer.ProvestSqlDotaz(aSql)
            Try
                Do While dr.Read
                    Me.Add(New CPohUkonData(dr, aDbServer.DatTypDatabaze))
                Loop
            Finally
                dr.Close()
            End Try
        End Sub

        Public Sub New()

        End Sub
    End Class
End Namespace
