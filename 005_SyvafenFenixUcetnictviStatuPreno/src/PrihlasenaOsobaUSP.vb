Public Class PrihlasenaOsobaUSP
  Inherits SpolecneKlient.PrihlasenaOsoba

#Region "Položky"

  Private Shared _PrihlasenaOsoba As PrihlasenaOsobaUSP

  ''' <summary>
  ''' Příznak přihlášení jako admin
  ''' </summary>
  Private Shared _JeAdmin As Boolean = False

  ''' <summary>
  ''' Zodpovědná osoba, pokud je např. instalátor organizace
  ''' </summary>
  Private Shared _ZodpovednaOsoba As ZodpovednaOsoba = Nothing

  ''' <summary>
  ''' Objekt přihlášeného uživatele Fénix.
  ''' </summary>
  Private Shared _UzivatelFx As SpolecneKlient.UzivatelFenix = Nothing

#End Region

#Region "Konstruktory"

  ''' <summary>
  ''' Instance se vytváří v metodě DejPrihlasenouOsobu
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub New()
  End Sub

#End Region

#Region "Vlastnosti"

  ''' <summary>
  ''' Zda jsem přihlášen jako admin 
  ''' </summary>
  ''' <value></value>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Shared ReadOnly Property JeAdmin() As Boolean
    Get
      Return _JeAdmin
    End Get
  End Property

  ''' <summary>
  ''' Zodpovědná osoba, pokud je např. instalátor organizace
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Shared ReadOnly Property ZodpovednaOsoba() As ZodpovednaOsoba
    Get
      Return _ZodpovednaOsoba
    End Get
  End Property

  Public Shared ReadOnly Property JeZodpovednaOsoba() As Boolean
    Get
      Return Not ZodpovednaOsoba Is Nothing
    End Get
  End Property

  Public Shared ReadOnly Property CertifikatCsuisAktivni() As Boolean
    Get
      If ZodpovednaOsoba Is Nothing Then
        Return False
      Else
        Return ZodpovednaOsoba.CertifikatCsuisAktivni
      End If
    End Get
  End Property

  Public Shared ReadOnly Property UzivatelFx() As SpolecneKlient.UzivatelFenix
    Get
      Return _UzivatelFx
    End Get
  End Property

#End Region

#Region "Metody"

  ''' <summary>
  ''' Nastavuje ZO pokud je instalátor.
  ''' </summary>
  Public Shared Sub NastavitZO(ByVal zo As ZodpovednaOsoba)
    _ZodpovednaOsoba = zo
  End Sub

#End Region

#Region "Statické metody"

  ''' <summary>
  ''' Vrací instanci třídy 
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Shared Function DejPrihlasenouOsobu(ByVal UzivatelFenix As String) As PrihlasenaOsobaUSP
    If _PrihlasenaOsoba Is Nothing Then
      _PrihlasenaOsoba = New PrihlasenaOsobaUSP

      'vše vynulovat a načíst rola
      _UzivatelFx = New SpolecneKlient.UzivatelFenix(UzivatelFenix, "")
      If Not (_UzivatelFx Is Nothing) Then
        _JeAdmin = _UzivatelFx.JeAdmin
      End If

      _ZodpovednaOsoba = New ZodpovednaOsoba(UzivatelFenix)
      If ZodpovednaOsoba.IdKod Is Nothing Then
        _ZodpovednaOsoba = Nothing
      End If

    End If
    Return _PrihlasenaOsoba
  End Function

#End Region

End Class
