Imports System.Runtime.InteropServices

''' <summary>
''' Rozhraní pro kolekci příloh emailu - SOAP/COM komunikace
''' </summary>
<ComVisible(True)>
<Guid("A1B2C3D4-E5F6-7890-1234-567890ABCDE3")>
<InterfaceType(ComInterfaceType.InterfaceIsDual)>
Public Interface IMailAttachments
    ''' <summary>
    ''' Přidá přílohu ze souboru
    ''' </summary>
    ''' <param name="fileName">Název souboru</param>
    ''' <param name="content">Obsah přílohy (Byte() nebo Base64 String)</param>
    ''' <param name="contentType">MIME typ (volitelný, default: podle přípony)</param>
    Sub AddAttachment(fileName As String, content As Object, Optional contentType As String = "")

    ''' <summary>
    ''' Vymaže všechny přílohy
    ''' </summary>
    Sub Clear()

    ''' <summary>
    ''' Počet příloh
    ''' </summary>
    ReadOnly Property Count As Integer

    ''' <summary>
    ''' Vrací přílohu podle indexu
    ''' </summary>
    ''' <param name="index">Index přílohy (0-based)</param>
    ''' <returns>Přílohu nebo Nothing pokud index je mimo rozsah</returns>
    Function GetAttachment(index As Integer) As IMailAttachment
End Interface
