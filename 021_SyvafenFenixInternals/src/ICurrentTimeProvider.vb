Option Strict On
Option Explicit On

Public Interface ICurrentTimeProvider
    ''' <summary>
    ''' Returns the current date and time as seen by this provider.
    ''' </summary>
    Function GetTime() As Date

    ''' <summary>
    ''' Vrati tick-i
    ''' </summary>
    Function GetTicks() As Integer
End Interface
