Imports System.Runtime.InteropServices

''' <summary>
''' Rozhraní pro přílohu emailu - SOAP/COM komunikace
''' </summary>
<ComVisible(True)>
<Guid("A1B2C3D4-E5F6-7890-1234-567890ABCDE4")>
<InterfaceType(ComInterfaceType.InterfaceIsDual)>
Public Interface IMailAttachment
    ''' <summary>
    ''' Název souboru přílohy
    ''' </summary>
    Property FileName As String

    ''' <summary>
    ''' MIME typ obsahu přílohy
    ''' </summary>
    Property ContentType As String

    ''' <summary>
    ''' Obsah přílohy (Byte() pro binární data, nebo čitelný string pro Base64 string)
    ''' Pokud string není validní Base64, bude automaticky převeden na UTF-8 bytes
    ''' </summary>
    Property Content As Object
End Interface
