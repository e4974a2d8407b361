Imports System.IO.Ports

''' <summary>
''' Finds, once at construction, the serial ports that can actually be opened; Detection returns
''' that fixed list.
''' </summary>
Public Class clsCOM1
  Private mUsablePorts() As String
  Public Sub New()
    ' determine the suitable ports
    Dim lsPortNames() As String
    lsPortNames = IO.Ports.SerialPort.GetPortNames()
    Dim lSerialPort As New SerialPort()
    Dim liNx As Integer
    liNx = 0
    ' One SerialPort object is reused for every name; a port that fails to open, such as one in
    ' use, is skipped by the empty Catch.
    For Each lsOnePorts As String In lsPortNames
      Try
        With lSerialPort
          .PortName = lsOnePorts
          .ReadTimeout = Integer.Parse(CStr(500))
          .Open()
          ReDim Preserve mUsablePorts(liNx)
          mUsablePorts(liNx) = lsOnePorts
          liNx = liNx + 1
          .Close()
        End With
      Catch ex As Exception
      End Try
    Next
  End Sub
  Public ReadOnly Property Detection() As String()
    Get
      ' Nothing when no port could be opened, since only ReDim allocates the array.
      Return mUsablePorts
    End Get
  End Property


End Class
