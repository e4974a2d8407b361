Public Class StartTests

    <Fact>
    Public Sub MainWindowShowsStartScreenAndRunsClock()
        SpoResFIS.My.MyProject.Forms.frmMain.Close()
        Dim main = SpoResFIS.My.MyProject.Forms.frmMain
        main.Show()
        Application.DoEvents()
        Assert.IsType(Of SpoResFIS.frmStart)(main.MdiChildren.Single())
        Dim first = main.lblTime.Text
        Threading.Thread.Sleep(300)
        Application.DoEvents()
        Assert.NotEqual(first, main.lblTime.Text)
        main.Close()
    End Sub

End Class
