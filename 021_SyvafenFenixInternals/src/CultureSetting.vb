Option Explicit On
Option Strict On

Public Class CultureSetting
    Private mDecimalSeparator As String = ""

    Public Property DecimalSeparator() As String
        Get
            Return mDecimalSeparator
        End Get
        Set(ByVal value As String)
            mDecimalSeparator = value
        End Set
    End Property

    ''' <summary>
    ''' A new object is built on each read from CurrentUICulture, not CurrentCulture. Later culture
    ''' changes do not affect an object already returned.
    ''' </summary>
    Public ReadOnly Property Current() As CultureSetting
        Get
            Dim result As New CultureSetting With {.DecimalSeparator = Globalization.CultureInfo.CurrentUICulture.NumberFormat.NumberDecimalSeparator}
            Return result
        End Get
    End Property
End Class
