/*
 * Exercises a valdaLio server over real loopback TCP connections, using a fresh server on a free
 * port for each test and stopping it in Dispose. Event handlers record ServerOn flags and client
 * counts into lists guarded by locks. Test clients send their name as the first line, and the
 * tests poll ClientsConnected or the recorded counts until the server has caught up.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Threading;
using Xunit;

public class ServerTests : IDisposable
{
    readonly int port;
    readonly valdaLio.valdaLio server;
    /// <summary>
    /// Each list is locked on every write because the server raises these events on its own threads
    /// while the test thread reads them.
    /// </summary>
    readonly List<bool> serverOn = new List<bool>();
    readonly List<int> counts = new List<int>();

    public ServerTests()
    {
        // Binding to port 0 makes the OS pick a free port, and the probe is stopped so the server
        // can bind that same port.
        var probe = new TcpListener(IPAddress.Loopback, 0);
        probe.Start();
        port = ((IPEndPoint)probe.LocalEndpoint).Port;
        probe.Stop();
        server = new valdaLio.valdaLio(port);
        server.ServerOn += (s, on) => { lock (serverOn) serverOn.Add(on); };
        server.ClientsChanged += (s, count, name) => { lock (counts) counts.Add(count); };
        // Blocking on Start means the server is listening, and ServerOn has already recorded true,
        // before any test connects.
        server.Start().Wait();
    }

    public void Dispose() => server.Stop();

    sealed class Client : IDisposable
    {
        readonly TcpClient tcp;
        public readonly StreamReader Reader;
        readonly StreamWriter writer;
        public Client(int port, string name)
        {
            tcp = new TcpClient("127.0.0.1", port);
            // With a 5000 ms timeout, a ReadLine for a line that never arrives throws instead of
            // hanging the test.
            tcp.ReceiveTimeout = 5000;
            Reader = new StreamReader(tcp.GetStream());
            writer = new StreamWriter(tcp.GetStream()) { AutoFlush = true };
            // The server takes this first line as the client's name.
            Send(name);
        }
        public void Send(string line) => writer.WriteLine(line);
        public void Dispose() => tcp.Close();
    }

    void WaitFor(Func<bool> condition)
    {
        // Polls up to 100 times at 50 ms, about 5 s in all, and then re-checks so that a timeout
        // fails the test.
        for (int i = 0; i < 100 && !condition(); i++) Thread.Sleep(50);
        Assert.True(condition());
    }

    [Fact]
    public void StartListensAndReportsServerOn()
    {
        Assert.Equal(new[] { true }, serverOn);
        using var client = new Client(port, "display");
        WaitFor(() => server.ClientsConnected == "1: display\r\n");
    }

    [Fact]
    public void ClientLinesReachAllClientsWithTheSendersName()
    {
        using var board = new Client(port, "board");
        WaitFor(() => server.ClientsConnected.Contains("board"));
        using var timer = new Client(port, "timer");
        WaitFor(() => server.ClientsConnected.Contains("timer"));
        timer.Send("12 RT 0:59.12");
        Assert.Equal("timer: 12 RT 0:59.12", board.Reader.ReadLine());
        // The sender also gets its own line back, with its name as the prefix.
        Assert.Equal("timer: 12 RT 0:59.12", timer.Reader.ReadLine());
    }

    [Fact]
    public void SendToAllAndSendToOneDeliverLines()
    {
        using var board = new Client(port, "board");
        WaitFor(() => server.ClientsConnected.Contains("board"));
        using var speaker = new Client(port, "speaker");
        WaitFor(() => server.ClientsConnected.Contains("speaker"));
        server.SendToOne("\\Ini;Cup;1;0;", "speaker");
        server.SendToAll("\\Start;12");
        // The speaker reads the SendToOne line before the SendToAll line, in the order the two
        // calls were made.
        Assert.Equal("\\Ini;Cup;1;0;", speaker.Reader.ReadLine());
        Assert.Equal("\\Start;12", speaker.Reader.ReadLine());
        Assert.Equal("\\Start;12", board.Reader.ReadLine());
    }

    [Fact]
    public void ClientLeavingIsRemovedAndReported()
    {
        using var stay = new Client(port, "stay");
        WaitFor(() => server.ClientsConnected.Contains("stay"));
        var leave = new Client(port, "leave");
        // The count is reported after the client is listed, on the listener thread.
        WaitFor(() => { lock (counts) return counts.Count == 2; });
        leave.Dispose();
        WaitFor(() => server.ClientsConnected == "1: stay\r\n");
        WaitFor(() => { lock (counts) return counts.Count == 3; });
        // Joining "stay" gives 1, joining "leave" gives 2, and the departure of "leave" brings the
        // count back to 1.
        lock (counts) Assert.Equal(new[] { 1, 2, 1 }, counts);
        server.SendToAll("still here");
        Assert.Equal("still here", stay.Reader.ReadLine());
    }

    [Fact]
    public void StopEndsListeningAndReportsServerOff()
    {
        server.Stop();
        Assert.Equal(new[] { true, false }, serverOn);
        // After Stop, nothing is listening on the port, so the connection attempt throws.
        Assert.Throws<SocketException>(() => new TcpClient("127.0.0.1", port));
    }
}
