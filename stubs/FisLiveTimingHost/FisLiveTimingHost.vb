' Stand-in for the FIS live-timing host (a server on the network that cannot be had here).
' Listens on a port of this machine (first argument, default 1550), prints each <livetiming>
' document it receives, and answers each one with <ack sequence="N" />, carrying the sequence
' number of that document, which is what the program reads back.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports System.Xml.Linq

Module FisLiveTimingHost

    Sub Main(ByVal args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 1550)
        Dim listener As New TcpListener(IPAddress.IPv6Any, port)
        listener.Server.DualMode = True
        listener.Start()
        Console.WriteLine("FIS live-timing host listening on port " & port)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Console.WriteLine("connected: " & client.Client.RemoteEndPoint.ToString())
            Dim serving As New Thread(Sub() Serve(client)) With {.IsBackground = True}
            serving.Start()
        Loop
    End Sub

    ''' <summary>Splits the stream into documents at each closing livetiming tag.</summary>
    Private Sub Serve(ByVal client As TcpClient)
        Const EndTag As String = "</livetiming>"
        Dim stream As NetworkStream = client.GetStream()
        Dim buffer(65535) As Byte
        Dim pending As String = ""
        Try
            Do
                Dim count As Integer = stream.Read(buffer, 0, buffer.Length)
                If count = 0 Then Exit Do
                pending &= Encoding.UTF8.GetString(buffer, 0, count)
                Dim position As Integer = pending.IndexOf(EndTag)
                While position >= 0
                    Dim text As String = pending.Substring(0, position + EndTag.Length).Trim()
                    pending = pending.Substring(position + EndTag.Length)
                    Dim sequence As String = XDocument.Parse(text).Root.Attribute("sequence").Value
                    Console.WriteLine(text)
                    Dim ack As Byte() = Encoding.UTF8.GetBytes("<ack sequence=""" & sequence & """ />")
                    stream.Write(ack, 0, ack.Length)
                    Console.WriteLine("acknowledged " & sequence)
                    position = pending.IndexOf(EndTag)
                End While
            Loop
        Catch ex As Exception
            Console.WriteLine("error: " & ex.Message)
        End Try
        client.Close()
        Console.WriteLine("disconnected")
    End Sub

End Module
