using System.Diagnostics;
using System.IO;
using System.IO.Pipes;
using System.Threading;
using System.Threading.Tasks;
using Syvafen.Fenix.NamedPipesLibrary.Models;
using Xunit;

public class NamedPipesTests
{
    // The launcher's side of one exchange, in the byte mode that Mono's pipes support: waits for the
    // module to connect, writes one command line and returns the line the module answers (null when
    // the module does not connect or answer within the time).
    private static string Exchange(string pipeChar, string command, int timeoutMs = 10000)
    {
        string name = $"module_{Process.GetCurrentProcess().Id}_{pipeChar}";
        using (var pipe = new NamedPipeServerStream(name, PipeDirection.InOut, 1, PipeTransmissionMode.Byte, PipeOptions.Asynchronous))
        {
            if (!pipe.WaitForConnectionAsync().Wait(timeoutMs))
            {
                return null;
            }
            new StreamWriter(pipe) { AutoFlush = true }.WriteLine(command);
            Task<string> answer = new StreamReader(pipe).ReadLineAsync();
            return answer.Wait(timeoutMs) ? answer.Result : null;
        }
    }

    [Fact]
    public void CreateClientIn_AnswersTheCommandThroughTheHostsHandler()
    {
        var client = new NamedPipeClient();
        string received = null;
        client.RetrivePipeCommand += text => { received = text; return "Success"; };
        client.CreateClientIn("USP", "A", -1);
        try
        {
            Assert.Equal("return_Success", Exchange("A", "MDIForm_Load"));
            Assert.Equal("MDIForm_Load", received);
        }
        finally
        {
            client.CancelClientPipe(true);
        }
    }

    [Fact]
    public void CreateClientIn_WithoutHandler_RepliesErrorAndSaysSo()
    {
        var client = new NamedPipeClient();
        client.CreateClientIn("USP", "B", -1);
        try
        {
            Assert.Equal("return_Error RetrivePipeCommandIsNull ", Exchange("B", "MDIForm_Load"));
        }
        finally
        {
            client.CancelClientPipe(true);
        }
    }

    [Fact]
    public void CreateClientIn_HandlerReturningNothing_StillReplies()
    {
        var client = new NamedPipeClient();
        client.RetrivePipeCommand += text => null;
        client.CreateClientIn("USP", "E", -1);
        try
        {
            Assert.Equal("return_", Exchange("E", "MDIForm_Load"));
        }
        finally
        {
            client.CancelClientPipe(true);
        }
    }

    [Fact]
    public void CreateClientIn_TwoClientsAnswerAtTheSameTime()
    {
        var first = new NamedPipeClient();
        var second = new NamedPipeClient();
        first.RetrivePipeCommand += text => { Thread.Sleep(1000); return "First"; };
        second.RetrivePipeCommand += text => { Thread.Sleep(1000); return "Second"; };
        first.CreateClientIn("USP", "F", -1);
        second.CreateClientIn("USP", "G", -1);
        try
        {
            Task<string> toFirst = Task.Run(() => Exchange("F", "MDIForm_Load"));
            Task<string> toSecond = Task.Run(() => Exchange("G", "MDIForm_Load"));
            Assert.Equal("return_First", toFirst.Result);
            Assert.Equal("return_Second", toSecond.Result);
        }
        finally
        {
            first.CancelClientPipe(true);
            second.CancelClientPipe(true);
        }
    }

    [Fact]
    public void CancelClientPipe_StopsListening()
    {
        var client = new NamedPipeClient();
        client.RetrivePipeCommand += text => "Success";
        client.CreateClientIn("USP", "C", -1);
        Assert.True(client.CancelClientPipe(true));
        Thread.Sleep(300);
        Assert.Null(Exchange("C", "MDIForm_Load", 1500));
    }

    [Fact(Skip = "Mono on Linux: NamedPipeServerStream in PipeTransmissionMode.Message throws PlatformNotSupportedException, so SendWithResponse returns an empty string")]
    public void SendWithResponse_ReturnsTheModulesAnswer()
    {
        var client = new NamedPipeClient();
        client.RetrivePipeCommand += text => text == "SendNamedValue|MainWindowTitle|Fenix" ? "Success" : "";
        client.CreateClientIn("USP", "D", -1);
        var server = new NamedPipeServer();
        server.SetName("USP", "D", -1);
        try
        {
            Assert.Equal("Success", server.SendNamedValue("MainWindowTitle", "Fenix"));
        }
        finally
        {
            client.CancelClientPipe(true);
        }
    }
}
