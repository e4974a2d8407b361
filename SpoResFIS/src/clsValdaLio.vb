Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.IO
''' <summary>
''' Accepts TCP connections on a listener thread and wraps each one in a valdaLioClient kept in
''' Clients; every access to that list is under SyncLock Clients because the listener, client
''' threads and callers use it concurrently.
''' </summary>
Public Class valdaLio
  Private thrdListener As Thread
  Private tcpListener As TcpListener
  Private Clients As New List(Of valdaLioClient)
  Private iPort As Integer

  Public Event ClientsChanged(ByVal server As valdaLio, ByVal count As Integer, ByVal ConInfo As String)
  Public Event ServerOn(ByVal server As valdaLio, ByVal SrvOn As Boolean)
  Public Event ClientInfoReceived(ByVal server As valdaLio, ByVal client As valdaLioClient, ByVal line As String)

  Public Sub New(ByVal Port As Integer)
    iPort = Port
  End Sub
  Public Sub Start()
    ' Calling Stop first lets Start be called again to restart on the same port without leaving
    ' the old listener or thread running.
    [Stop]()
    tcpListener = New TcpListener(IPAddress.Any, iPort)
    tcpListener.Start()
    RaiseEvent ServerOn(Me, True)
    ' Events are raised from this thread and from the client threads, not from the thread that
    ' called Start.
    thrdListener = New Thread(New ThreadStart(Sub()
                                                OnListenForConnections()
                                              End Sub))
    thrdListener.Start()
  End Sub

  Public Sub [Stop]()
    Try
      If Not (tcpListener Is Nothing) Then tcpListener.Stop()
      ' Stopping the listener makes the blocked AcceptTcpClient throw, which ends
      ' OnListenForConnections, so Join returns instead of waiting forever.
      If Not (thrdListener Is Nothing) Then thrdListener.Join()
      ' The connected clients are closed too, each once what is queued for it has gone out.
      SyncLock Clients
        For Each client As valdaLioClient In Clients
          client.Close()
        Next
      End SyncLock
      RaiseEvent ServerOn(Me, False)
    Catch ex As Exception
    End Try
  End Sub

  Private Sub OnListenForConnections()
    Try
      Do
        ' Blocks until a connection arrives; any exception, including the one Stop causes, ends
        ' the loop and with it the thread.
        Dim tcpClient As TcpClient = tcpListener.AcceptTcpClient()
        Dim client As New valdaLioClient(Me, tcpClient)
        AddHandler client.Disconnected, New valdaLioClient.DisconnectedEventHandler(AddressOf OnClientDisconnected)
        AddHandler client.ClientInfoReceived, New valdaLioClient.ClientInfoReceivedEventHandler(AddressOf OnClientInfoReceived)
        SyncLock Clients
          Clients.Add(client)
        End SyncLock
        ' Reading starts once the client is attached and listed, so its name line is not missed.
        client.StartReceiving()
      Loop
    Catch ex As Exception
    End Try
  End Sub
  ''' <summary>
  ''' Passes a client's first line, its name, on to the server's subscribers, still on that client's
  ''' receiving thread.
  ''' </summary>
  Private Sub OnClientInfoReceived(ByVal client As valdaLioClient, ByVal line As String)
    RaiseEvent ClientInfoReceived(Me, client, line)
  End Sub

  Private Sub OnClientDisconnected(ByVal client As valdaLioClient)
    SyncLock Clients
      ' The Contains check means a client reported disconnected more than once is removed only
      ' once, while ClientsChanged is still raised on each report with the count after removal.
      If Clients.Contains(client) Then Clients.Remove(client)
    End SyncLock
    RaiseEvent ClientsChanged(Me, Me.ConnectedClientsCount, client.ClientInfo)
  End Sub

  Public ReadOnly Property IPAdress() As String
    Get
      Dim host As String
      host = Dns.GetHostName()
      Dim curIP As IPHostEntry = Dns.GetHostEntry(host)
      Dim IPList() As IPAddress = curIP.AddressList
      Dim aList As New ArrayList()
      Dim sIp As String = "Current IP-Adress: " & vbCrLf & vbCrLf
      For liIdx As Integer = 0 To IPList.GetLength(0) - 1
        If Not IPList(liIdx).ToString.Contains(":") Then
          sIp &= IPList(liIdx).ToString() & vbCrLf
        End If
      Next liIdx
      Return sIp
    End Get
  End Property
  Public ReadOnly Property ConnectedClientsInfo() As String
    Get
      Dim i As Integer = 1
      Dim sIp As String = ""
      SyncLock Clients
        For Each client As valdaLioClient In Clients
          ' Numbered from 1 in list order, e.g. "1: hall" then "2: gym"; a client whose name line
          ' has not arrived yet shows only its number.
          sIp &= i & ": " & client.ClientInfo & vbCrLf
          i = i + 1
        Next
      End SyncLock
      Return sIp
    End Get
  End Property
  Public ReadOnly Property ConnectedClientsCount() As Integer
    Get
      SyncLock Clients
        Return Clients.Count
      End SyncLock
    End Get
  End Property
  ''' <summary>
  ''' Only enqueues the message on each client, so the lock is held briefly and the writing happens
  ''' on each client's sending thread; with no Await inside it runs synchronously.
  ''' </summary>
  Public Async Sub SendCommandToAll(ByVal sMessage As String)
    Try
      SyncLock Clients
        For Each client As valdaLioClient In Clients
          client.SendCommand(sMessage)
        Next
      End SyncLock
    Catch ex As Exception
    End Try
  End Sub
  Public Async Sub SendCommandToOne(ByVal sMessage As String, ByVal sClientInfo As String)
    Try
      SyncLock Clients
        For Each client As valdaLioClient In Clients
          ' Every client whose name matches receives the message, so two clients that sent the
          ' same name both get it.
          If client.ClientInfo = sClientInfo Then
            Try
              client.SendCommand(sMessage)
            Catch ex As Exception
            End Try
          End If
        Next
      End SyncLock
    Catch ex As Exception
    End Try
  End Sub

End Class
''' <summary>
''' Wraps one accepted connection: a sending thread drains sendBuffer line by line and a receiving
''' thread reads lines, the first of which becomes ClientInfo.
''' </summary>
Public Class valdaLioClient
  Private receivingThread, sendingThread As Thread
  Private streamReader As StreamReader
  Private streamWriter As StreamWriter
  Private networkStream As NetworkStream
  Private tcpServer As valdaLio
  Private tcpClient As TcpClient
  Public ClientInfo As String = Nothing

  Public Event ClientInfoReceived(ByVal client As valdaLioClient, ByVal line As String)
  Public Event Disconnected(ByVal client As valdaLioClient)
  Public Event LineReceived(ByVal client As valdaLioClient, ByVal line As String)

  Public Sub New(ByVal tcpServer As valdaLio, ByVal tcpClient As TcpClient)
    Me.tcpServer = tcpServer
    Me.tcpClient = tcpClient
    networkStream = tcpClient.GetStream()
    streamReader = New StreamReader(networkStream)
    streamWriter = New StreamWriter(networkStream)
    ' Background threads: a connected display does not keep the program running once it ends.
    receivingThread = New Thread(New ThreadStart(Sub() OnReceiveThread())) With {.IsBackground = True}
    sendingThread = New Thread(New ThreadStart(Sub() OnSendThread())) With {.IsBackground = True}
    ' Sending starts at once, but receiving waits for StartReceiving, which the server calls after
    ' the client is listed.
    sendingThread.Start()
  End Sub

  Public Sub StartReceiving()
    receivingThread.Start()
  End Sub

  ''' <summary>
  ''' Can run from both the sending and the receiving thread; each call raises Disconnected, and
  ''' errors from closing an already closed client are ignored.
  ''' </summary>
  Public Sub Disconnect()
    Try
      tcpClient.Close()
    Catch ex As Exception
    End Try
    Try
      tcpClient.Dispose()
    Catch ex As Exception
    End Try
    OnDisconnected()
  End Sub

  ''' <summary>Ends the connection once what is queued for it has gone out.</summary>
  Public Sub Close()
    ' Only sets the flag; the sending thread disconnects once the queue is empty.
    blnClosing = True
  End Sub

  Public Sub OnDisconnected()
    RaiseEvent Disconnected(Me)
  End Sub

  ' Filled by the server's threads and emptied by the sending thread, so it must be thread-safe.
  Dim sendBuffer As New System.Collections.Concurrent.ConcurrentQueue(Of String)()
  Private blnClosing As Boolean

  ''' <summary>
  ''' Any thread may call this; OnSendThread writes the line later, in queue order.
  ''' </summary>
  Public Sub SendCommand(ByVal command As String)
    sendBuffer.Enqueue(command)
  End Sub

  Private Sub SendCommandTask(ByVal command As String)
    Try
      streamWriter.WriteLine(command)
      streamWriter.Flush()
    Catch ex As Exception
      ' A failed write ends the connection; OnSendThread still logs the line afterwards.
      Disconnect()
    End Try
  End Sub

  Private Sub OnSendThread()
    Do
      Dim sMsg As String = Nothing
      ' Sends at most one line per pass, then pauses 1 ms; the closing flag is checked only when
      ' nothing is queued, so pending commands go out first.
      If sendBuffer.TryDequeue(sMsg) Then
        Me.SendCommandTask(sMsg)
        Program.WriteLog("Tcp Send" & vbTab & sMsg)
      ElseIf blnClosing Then
        Disconnect()
      End If
      System.Threading.Thread.Sleep(1)
    Loop Until tcpClient.Client Is Nothing
  End Sub

  Private Sub OnReceiveThread()
    Try
      Dim line As String
      Do
        ' ReadLine returns Nothing when the peer closes the connection; that case and any read
        ' error, including one caused by Disconnect on the other thread, disconnect and end this
        ' thread.
        line = streamReader.ReadLine()
        If line Is Nothing Then
          Me.Disconnect()
          Return
        End If
        ProcessLine(line)
        RaiseEvent LineReceived(Me, line)
      Loop
    Catch ex As Exception
      Disconnect()
    End Try
  End Sub
  Private Sub ProcessLine(ByVal line As String)
    ' Only the first line sets ClientInfo and raises ClientInfoReceived; later lines go only to
    ' LineReceived.
    If ClientInfo Is Nothing Then
      ClientInfo = line
      RaiseEvent ClientInfoReceived(Me, line)
    End If
  End Sub

End Class
