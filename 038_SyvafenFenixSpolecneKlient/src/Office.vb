Public Class Office
    ''' <summary>
    ''' Jestli je v systému instalován outlook
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Function JeInstalovanOutlook() As Boolean
        ' Odchycení chyby při pokusu otevřít outlook
        Try
            ' pokusíme se vyvolat outlook
            Dim oApp As Object = CreateObject("Outlook.Application")
            ' projde - ok
            Return oApp IsNot Nothing
        Catch ex As Exception
            ' přijde tady chyba, takže v outlooku nepůjdu zobrazit formulář
            Return False
        End Try
    End Function


End Class
