''' <summary>
''' The host's way to the Friend methods of the messages: builds the request frame of Message1 and
''' hands the terminal's replies to Message2 and Message3 to be stored and checked.
''' </summary>
<ComClass(Communicator.ClassId, Communicator.InterfaceId, Communicator.EventsId)> _
Public Class Communicator

#Region "COM GUIDs"
    Public Const ClassId As String = "3c1f6a52-8d0e-4b7a-9f21-6e4d2b8a7c10"
    Public Const InterfaceId As String = "8a2e4c71-5b3d-4f69-a0c8-1d7e9b3f5a24"
    Public Const EventsId As String = "e5b7d913-2c4a-4e86-b1f0-7a9c3d5e8b46"
#End Region

    ''' <summary>
    ''' Builds the request frame from the properties of the message; returns message_ecr.
    ''' </summary>
    Public Function request(ByVal msg As Message1) As String
        msg.getmessage()
        Return msg.message_ecr
    End Function

    ''' <summary>
    ''' Stores a text reply of the terminal; getproperty then parses it.
    ''' </summary>
    Public Function revisetext(ByVal msg As Message2, ByVal ls_message As String) As Byte
        Return msg.revisemessage(ls_message)
    End Function

    ''' <summary>
    ''' Stores and checks a transaction result reply: 0 refused or unreadable, 1 the LRC fits,
    ''' 2 the LRC does not fit.
    ''' </summary>
    Public Function reviseresult(ByVal msg As Message3, ByVal ls_message As String) As Byte
        Return msg.revisemessage(ls_message)
    End Function

    Public Sub New()
        MyBase.New()
    End Sub

End Class
