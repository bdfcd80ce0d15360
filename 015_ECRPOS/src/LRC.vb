''' <summary>
''' Checksum of the terminal protocol: the XOR of all characters of the span, which Message1 and
''' Message3 take from after STX up to and including ETX.
''' </summary>
Friend Module LRC

    Friend Function uf_LRC(ByVal ls_text As String) As Char
        Dim li_lrc As Integer = 0
        For Each lc As Char In ls_text
            li_lrc = li_lrc Xor AscW(lc)
        Next
        Return ChrW(li_lrc)
    End Function

End Module
