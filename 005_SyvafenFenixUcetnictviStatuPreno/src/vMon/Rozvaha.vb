' Builds the file name, the statement name and header text for a CSV export for one period. Each
' method looks up a period record through oData.M_Preved_ObdobiKonaneUlozene_v_roce and joins its
' VelkePismenoKratky and obdobiPREDIKAT. The header method also needs hlavniObdobi set on the
' instance beforehand.
#Region "Import"
Imports Syvafen.Fenix.SpolecneKlient.Base
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.Helpers
Imports System.Text

#End Region

Namespace vMon
Partial Public Class Rozvaha

    ''' <summary>
    ''' Vrací celkový název CSV souboru (bez přípony!)
    ''' </summary>
    Public Function M_04_VratNazevSouboru(ByVal caseid As String, ByVal obdobi As Integer, custom_paramety As Dictionary(Of String, String)) As String

        ' Used as the profile number unless custom_paramety has an idddtr entry. A Nothing
        ' dictionary fails here, outside the Try, so that error is not wrapped.
        Dim icoDan = "12345678"
        If custom_paramety.ContainsKey("idddtr") Then
            icoDan = custom_paramety("idddtr")
        End If

        'Nastavit rok do profilu
        Dim Profil As [String] = "ISVSDATA_" & icoDan & ""

        Try


            Dim ods As New oDS
            ods = oData.M_Preved_ObdobiKonaneUlozene_v_roce(obdobi)

            'Pripravit nazev pro procadeni
            Dim NazevSestavy As String = Profil & "_" & (New MojeBalik).VratAplikaciZCaseId(caseid) & "_" & ods.Computed.VelkePismenoKratky & ods.obdobiPREDIKAT & ".csv"
            ' For example, an idddtr of 87654321 gives ISVSDATA_87654321_, then the application
            ' taken from caseid, then the period parts, ending in .csv.
            Return NazevSestavy
        Catch ex As Exception
            ' Only the GetExceptionInfo text is kept, prefixed with the profile. The original
            ' exception is not attached as InnerException.
            Throw New Exception(Profil & ": " & ex.GetExceptionInfo)
        End Try

    End Function

    ''' <summary>
    ''' Vrací název SESTAVY (bez přípony!), která se bude formátovat do XML souborů!
    ''' </summary>
    Public Function M_04_VratNazevSestavy(ByVal caseid As String, ByVal obdobi As Integer) As String

        Dim oDS = oData.M_Preved_ObdobiKonaneUlozene_v_roce(obdobi)

        Return "CS_CSUIS_ROZVAHAU_" & oDS.Computed.VelkePismenoKratky & oDS.obdobiPREDIKAT

    End Function

    ''' <summary>
    ''' Metoda zformátuje část ( A F N O ) do výstupního CSV, 
    ''' kde jeho hlavička je KOLEJ a data ve sloupcích
    ''' </summary>
    Public Function M_04_VratZformatovanyOdkaz_AaF(ByVal obdobi As Integer) As String

        Dim sw As New StringBuilder
        Dim a1 As New List(Of String) From {"AKTIVA_BRUTTO", "OPRAVNE_POLOZKY", "SOUCET;"}
        Dim a2 As New List(Of String) From {"B1", "B2", "B3", "B4", "B5", "B", "C1", "C2", "C3", "C4", "C5", "C6", "C7", "C8", "C", "SOUCET"}
        Dim f1 As New List(Of String) From {"PASIVA;NAZEV_SESTAVY;"}

        Dim odksez As oDS = oData.M_Preved_ObdobiKonaneUlozene_v_roce(obdobi)

        'mame hlavni obdobi rozvahy pro ktery se generuje CSV ?
        If hlavniObdobi Is Nothing Then
            ' This check runs after the period lookup, so that data call is made even when it then
            ' throws.
            Throw New Exception("M_04_VratZformatovanyOdkaz_AaF: Není nastaveno 'hlavniObdobi'. Zásadní chyba!")
        End If

        With sw
            ' The loop writes one line per a1 entry, paired with the a2 entry at the same index,
            ' so a2 needs at least as many entries. Index 0 gives
            ' obdobi;VelkePismenoKratky;obdobiPREDIKAT;AKTIVA_BRUTTO.Rn.FS; = [B1]; with n taken
            ' from ODOBDOBI__ISVYKAZ.
            For index = 0 To a1.Count - 1
                sw.Append(obdobi)
                sw.Append(";")
                sw.Append(odksez.Computed.VelkePismenoKratky)
                sw.Append(";")
                sw.Append(odksez.obdobiPREDIKAT)
                sw.Append(";")
                ' The third a1 entry already ends in a semicolon, so its line reads
                ' SOUCET;.Rn.FS;.
                sw.Append(String.Format("{0}.R{1}.FS", a1(index), hlavniObdobi.ODOBDOBI__ISVYKAZ))
                sw.Append(";")
                sw.Append(" = ")
                sw.Append(String.Format("[{0}];", a2(index)) & Environment.NewLine)
            Next
            ' The last loop line already ends in a newline, so this adds an empty line. The PASIVA
            ' line that follows has no value part and no closing newline.
            sw.AppendLine()
            sw.Append(obdobi)
            sw.Append(";")
            sw.Append(odksez.Computed.VelkePismenoKratky)
            sw.Append(";")
            sw.Append(odksez.obdobiPREDIKAT)
            sw.Append(";")
            sw.Append(String.Format("{0}.R{1}.FS", f1(0), hlavniObdobi.ODOBDOBI__ISVYKAZ))
            sw.Append(";")
        End With

        Return sw.ToString

    End Function

End Class
End Namespace
