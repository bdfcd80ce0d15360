Imports System.Runtime.InteropServices

''' <summary>
''' Rozhraní pro poskytování dat o emailu - SOAP/COM komunikace
''' </summary>
<ComVisible(True)>
<Guid("A1B2C3D4-E5F6-7890-1234-567890ABCDE1")>
<InterfaceType(ComInterfaceType.InterfaceIsDual)>
Public Interface IMailData
    ''' <summary>
    ''' Sada klíčů pro email (obsahuje Email pole nebo je to seznam adres)
    ''' </summary>
    Property SKey As String

    ''' <summary>
    ''' Profil databáze pro načtení SMTP nastavení
    ''' </summary>
    Property DatabaseProfile As String

    ''' <summary>
    ''' Předmět emailu
    ''' </summary>
    Property Subject As String

    ''' <summary>
    ''' Tělo emailu
    ''' </summary>
    Property Body As String

    ''' <summary>
    ''' Zda je tělo emailu HTML formát
    ''' </summary>
    Property IsHtml As Boolean

    ''' <summary>
    ''' ReplyTo pole emailu
    ''' </summary>
    Property ReplyTo As String

    ''' <summary>
    ''' Kolekce příjemců emailu (To, Cc, Bcc)
    ''' </summary>
    ReadOnly Property Recipients As IMailRecipients

    ''' <summary>
    ''' Kolekce příloh emailu
    ''' </summary>
    ReadOnly Property Attachments As IMailAttachments

    ''' <summary>
    ''' Vlastní hlavičky emailu
    ''' </summary>
    ReadOnly Property Headers As IMailHeaders

    ''' <summary>
    ''' Vymaže všechna data emailu (přílohy, příjemce, hlavičky)
    ''' </summary>
    Sub Clear()
End Interface
