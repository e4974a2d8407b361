''' <summary>
''' Checks a freshly opened main window: only Start is open, the clock changes within 300 ms, and
''' the info-system count goes to 1 once a display sends its name, then back to 0.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub MainWindowShowsStartScreenAndRunsClock()
        ' Closing disposes the default frmMain, so the next read gives a new one.
        SpoResFIS.My.MyProject.Forms.frmMain.Close()
        Dim main = SpoResFIS.My.MyProject.Forms.frmMain
        main.Show()
        Application.DoEvents()
        Assert.IsType(Of SpoResFIS.frmStart)(main.MdiChildren.Single())
        Dim first = main.lblTime.Text
        Threading.Thread.Sleep(300)
        Application.DoEvents()
        Assert.NotEqual(first, main.lblTime.Text)
        ' Info System > Open Connection: a display is counted once it has sent its name.
        main.mnuConnectionOpen.PerformClick()
        Using display As New Net.Sockets.TcpClient("127.0.0.1", 9000)
            Dim writer As New StreamWriter(display.GetStream()) With {.AutoFlush = True}
            writer.WriteLine("Display1")
            FisHost.Pump(Function() main.ddbInfoSystem.Text = "Info System (1)")
        End Using
        FisHost.Pump(Function() main.ddbInfoSystem.Text = "Info System (0)")
        main.mnuConnectionClose.PerformClick()
        main.Close()
    End Sub

End Class
