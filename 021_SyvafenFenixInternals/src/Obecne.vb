''' <summary>
''' XORs r_prekod in place with the key r_klic repeated along it; calling it again with the same key
''' restores the text.
''' </summary>
Module Obecne

Public Sub Sp_crypt(ByRef r_prekod As String, ByRef r_klic As String)
    Dim pom_kl As Integer
    Dim delkaklice As Integer

    delkaklice = r_klic.Length

    For cnt As Integer = 1 To r_prekod.Length
        ' With key length 3, cnt 3 gives index 0 - 3 * True; True is -1, so the index is 3.
        pom_kl = Asc(Mid(r_klic, (cnt Mod delkaklice - delkaklice * ((cnt Mod delkaklice) = 0)), 1))
        Mid(r_prekod, cnt, 1) = Chr(Asc(Mid(r_prekod, cnt, 1)) Xor pom_kl).ToString()
    Next

End Sub

End Module
