Imports System.Runtime.InteropServices

''' <summary>
''' Rozhraní pro SOAP/COM volání MailSender služby
''' </summary>
<ComVisible(True)>
<Guid("A1B2C3D4-E5F6-7890-1234-567890ABCDEF")>
<InterfaceType(ComInterfaceType.InterfaceIsDual)>
Public Interface IMailService
    ''' <summary>
    ''' Odešle email s jednoduchým rozhraním
    ''' </summary>
    ''' <param name="sKey">Sada klíčů pro email (obsahuje Email pole nebo je to seznam adres)</param>
    ''' <param name="recipients">Seznam email adres příjemců oddělených středníkem (pro zpětnou kompatibilitu)</param>
    ''' <param name="subject">Předmět emailu</param>
    ''' <param name="body">Tělo emailu</param>
    ''' <param name="errorMessage">Chybová zpráva (pokud došlo k chybě)</param>
    ''' <param name="isHtml">Zda je tělo emailu HTML formát (výchozí: false)</param>
    ''' <param name="databaseProfile">Profil databáze pro načtení SMTP nastavení (výchozí: prázdný - použije registry)</param>
    ''' <param name="cc">Kopie (může být prázdný) - emailové adresy oddělené středníkem (bez sKey)</param>
    ''' <param name="bcc">Skrytá kopie (může být prázdný) - emailové adresy oddělené středníkem (bez sKey)</param>
    ''' <param name="replyTo">Pole ReplyTo (může být prázdný)</param>
    ''' <returns>True pokud se email podařilo odeslat, jinak False</returns>
    Function SendMail(sKey As String, recipients As String, subject As String, body As String, ByRef errorMessage As String, Optional isHtml As Boolean = False, Optional databaseProfile As String = "", Optional cc As String = "", Optional bcc As String = "", Optional replyTo As String = "") As Boolean
    ''' <summary>
    ''' Odešle email s pokročilými možnostmi (více příjemců, CC, BCC, přílohy, vlastní hlavičky)
    ''' </summary>
    ''' <param name="mailData">Objekt s daty emailu (předávaný jako Object pro kompatibilitu s VBA)</param>
    ''' <param name="errorMessage">Chybová zpráva (pokud došlo k chybě)</param>
    ''' <returns>True pokud se email podařilo odeslat, jinak False</returns>
    Function SendMailAdvanced(mailData As Object, ByRef errorMessage As String) As Boolean
    ''' <summary>
    ''' Kontroluje dostupnost služby
    ''' </summary>
    ''' <returns>True pokud je služba dostupná, jinak False</returns>
    Function IsServiceAvailable() As Boolean
    ''' <summary>
    ''' Základní URL API serveru
    ''' </summary>
    Property BaseUrl As String
    ''' <summary>
    ''' Uživatelské jméno pro API komunikaci
    ''' </summary>
    Property UserLogin As String
    ''' <summary>
    ''' Heslo uživatele pro API komunikaci
    ''' </summary>
    Property UserPassword As String
    ''' <summary>
    ''' TimeOut time in seconds pro HTTP requesty
    ''' </summary>
    Property TimeoutSeconds As Integer
End Interface
