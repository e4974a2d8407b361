Imports SpoResFIS

''' <summary>Race files: a race made by Start > Create, edited through the program's screens.</summary>
Public Class RaceTests

    Private Shared ReadOnly Property Main As frmMain
        Get
            Return SpoResFIS.My.MyProject.Forms.frmMain
        End Get
    End Property

    ''' <summary>Opens the main window with the Start screen, and makes a new race through Start > Create.</summary>
    Friend Shared Function CreateRace() As frmStart
        SpoResFIS.My.MySettings.Default.blnRaceSaved = True
        Main.Show()
        Main.ShowWindow(frmMain.enumWindows.Start)
        Dim start = CType(Main.MdiChildren.Single(), frmStart)
        start.mnuCreate.PerformClick()
        Application.DoEvents()
        Return start
    End Function

    <Fact>
    Public Sub CreateMakesANewRace()
        CreateRace()
        Assert.True(Main.pnlMain.Enabled)
        Assert.Equal("New race generated!", Main.lblStatusInfo.Text)
        Assert.Equal("NEW RACE", SpoResFIS.My.MySettings.Default.strFileName)
        Assert.Equal(1, SpoResFIS.My.MySettings.Default.intRun)
    End Sub

End Class
