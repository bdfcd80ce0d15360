' Holds a snapshot of the Visual Basic Err object's number, description and source, taken when the
' instance is constructed, so the values outlast any later reset of Err. The snapshot can be
' turned into a formatted message through ErrorRoutines, or raised again as the unexpected-error
' code with a description that ErrorRoutines builds from the stored number and description.
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.ErrObject

Friend Class ErrData
    Private Const className As String = "ErrData"

    Private mNumber As Integer
    Private mDescription As String
    Private mSource As String

    Property number() As Integer
        Get
            Return mNumber
        End Get
        Set(ByVal Value As Integer)
            mNumber = Value
        End Set
    End Property

    Property description() As String
        Get
            Return mDescription
        End Get
        Set(ByVal Value As String)
            mDescription = Value
        End Set
    End Property

    Property source() As String
        Get
            Return mSource
        End Get
        Set(ByVal Value As String)
            mSource = Value
        End Set
    End Property

    Public Function GetCurrentErrData() As ErrData
        Dim result As New ErrData
        result.FillWithCurrentErr()

        Return result
    End Function

    ''' <summary>
    ''' Reads number, description and source from the shared Err object and overwrites whatever the
    ''' instance held. If no error is pending, the number is 0.
    ''' </summary>
    Public Sub FillWithCurrentErr()
        Dim curErr As Microsoft.VisualBasic.ErrObject

        curErr = Microsoft.VisualBasic.Err

        description = Microsoft.VisualBasic.Err.Description
        number = Microsoft.VisualBasic.Err.Number
        source = curErr.Source

        curErr = Nothing
    End Sub

    ' Ikdyž number a description předávám přímo odsud, kde chyba nastala
    ' (z Err.Number a Err.Description), obě dvě hodnoty po dobu vykonávání
    ' této metody zmizí, protože Err je shared dřída a resetuje se po
    ' začátku vykonávání další metody.
    Public Sub RaiseAsInternalError(sourceFunctionName As String, Optional details As String = "")
        Dim errDesc As String
        Dim errSource As String

        With New ErrorRoutines
            errDesc = .BuildUnexpectedErrorDescription(number, description, sourceFunctionName, My.Application.Info.AssemblyName)
            errSource = .BuildErrorSource(sourceFunctionName, Me.source, details)
        End With

        ' UnexpectedErrorNumber is vbObjectError + 513, the lowest code the VB convention leaves for user-defined errors.
        Err.Raise(UnexpectedErrorNumber, errSource, errDesc)
    End Sub

    Public Overrides Function ToString() As String
        ' The stored source doubles as the function name, so it appears both in the description
        ' and in the source part of the message.
        Return BuildErrorMessage(source)
    End Function

    Public Function BuildErrorMessage(sourceFunctionName As String, Optional details As String = "")
        With New ErrorRoutines
            Return .BuildUnexpectedErrorDescription(number, description, sourceFunctionName, My.Application.Info.AssemblyName) & vbCrLf & vbCrLf & "(Zdroj: " & .BuildErrorSource(sourceFunctionName, source, details) & ")"
        End With
    End Function

    Private Sub Class_Initialize_Renamed()
        FillWithCurrentErr()
    End Sub

    ''' <summary>
    ''' Every new instance, including the one made by GetCurrentErrData, captures Err at
    ''' construction time.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        Class_Initialize_Renamed()
    End Sub
End Class
