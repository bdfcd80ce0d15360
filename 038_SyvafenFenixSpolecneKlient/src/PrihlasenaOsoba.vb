''' <summary>
''' Slouží k tomu, abych si zapamatoval prvního příhlášeného uživatele
''' </summary>
''' <remarks></remarks>
Public Class PrihlasenaOsoba
    Private Shared _PrihlasenaOsoba As PrihlasenaOsoba
    Public Shared ReadOnly Property JeAdmin() As Boolean
        Get
            Return _JeAdmin
        End Get
    End Property
    Private Shared _JeAdmin As Boolean = False
    Public Shared ReadOnly Property UzivatelFx() As UzivatelFenix
        Get
            Return _UzivatelFx
        End Get
    End Property
    ''' <summary>
    ''' Dohledaný přihlášený uživatel v Fenixu
    ''' </summary>
    ''' <remarks></remarks>
    Private Shared _UzivatelFx As UzivatelFenix = Nothing

    Public Shared Function DejPrihlasenouOsobu(UzivatelFenix As String) As PrihlasenaOsoba
        If _PrihlasenaOsoba Is Nothing Then
            _PrihlasenaOsoba = New PrihlasenaOsoba
            _UzivatelFx = New UzivatelFenix(UzivatelFenix, "")
            If _UzivatelFx IsNot Nothing Then
                _JeAdmin = _UzivatelFx.JeAdmin
            End If
        End If

        Return _PrihlasenaOsoba
    End Function


End Class
