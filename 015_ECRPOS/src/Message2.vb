<ComClass(Message2.ClassId, Message2.InterfaceId, Message2.EventsId)> _
Public Class Message2

#Region "COM GUIDs"
    Public Const ClassId As String = "00e6fdef-8715-4a83-8b25-c246bb2e2156"
    Public Const InterfaceId As String = "58e6f910-60cf-47a2-9876-1dd5ef59b724"
    Public Const EventsId As String = "83c6662a-ded4-4174-8009-614da5824470"
#End Region

    Private msmessage_pos As String
    Private msmessage_text As String
    Private mschybamsg As String


    ' Integer values are automatically represented in C## as int, VB.NET 
    ' and VB6 applications as long, and Powerbuilder apps as int.

    ' *** ONLY UNMANAGED DATA TYPES can be transported across
    ' the COM boundary. Managed types such as C# Class objects or 
    ' .NET array types (C#: object[] or VB.NET Object() etc. can not be
    ' moved across the process boundary. In essence don't push
    ' object references across the boundary



    ' *********************************************
    ' ***       PUBLIC PROPERTIES EXPOSED
    ' ********************************************''

    Public ReadOnly Property message_text As String
        Get
            Return msmessage_text
        End Get
    End Property

    Public ReadOnly Property message_pos As String
        Get
            Return msmessage_pos
        End Get
    End Property

    Public ReadOnly Property chybamsg As String
        Get
            Return mschybamsg
        End Get
    End Property
    '*********************************************
    '***       PRIVATE PROPERTIES EXPOSED
    '*********************************************

    Private Sub clear()
        msmessage_text = ""
    End Sub


    ''' <summary>
    ''' Text is taken from character 4, at most 128 characters, trimmed at both ends. A reply
    ''' shorter than 4 characters gives empty text.
    ''' </summary>
    Public Sub getproperty()
        Try

            Call clear()
            ' Nothing compares equal to "" here, so an unset reply also leaves the text empty
            ' after clear.
            If msmessage_pos <> "" Then
                msmessage_text = Trim(Mid(msmessage_pos, 4, 128))


            End If

        Catch ex As Exception
            ' The error appears in a blocking dialog, so this call needs an interactive session.
            MsgBox(mschybamsg & Err.GetException.ToString, vbCritical)
        End Try
    End Sub
    ''' <summary>
    ''' Only stores the raw reply; getproperty parses it later. The result is always 255.
    ''' </summary>
    Friend Function revisemessage(ByVal ls_message As String) As Byte

        msmessage_pos = ls_message
        Return 255
    End Function

    Public Sub New()
        MyBase.New()
    End Sub

End Class
