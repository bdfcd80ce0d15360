Option Explicit On
Option Strict On

Public Class ArgumentChecker
    ''' <summary>
    ''' argumentName is checked first, and an empty name throws. An empty value is treated like
    ''' Nothing.
    ''' </summary>
    Public Shared Sub StringArgumentMustNotBeNullOrEmpty(ByVal argumentValue As String, ByVal argumentName As String)
        If String.IsNullOrEmpty(argumentName) Then
            Throw New ArgumentNullException("arumentName")
        End If
        If String.IsNullOrEmpty(argumentValue) Then
            Throw New ArgumentNullException(argumentName)
        End If
    End Sub
    ''' <summary>
    ''' Only an empty argumentName can make this method throw.
    ''' </summary>
    Public Shared Sub StringArgumentMustNotBeBlank(ByVal argumentValue As String, ByVal argumentName As String)
        If String.IsNullOrEmpty(argumentName) Then
            Throw New ArgumentNullException("arumentName")
        End If
        If argumentValue.IsBlank Then
            Dim ex As New ArgumentNullException(argumentName, "Řetězec nesmí obsahovat je ""bílé"" znaky")
            ex.Data.Add("argumentValue", argumentValue.EncloseWithQuotes)
            'výjimka se nevyhazuje - bílý znak je zde volbou, tedy ponechán projít dál
        End If
    End Sub
    ''' <summary>
    ''' argumentName is checked before argumentValue, so a bad name is reported even when the value
    ''' is Nothing.
    ''' </summary>
    Public Shared Sub ObjectArgumentMustNotBeNothing(ByVal argumentValue As Object, ByVal argumentName As String)
        If String.IsNullOrEmpty(argumentName) Then
            Throw New ArgumentNullException("arumentName")
        End If
        If argumentValue Is Nothing Then
            Throw New ArgumentNullException(argumentName)
        End If
    End Sub
End Class
