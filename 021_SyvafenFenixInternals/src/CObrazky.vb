' Looks up icons and bitmaps in the project's resources by building a resource name from a prefix
' and an enum's numeric value. CtiIkonuUlohy maps an application name to an IkonaTyp and passes it
' to CtiIkonu, which uses the name "ico" plus the number. CtiBitmapu does the same with "bmp" and
' BitmapaTyp. If the first lookup throws, each method retries with the Neznama member's resource.
' The enum numbers must therefore match the resource names, and renumbering a member changes which
' resource is loaded.
Imports System.Drawing

''' <summary>Třída pro získávání bitmap a ikon z externích .rc2 souborů</summary>
''' <remarks>Pro C## a VB.NET je nutné tyto soubory vložit přes
''' Project - Add Existing Item
''' Pokud jejich přípony nebudou ve standardním formátu bitmap nebo ikon, 
''' je nutné v Properties souboru nastavit Cusom Tool na ResXFileCodeGenerator</remarks>
Public Class CObrazky

    ''' <summary>
    ''' Each number becomes the suffix of a resource name, so BitmapaWord gives "bmp101". The values
    ''' have gaps.
    ''' </summary>
    Enum BitmapaTyp
        BitmapaNeznama = 100
        BitmapaWord = 101
        BitmapaExcel = 102
        BitmapaReport = 103
        BitmapaCompanyLogo = 104
        BitmapaFenix = 106
    End Enum

    ''' <summary>
    ''' The numbers are resource-name suffixes, as with BitmapaTyp. Members are not in numeric order
    ''' (IkonaUsp 123 comes before IkonaGs 121), so check existing numbers before adding a member.
    ''' </summary>
    Enum IkonaTyp
        IkonaNeznama = 100
        IkonaFenix = 101
        IkonaBan = 102
        IkonaKdd = 103
        IkonaKdf = 104
        IkonaMaj = 105  'Ikona Majetek
        IkonaMtz = 106
        IkonaMzd = 107
        IkonaObj = 108
        IkonaPer = 109
        IkonaPoh = 110
        IkonaPok = 111
        IkonaRuv = 112
        IkonaRzp = 113
        IkonaUcr = 114
        IkonaUcv = 115
        IkonaKpp = 116
        IkonaMob = 117
        IkonaCes = 118
        IkonaSch = 119
        IkonaEsd = 120
        IkonaUsp = 123
        IkonaGs = 121
        IkonaVol = 122
        IkonaSau = 131
        IkonaUPD = 132
        IkonaSet = 133
        IkonaMat = 141
        IkonaRen = 142
        IkonaRes = 143
        IkonaRob = 145
        IkonaStz = 146
        IkonaUir = 147

        IkonaCZ = 151
        IkonaUSA = 152
    End Enum

    Public Function CtiIkonu(ByRef typikony As CObrazky.IkonaTyp) As Icon
        Dim pomikona As Icon = Nothing
        Try
            ' Joining the enum with & uses its numeric value, so IkonaMaj gives the key "ico105".
            ' The catch branch runs only if this lookup or cast throws; a failure inside the catch
            ' propagates to the caller.
            pomikona = DirectCast(My.Resources.ResourceManager.GetObject("ico" & typikony), Icon)
        Catch
            'ikona nenalezena
            pomikona = DirectCast(My.Resources.ResourceManager.GetObject("ico" & CObrazky.IkonaTyp.IkonaNeznama), Icon)
        End Try
        Return pomikona
    End Function
    Public Function CtiBitmapu(typbitmapy As CObrazky.BitmapaTyp) As Image
        Dim pombmp As Image = Nothing
        Try
            ' CStr on the enum gives its number, so BitmapaExcel looks up "bmp102". If that
            ' throws, "bmp100" is tried.
            pombmp = DirectCast(My.Resources.ResourceManager.GetObject("bmp" & CStr(typbitmapy)), Image)
        Catch
            'bitmapa nenalezena
            pombmp = DirectCast(My.Resources.ResourceManager.GetObject("bmp" & CStr(CObrazky.BitmapaTyp.BitmapaNeznama)), Image)
        End Try
        Return pombmp
    End Function

    ''' <summary>Vrací patřičnou ikonu podle názvu EXE souboru</summary>
    ''' <param name="appexename">Očekává se název EXE souboru</param>
    ''' <returns>Ikona úlohy</returns>
    Public Function CtiIkonuUlohy(ByVal appexename As String) As Icon
        Dim typikony As CObrazky.IkonaTyp
        Dim pomstr As String
        ' Upper-casing makes the match case-insensitive, and a Nothing argument throws here. The
        ' name must be bare: "ban" matches BAN, but "ban.exe" becomes "BAN.EXE" and falls to
        ' IkonaNeznama.
        pomstr = appexename.ToUpper

        Select Case pomstr
            Case "FENIX"
                typikony = CObrazky.IkonaTyp.IkonaFenix
            Case "BAN"
                typikony = CObrazky.IkonaTyp.IkonaBan
            Case "KDD"
                typikony = CObrazky.IkonaTyp.IkonaKdd
            Case "KDF"
                typikony = CObrazky.IkonaTyp.IkonaKdf
            Case "MAJ"
                typikony = CObrazky.IkonaTyp.IkonaMaj
            Case "MTZ"
                typikony = CObrazky.IkonaTyp.IkonaMtz
            Case "MZD"
                typikony = CObrazky.IkonaTyp.IkonaMzd
            Case "OBJ"
                typikony = CObrazky.IkonaTyp.IkonaObj
            Case "PER"
                typikony = CObrazky.IkonaTyp.IkonaPer
            Case "POH"
                typikony = CObrazky.IkonaTyp.IkonaPoh
            Case "POK"
                typikony = CObrazky.IkonaTyp.IkonaPok
            Case "RUV"
                typikony = CObrazky.IkonaTyp.IkonaRuv
            Case "RZP"
                typikony = CObrazky.IkonaTyp.IkonaRzp
            ' UCA shares the UCR icon.
            Case "UCR", "UCA"
                typikony = CObrazky.IkonaTyp.IkonaUcr
            Case "UCV"
                typikony = CObrazky.IkonaTyp.IkonaUcv
            Case "KPP"
                typikony = CObrazky.IkonaTyp.IkonaKpp
            Case "MOB"
                typikony = CObrazky.IkonaTyp.IkonaMob
            Case "CES"
                typikony = CObrazky.IkonaTyp.IkonaCes
            Case "SCH"
                typikony = CObrazky.IkonaTyp.IkonaSch
            Case "ESD"
                typikony = CObrazky.IkonaTyp.IkonaEsd
            Case "VOL"
                typikony = CObrazky.IkonaTyp.IkonaVol
            Case "GS"
                typikony = CObrazky.IkonaTyp.IkonaGs
            Case "SAU"
                typikony = CObrazky.IkonaTyp.IkonaSau
            Case "UPD"
                typikony = CObrazky.IkonaTyp.IkonaUPD
            ' The REG name selects IkonaSet.
            Case "REG"
                typikony = CObrazky.IkonaTyp.IkonaSet
            Case "MAT"
                typikony = CObrazky.IkonaTyp.IkonaMat
            Case "REN"
                typikony = CObrazky.IkonaTyp.IkonaRen
            Case "RES"
                typikony = CObrazky.IkonaTyp.IkonaRes
            Case "ROB"
                typikony = CObrazky.IkonaTyp.IkonaRob
            Case "STZ"
                typikony = CObrazky.IkonaTyp.IkonaStz
            Case "UIR"
                typikony = CObrazky.IkonaTyp.IkonaUir
            Case "USP"
                typikony = CObrazky.IkonaTyp.IkonaUsp
            ' Any unlisted name, including an empty string, gets IkonaNeznama. IkonaCZ and
            ' IkonaUSA can only be reached by calling CtiIkonu directly.
            Case Else
                typikony = CObrazky.IkonaTyp.IkonaNeznama
        End Select
        Return CtiIkonu(typikony)
    End Function

End Class
