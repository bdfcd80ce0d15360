''' <summary>
''' Independent helpers with no shared state: GUID text in either case, and dates and numeric
''' identifiers turned into fixed-width, zero-padded strings.
''' </summary>
Public Module Spolecne
    Public Const HeaderSource As String = "Syvafen Solutions a.s., Helios - Fenix"
    Public Enum eAction
        Append=0
        Replace=1
        Delete=2
    End Enum
    Public Function NewGuid(aUcase As Boolean) As String
        Dim lGen As System.Guid

        lGen = System.Guid.NewGuid()
        If aUcase = False Then
            ' Guid.ToString gives the hyphenated lowercase form; only the True branch upper-cases
            ' it.
            NewGuid = lGen.ToString()
        Else
            NewGuid = lGen.ToString().ToUpper()
        End If
    End Function

    Public Function DatumCasFormated(aDatum As Date) As String
        ' Local timestamp without time zone or fractional seconds.
        DatumCasFormated = Format(aDatum.Year, "0000") & "-" & Format(aDatum.Month, "00") & "-" & Format(aDatum.Day, "00") & "T" & Format(aDatum.Hour, "00") & ":" & Format(aDatum.Minute, "00") & ":" & Format(aDatum.Second, "00")
    End Function
    Public Function DatumFormated(aDatum As Date) As String
        ' Compact eight-digit day stamp, with no separators.
        DatumFormated = Format(aDatum.Year, "0000") & Format(aDatum.Month, "00") & Format(aDatum.Day, "00")
    End Function
    Public Function ObdobiFormated(aDatum As Date) As String
        ObdobiFormated = Format(aDatum.Year, "0000") & Format(aDatum.Month, "00")
    End Function

    Public Function IcoFormated(aIco As Double) As String
        ' Pads to at least eight digits, so 12345 gives "00012345"; longer values keep all their
        ' digits.
        IcoFormated = Format(aIco, "00000000")
    End Function

End Module
