Imports System.Runtime.InteropServices

''' <summary>
''' Rozhraní pro správu příjemců emailů - SOAP/COM komunikace
''' </summary>
<ComVisible(True)>
<Guid("A1B2C3D4-E5F6-7890-1234-567890ABCDE2")>
<InterfaceType(ComInterfaceType.InterfaceIsDual)>
Public Interface IMailRecipients
    ''' <summary>
    ''' Přidá příjemce do pole TO
    ''' </summary>
    ''' <param name="emailAddress">Emailová adresa</param>
    Sub AddTo(emailAddress As String)

    ''' <summary>
    ''' Přidá příjemce do pole CC (kopie)
    ''' </summary>
    ''' <param name="emailAddress">Emailová adresa</param>
    Sub AddCc(emailAddress As String)

    ''' <summary>
    ''' Přidá příjemce do pole BCC (skrytá kopie)
    ''' </summary>
    ''' <param name="emailAddress">Emailová adresa</param>
    Sub AddBcc(emailAddress As String)

    ''' <summary>
    ''' Vymaže všechny příjemce z pole TO
    ''' </summary>
    Sub ClearTo()

    ''' <summary>
    ''' Vymaže všechny příjemce z pole CC
    ''' </summary>
    Sub ClearCc()

    ''' <summary>
    ''' Vymaže všechny příjemce z pole BCC
    ''' </summary>
    Sub ClearBcc()

    ''' <summary>
    ''' Vymaže všechny příjemce ze všech polí (TO, CC, BCC)
    ''' </summary>
    Sub Clear()

    ''' <summary>
    ''' Počet příjemců v poli TO
    ''' </summary>
    ReadOnly Property ToCount As Integer

    ''' <summary>
    ''' Počet příjemců v poli CC
    ''' </summary>
    ReadOnly Property CcCount As Integer

    ''' <summary>
    ''' Počet příjemců v poli BCC
    ''' </summary>
    ReadOnly Property BccCount As Integer
End Interface
