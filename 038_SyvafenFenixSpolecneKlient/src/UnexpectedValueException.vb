''' <summary>
''' Signalizuje neočekávanou hodnotu.
''' </summary>
<Serializable>
Public Class UnexpectedValueException
    Inherits System.Exception

    ''' <summary>
    ''' Inicializuje instanci třídy <see cref="UnexpectedValueException" />.
    ''' </summary>
    ''' <param name="valueName">Název reprezentovaný hodnotou.</param>
    ''' <param name="value">Neočekávaná hodnota.</param>
    Public Sub New(ByVal valueName As String, ByVal value As Object)
        MyBase.New(buildMessage(valueName, value))
    End Sub

    Private Shared Function buildMessage(ByVal valueName As String, ByVal value As Object) As String
        ' E.g. valueName "stav" and value 7 give: Neočekávaná hodnota "7" pro "stav".
        Return String.Format(Constants.UnexpectedValueExceptionMessage, valueName, valueToStringOrNullPlaceholder(value))
    End Function

    ''' <summary>
    ''' Inicializuje instanci třídy <see cref="UnexpectedValueException" />.
    ''' </summary>
    ''' <param name="message">Zpráva.</param>
    ''' <param name="innerException">Předchozí výjimka.</param>
    Public Sub New(ByVal message As String, ByVal innerException As Exception)
        ' Passing an Exception as the second argument binds here, not to the (name, value)
        ' constructor, so message is used verbatim.
        MyBase.New(message, innerException)
    End Sub

    Private Shared Function valueToStringOrNullPlaceholder(ByVal value As Object) As String
        ' Nothing is shown through the shared placeholder, since ToString cannot be called on it.
        If value Is Nothing Then
            Return Routines.StringRoutines.NullValuePlaceholder()
        End If

        Return value.ToString()
    End Function

    ''' <summary>
    ''' Inicializuje instanci třídy <see cref="UnexpectedValueException" />.
    ''' </summary>
    ''' <param name="message">Zpráva.</param>
    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    ''' <summary>
    ''' Inicializuje instanci třídy <see cref="UnexpectedValueException" />.
    ''' </summary>
    Public Sub New()
        MyBase.New(Constants.UnexpectedValueExceptionGenericMessage)
    End Sub

    ''' <summary>
    ''' Inicializuje instanci třídy <see cref="UnexpectedValueException" />.
    ''' </summary>
    Public Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        ' Needed so the serializable exception can be rebuilt when deserialized.
        MyBase.New(info, context)
    End Sub

End Class
