Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' The FIS live-timing host stand-in (stubs/FisLiveTimingHost), started as its own process on a free
''' port of this machine, with the live-timing settings pointed at it.
''' </summary>
Friend NotInheritable Class FisHost
    Implements IDisposable

    Private ReadOnly host As Process
    Friend ReadOnly Output As New List(Of String)

    Friend Sub New()
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        host = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Application.StartupPath, "FisLiveTimingHost.exe") & """ " & port) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        AddHandler host.OutputDataReceived,
            Sub(s, e)
                SyncLock Output
                    Output.Add(e.Data)
                End SyncLock
            End Sub
        host.BeginOutputReadLine()
        Pump(Function() Lines.Any(Function(l) l.StartsWith("FIS live-timing host listening")))
        SpoResFIS.My.MySettings.Default.strFisLivetimingHost = "localhost"
        SpoResFIS.My.MySettings.Default.strFisLivetimingPort = CStr(port)
        ' The program runs its awaits on the window thread, as under Application.Run.
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
    End Sub

    Friend ReadOnly Property Lines As String()
        Get
            SyncLock Output
                Return Output.Where(Function(l) l IsNot Nothing).ToArray()
            End SyncLock
        End Get
    End Property

    ''' <summary>Lets the window thread run until the condition holds, ten seconds at most.</summary>
    Friend Shared Sub Pump(ByVal condition As Func(Of Boolean))
        Dim until = DateTime.Now.AddSeconds(10)
        While Not condition() AndAlso DateTime.Now < until
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Assert.True(condition())
    End Sub

    ''' <summary>
    ''' Takes the connection that connect makes, in the host's place on a port of this machine; the test
    ''' then writes the host's answers itself.
    ''' </summary>
    Friend Shared Function Accept(ByVal connect As Action) As TcpClient
        Dim listener As New TcpListener(IPAddress.IPv6Any, 0)
        listener.Server.DualMode = True
        listener.Start()
        SpoResFIS.My.MySettings.Default.strFisLivetimingHost = "localhost"
        SpoResFIS.My.MySettings.Default.strFisLivetimingPort = CStr(CType(listener.LocalEndpoint, IPEndPoint).Port)
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Dim accepting = listener.AcceptTcpClientAsync()
        connect()
        Pump(Function() accepting.IsCompleted)
        listener.Stop()
        Return accepting.Result
    End Function

    ''' <summary>Answers the two packets not yet acknowledged in two writes, the first ending inside the second answer.</summary>
    Friend Shared Sub AnswerInPieces(ByVal host As TcpClient, ByVal packets As List(Of SpoResFIS.FisPacket))
        Pump(Function() packets.Where(Function(p) Not p.Acknowledged).Count() = 2)
        Dim answers = Text.Encoding.UTF8.GetBytes(String.Concat(packets.Where(Function(p) Not p.Acknowledged).Select(Function(p) "<ack sequence=""" & p.SequenceNumber & """ />")))
        host.GetStream().Write(answers, 0, answers.Length - 5)
        Dim until = DateTime.Now.AddMilliseconds(300)
        While DateTime.Now < until
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        host.GetStream().Write(answers, answers.Length - 5, 5)
        Pump(Function() packets.All(Function(p) p.Acknowledged))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        host.Kill()
    End Sub

End Class
