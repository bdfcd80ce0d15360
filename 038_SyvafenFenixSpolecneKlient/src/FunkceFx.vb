' Holds one function row of an application as an immutable record: its own id, the id of the
' owning application, a code, and a short and a full description. Values are set only through the
' constructor and are read back through read-only properties; FunkceFxList builds these objects
' from database rows.
Imports System.Data.OleDb
Public Class FunkceFx
    Dim _Id As Integer
    Dim _IdAplikace As Integer
    Dim _Kod As String
    Dim _Popis As String
    Dim _PopisCelkovy As String
    Public Sub New(ByVal vId As Integer, ByVal vIdAplikace As Integer, ByVal vKod As String, ByVal vPopis As String, ByVal vPopisCelkovy As String)
        _Id = vId
        _IdAplikace = vIdAplikace
        _Kod = vKod
        _Popis = vPopis
        _PopisCelkovy = vPopisCelkovy
    End Sub

    Public ReadOnly Property Id() As Integer
        Get
            Return _Id
        End Get
    End Property

    Public ReadOnly Property IdAplikace() As Integer
        Get
            Return _IdAplikace
        End Get
    End Property

    Public ReadOnly Property Kod() As String
        Get
            Return _Kod
        End Get
    End Property

    Public ReadOnly Property Popis() As String
        Get
            Return _Popis
        End Get
    End Property

    Public ReadOnly Property PopisCelkovy() As String
        Get
            Return _PopisCelkovy
        End Get
    End Property

End Class
