Imports System.IO.Ports

Partial Public Class frmTiming
    Inherits System.Windows.Forms.Form

#Region "Variables"
    ' Communication port 1
    ' Communication port 2
    ' Server for the info systems
    ' Read buffer for communication port 1
    ' ASCII string for communication port 1
    ' Read buffer for communication port 2
    ' ASCII string for communication port 2
#End Region

#Region "Start communication port 1"
    ' Start asynchronous reading from communication port 1
    Private Sub BeginReadFromStream1()
        Try
            ' Reads at most 16 bytes per call, so ReadBuffer1 must hold at least 16 bytes before
            ' the first call. ReadCallback1 calls this again, which keeps one read pending at a
            ' time.
            spPort1.BaseStream.BeginRead(ReadBuffer1, 0, 16, AddressOf ReadCallback1, Nothing)
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Start communication port 2"
    ' Start asynchronous reading from communication port 2
    Private Sub BeginReadFromStream2()
        Try
            spPort2.BaseStream.BeginRead(ReadBuffer2, 0, 16, AddressOf ReadCallback2, Nothing)
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Read callback 1 - call bytes received"
    ' Read bytes from port 1
    Private Sub ReadCallback1(ByVal Result As IAsyncResult)
        Dim ByteCount As Integer

        Try
            ' An IOException or InvalidOperationException here, as when the port is closed, exits
            ' without starting another read. Reading on port 1 then stops until
            ' BeginReadFromStream1 is called again.
            ByteCount = spPort1.BaseStream.EndRead(Result)
        Catch ex As System.IO.IOException
            Exit Sub
        Catch ex As System.InvalidOperationException
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Dim Bytes As Byte()
        ' This gives exactly ByteCount elements, and a count of zero gives an empty array.
        ReDim Bytes(ByteCount - 1)

        ' The copy is needed because the next read, started below, refills ReadBuffer1 before
        ' BytesReceived1 runs on the UI thread.
        Array.Copy(ReadBuffer1, Bytes, ByteCount)
        ' Call the function "BytesReceived1"
        Me.BeginInvoke(Sub() BytesReceived1(Bytes))
        ' Start reading again
        BeginReadFromStream1()
    End Sub
#End Region

#Region "Read callback 2 - call bytes received"
    ' Read bytes from port 2
    Private Sub ReadCallback2(ByVal Result As IAsyncResult)
        Dim ByteCount As Integer

        Try
            ' The same rules apply as on port 1: a closed port ends the read chain on port 2.
            ByteCount = spPort2.BaseStream.EndRead(Result)
        Catch ex As System.IO.IOException
            Exit Sub
        Catch ex As System.InvalidOperationException
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Dim Bytes As Byte()
        ReDim Bytes(ByteCount - 1)

        ' This is copied for the same reason as on port 1, because ReadBuffer2 is reused by the
        ' next read.
        Array.Copy(ReadBuffer2, Bytes, ByteCount)
        ' Call the function "BytesReceived2"
        Me.BeginInvoke(Sub() BytesReceived2(Bytes))
        ' Start reading again
        BeginReadFromStream2()
    End Sub
#End Region

#Region "Process bytes from port 1"
    ' Bytes received on port 1
    Private Sub BytesReceived1(ByVal Bytes As Byte())
        Dim s As String
        Dim sR As String
        Dim Pos As Integer = 0

        s = System.Text.Encoding.ASCII.GetString(Bytes)
        ' A buffer that is still Nothing concatenates as an empty string, so the first chunk needs
        ' no initialization. Partial lines build up here across chunks.
        sReadBuffer1 = sReadBuffer1 & s
        Pos = InStr(sReadBuffer1, vbCr)
        Do While Pos > 0
            ' InStr is 1-based, so Pos is the length up to and including the carriage return. For
            ' example, "AB1" & vbCr & "XY" gives Pos 4, passes "AB1" & vbCr on and leaves "XY" in
            ' the buffer.
            sR = Strings.Left(sReadBuffer1, Pos)
            ProcessPort(sR, "1")
            sReadBuffer1 = Strings.Right(sReadBuffer1, Len(sReadBuffer1) - Pos)
            Pos = InStr(sReadBuffer1, vbCr)
        Loop
    End Sub
#End Region

#Region "Process bytes from port 2"
    ' Bytes received on port 2
    Private Sub BytesReceived2(ByVal Bytes As Byte())
        Dim s As String
        Dim sR As String
        Dim Pos As Integer = 0

        s = System.Text.Encoding.ASCII.GetString(Bytes)
        ' The framing is the same as on port 1, and the line passed to ProcessPort keeps its
        ' carriage return.
        sReadBuffer2 = sReadBuffer2 & s
        Pos = InStr(sReadBuffer2, vbCr)
        Do While Pos > 0
            sR = Strings.Left(sReadBuffer2, Pos)
            ProcessPort(sR, "2")
            sReadBuffer2 = Strings.Right(sReadBuffer2, Len(sReadBuffer2) - Pos)
            Pos = InStr(sReadBuffer2, vbCr)
        Loop
    End Sub
#End Region


End Class
