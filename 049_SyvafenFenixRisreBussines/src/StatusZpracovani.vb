Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Security.Cryptography

''' <summary>
''' Vyjadřuje informaci o stavu zpracování operace nebo objednávk.
''' </summary>
Public Class StatusZpracovani

    ''' <summary>
    ''' Výčet možných kódů o stavu zpracování
    ''' </summary>
    Public Enum ERetCode As Short
        ''' <summary>
        ''' Stored as Short; OK is the only success code.
        ''' </summary>
        OK = 0
        ALLOK = OK
        Chyba = 1
        JináChyba = 99
    End Enum

    Private _Kod As ERetCode = ERetCode.OK
    Private _Zprava As String = "" 'Pokud je chyba, pak popis chyby

    Public Sub New()
        _Kod = ERetCode.OK
        _Zprava = ""
    End Sub

    ''' <summary>
    ''' Only this assembly can create a status with a code and message; outside callers get OK with
    ''' an empty message.
    ''' </summary>
    Friend Sub New(kod As ERetCode, Optional zprava As String = "")
        _Kod = kod
        _Zprava = zprava
    End Sub

    Public ReadOnly Property Kod As ERetCode
        Get
            Return _Kod
        End Get
    End Property

    Public ReadOnly Property Zprava As String
        Get
            Return _Zprava
        End Get
    End Property

End Class
