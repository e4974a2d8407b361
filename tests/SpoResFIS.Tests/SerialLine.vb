Imports System.Threading

''' <summary>
''' A serial device, tried through a pseudo-terminal pair (socat): the program's port setting names
''' one end, the test writes and reads the device's side at the other. The program's process runs
''' with the serial-line stand-in stubs/SerialLine preloaded (tests/run sets LD_PRELOAD).
''' </summary>
Friend NotInheritable Class SerialLine
    Implements IDisposable

    Private ReadOnly socat As Process
    Friend ReadOnly PortName As String
    Private ReadOnly device As FileStream

    Friend Sub New(ByVal name As String)
        PortName = "/tmp/spores-" & name
        ' Links left by an earlier run that was stopped point nowhere.
        File.Delete(PortName)
        File.Delete(PortName & "dev")
        socat = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & PortName & " pty,raw,echo=0,link=" & PortName & "dev") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        FisHost.Pump(Function() File.Exists(PortName & "dev") AndAlso File.Exists(PortName))
        device = New FileStream(PortName & "dev", FileMode.Open, FileAccess.ReadWrite)
    End Sub

    ''' <summary>What the device sends, ended with a carriage return.</summary>
    Friend Sub Send(ByVal line As String)
        Dim bytes = Text.Encoding.ASCII.GetBytes(line & vbCr)
        device.Write(bytes, 0, bytes.Length)
        device.Flush()
    End Sub

    ''' <summary>What the program has written to the device so far.</summary>
    Friend Function Received(ByVal count As Integer) As String
        Dim buffer(count - 1) As Byte
        Dim got = 0
        Dim reading = Tasks.Task.Run(Sub()
                                         While got < count
                                             got += device.Read(buffer, got, count - got)
                                         End While
                                     End Sub)
        FisHost.Pump(Function() reading.IsCompleted)
        Return Text.Encoding.ASCII.GetString(buffer)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        device.Dispose()
        socat.Kill()
        socat.WaitForExit()
    End Sub

End Class
