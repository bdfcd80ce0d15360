Option Explicit On
Option Strict On


''' <summary>
''' Starts valid with empty Text; the validators change it only when a rule fails.
''' </summary>
Public Class CValidateResult

    ''' <summary>
    ''' Výsledek validace
    ''' </summary>
    Public Result As enValRes

    ''' <summary>
    ''' Chybová hláška
    ''' </summary>
    Public Text As String

    Public Sub New()
        MyBase.New()
        Result = enValRes.enValRes_Valid
        Text = ""
    End Sub

End Class
