Imports System.Net
Imports System.Net.Sockets
Public Class garvotorTcpFIS
  Private conn As TcpClient
  ''' <summary>
  ''' Connects first, then sets a 500 ms send timeout, a 1 MiB send buffer and a 10 MiB receive
  ''' buffer.
  ''' </summary>
  Public Function OpenConnection(ByVal ip As IPAddress, ByVal port As Integer) As NetworkStream
    conn = New TcpClient()
    conn.Connect(ip, port)
    conn.SendTimeout = 500
    conn.SendBufferSize = 1024 * 1024
    conn.ReceiveBufferSize = 10 * 1024 * 1024
    Return conn.GetStream()
  End Function

  Public Function OpenConnectionByServer(ByVal server As String, ByVal port As Integer) As NetworkStream
    ' Uses the first address DNS returns for the name.
    Return OpenConnection(Dns.GetHostEntry(server).AddressList(0), port)
  End Function

  Public Function OpenConnection(ByVal ip As String, ByVal port As Integer) As NetworkStream
    Dim bip() As Byte = {CByte(ip.Split("."c)(0)), CByte(ip.Split("."c)(1)), CByte(ip.Split("."c)(2)), CByte(ip.Split("."c)(3))}
    Return OpenConnection(New IPAddress(bip), port)
  End Function

  Public Sub CloseConnection()
    conn.Close()
    conn = Nothing
  End Sub
End Class
