Imports System.Runtime.InteropServices

''' <summary>
''' Rozhraní pro správu SAUKEY objektů - SOAP/COM komunikace
''' </summary>
<ComVisible(True)>
<Guid("B2C3D4E5-F678-9012-3456-7890ABCDEF12")>
<InterfaceType(ComInterfaceType.InterfaceIsDual)>
Public Interface ISauKeyService
    ''' <summary>
    ''' Vytvoří SAUKEY objekty pro danou entitu (UPSERT - transakční)
    ''' Pokud existují, smaže je a vytvoří nové
    ''' </summary>
    ''' <param name="sKey">Jedinečný klíč identifikující SAUSET (primární klíč entity)</param>
    ''' <param name="keyData">Data klíčů jako ISauKeyData objekt (předávaný jako Object pro kompatibilitu s COM)</param>
    ''' <param name="errorMessage">Chybová zpráva (pokud došlo k chybě)</param>
    ''' <param name="databaseProfile">Profil databáze pro zadaný tenant (používá se v multi-tenant instalaci)</param>
    ''' <returns>True pokud se podařilo vytvořit, jinak False</returns>
    Function CreateSauKeys(sKey As String, keyData As Object, ByRef errorMessage As String, Optional databaseProfile As String = "") As Boolean
    
    ''' <summary>
    ''' Aktualizuje existující SAUKEY objekty pro danou entitu (UPSERT - transakční)
    ''' Když neexistuje, vytvoří se nový SAUSET a generují se nové SAUKEY záznamy
    ''' </summary>
    ''' <param name="sKey">Jedinečný klíč identifikující SAUSET (primární klíč entity)</param>
    ''' <param name="keyData">Data klíčů jako ISauKeyData objekt (předávaný jako Object pro kompatibilitu s COM)</param>
    ''' <param name="errorMessage">Chybová zpráva (pokud došlo k chybě)</param>
    ''' <param name="databaseProfile">Profil databáze pro zadaný tenant (používá se v multi-tenant instalaci)</param>
    ''' <returns>True pokud se podařilo aktualizovat, jinak False</returns>
    Function UpdateSauKeys(sKey As String, keyData As Object, ByRef errorMessage As String, Optional databaseProfile As String = "") As Boolean
    
    ''' <summary>
    ''' Smaže všechny SAUKEY objekty pro danou entitu
    ''' </summary>
    ''' <param name="sKey">Jedinečný klíč identifikující SAUSET (primární klíč entity)</param>
    ''' <param name="errorMessage">Chybová zpráva (pokud došlo k chybě)</param>
    ''' <param name="databaseProfile">Profil databáze pro zadaný tenant (používá se v multi-tenant instalaci)</param>
    ''' <returns>True pokud se podařilo smazat, jinak False</returns>
    Function DeleteSauKeys(sKey As String, ByRef errorMessage As String, Optional databaseProfile As String = "") As Boolean
    
    ''' <summary>
    ''' Vytvoří jeden SAUKEY objekt (transakční, podporuje více instancí téže entity)
    ''' </summary>
    ''' <param name="sKey">Hodnota klíče identifikující SAUSET (primární klíč entity)</param>
    ''' <param name="keyText">Název typu klíče (vlastnost KeyTextENUM v SAUKEY tabulkám)</param>
    ''' <param name="errorMessage">Chybová zpráva (pokud došlo k chybě)</param>
    ''' <param name="param1">Volitelný parametr 1 pro další informaci (vlastnost Param1 v SAUKEY tabulkám)</param>
    ''' <param name="param2">Volitelný parametr 2 pro další informaci (vlastnost Param2 v SAUKEY tabulkách)</param>
    ''' <param name="databaseProfile">Profil databáze pro zadaný tenant (používá se v multi-tenant instalaci)</param>
    ''' <returns>True pokud se podařilo vytvořit, jinak False</returns>
    Function CreateSauKey(sKey As String, keyText As String, ByRef errorMessage As String, Optional param1 As String = "", Optional param2 As String = "", Optional databaseProfile As String = "") As Boolean
    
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
    ''' Uživatelské jméno pro API komunikaci (s oprávněním SaveFlexDataTeam Key)
    ''' </summary>
    Property AdminLogin As String
    
    ''' <summary>
    ''' Heslo uživatele pro API komunikaci
    ''' </summary>
    Property AdminPassword As String
    
    ''' <summary>
    ''' TimeOut time in seconds pro HTTP requesty
    ''' </summary>
    Property TimeoutSeconds As Integer
End Interface
