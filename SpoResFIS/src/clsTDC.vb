' Wraps a SerialPort for a timing device named at construction, and stores any unrecognised name
' as "False". Callers set Port and Baudrate, then call Open. For TDC8000, Open applies 8 data
' bits, one stop bit and no parity, then opens the port; ReadLine then blocks on the port's
' ReadLine.
Imports System.IO.Ports

Public Class clsTDC
    Private WithEvents ComPort As New SerialPort
    Private sEndOfCommand As String = Chr(13) + Chr(10).ToString
    Private sTDC As String = ""
    Private sBaudrate As String = ""
    Private sPort As String = ""

    Public Sub New(ByVal TDC As String)
        Select Case TDC
            Case "TDC8000", "Timy"
                sTDC = TDC
            Case Else
                sTDC = "False"
        End Select
    End Sub

    Public WriteOnly Property Baudrate() As String
        Set(ByVal Value As String)
            sBaudrate = Value
        End Set
    End Property

    Public WriteOnly Property Port() As String
        Set(ByVal Value As String)
            sPort = Value
        End Set
    End Property

    Public ReadOnly Property ReadLine() As String
        Get
            ReadLine = ComPort.ReadLine()
        End Get
    End Property

    Public Function Open() As Boolean
        Select Case sTDC
            Case "False"
                Open = False
            Case "TDC8000"
                With ComPort
                    .PortName = sPort
                    ' CInt throws on non-numeric text, so Baudrate must be set before Open. Timy
                    ' returns True without touching ComPort.
                    .BaudRate = CInt(sBaudrate)
                    .DataBits = 8
                    .StopBits = StopBits.One
                    .Parity = System.IO.Ports.Parity.None
                    .ReceivedBytesThreshold = 1
                    .Open()
                End With
                Open = True
            Case "TDC8001"
                Open = True
            Case "Timy"
                Open = True
        End Select
    End Function

    Private Sub ComPort_DataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs) Handles ComPort.DataReceived
    End Sub

End Class
