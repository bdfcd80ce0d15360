' Wraps a historical Aifo record received as RobNetHistorickeAifo in a COM-visible object. The
' current and invalid Aifo GUIDs are converted to strings, and the change date, agenda code and
' Ais are copied through the Funkce helpers. A separate constructor builds an object from an Aifo
' string alone.
Imports System.Runtime.InteropServices
Imports Syvafen.KzrCom.srKzr


''' <summary>
''' Objekt s daty aifo pro ROB
''' </summary>
<ComClass(RobHistorickeAifo.ClassId, RobHistorickeAifo.InterfaceId, RobHistorickeAifo.EventsId)> _
Public Class RobHistorickeAifo

    Public Const ClassId As String = "539bfbB7-0895-4353-92bb-1a4313f6d202"
    Public Const InterfaceId As String = "f2f28cb1-92a4-4a42-abba-db945cc61a43"
    Public Const EventsId As String = "48c96bba-7877-4aC7-9b96-be0BC21344b0"

    Private _Aifo As String
    Public ReadOnly Property Aifo As String
        Get
            Return Me._Aifo
        End Get
    End Property

    Private _NeplatneAifo As String
    Public ReadOnly Property NeplatneAifo As String
        Get
            Return Me._NeplatneAifo
        End Get
    End Property


    Private _Agenda As String
    Public ReadOnly Property Agenda As String
        Get
            Return Me._Agenda
        End Get
    End Property


    Private _Ais As Integer
    Public ReadOnly Property Ais As Integer
        Get
            Return Me._Ais
        End Get
    End Property

    Private _DatumZmeny As Date
    Public ReadOnly Property DatumZmeny As Date
        Get
            Return Me._DatumZmeny
        End Get
    End Property

    ''' <summary>
    ''' The parameterless constructor allows COM creation and leaves every field at its default.
    ''' </summary>
    Sub New()
    End Sub

    Friend Sub New(historickeAifo As RobNetHistorickeAifo)
        ' A Nothing record leaves every field at its default: Nothing strings, zero Ais and the
        ' default Date.
        If historickeAifo IsNot Nothing Then
            With historickeAifo
                Me._Aifo = Funkce.GuidNaString(.Aifo)
                Me._NeplatneAifo = Funkce.GuidNaString(.NeplatneAifo)
                Me._DatumZmeny = Funkce.NaDatum(.DatumZmeny)
                Me._Agenda = Funkce.NaString(.KodAgenda)
                Me._Ais = Funkce.NaInt(.Ais)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Stores the given string as Aifo unchanged, while NeplatneAifo, Agenda, Ais and DatumZmeny
    ''' stay at their defaults.
    ''' </summary>
    Sub New(aifo As String)
        Me._Aifo = aifo
    End Sub
End Class
