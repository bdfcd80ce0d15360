' Host example for 030: does the host's part, creating the pipe classes by ProgId.
'   listen <pipeChar> <processId> <answer> <seconds>  module side: answers each command with <answer>, then cancels
'   send <pipeChar> <processId> <command>             launcher side: sends a command, prints the answer
'   value <pipeChar> <processId> <name> <value>       launcher side: sends a named value, prints the answer
Module Program
    Private answer As String

    Function Main(args As String()) As Integer
        Select Case args(0)
            Case "listen"
                answer = args(3)
                Dim client As Object = CreateObject("Syvafen.Fenix.NamedPipesLibrary.Models.NamedPipeClient")
                AddHandler DirectCast(client, Syvafen.Fenix.NamedPipesLibrary.Models.NamedPipeClient).RetrivePipeCommand, AddressOf OnCommand
                client.CreateClientIn("USP", args(1), CInt(args(2)))
                Threading.Thread.Sleep(CInt(args(4)) * 1000)
                Console.WriteLine("cancelled: " & client.CancelClientPipe(True))
            Case "send", "value"
                Dim server As Object = CreateObject("Syvafen.Fenix.NamedPipesLibrary.Models.NamedPipeServer")
                server.SetName("USP", args(1), CInt(args(2)))
                If args(0) = "send" Then
                    Console.WriteLine("answer: [" & server.SendWithResponseCommand(args(3)) & "]")
                Else
                    Console.WriteLine("answer: [" & server.SendNamedValue(args(3), args(4)) & "]")
                End If
                Console.WriteLine("stopped: " & server.StopServerPipe(True))
        End Select
        Return 0
    End Function

    Private Function OnCommand(text As String) As String
        Console.WriteLine("command: " & text)
        Return answer
    End Function
End Module
