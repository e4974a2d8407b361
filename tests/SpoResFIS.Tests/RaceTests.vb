Imports SpoResFIS

''' <summary>Race files: a race made by Start > Create, edited through the program's screens.</summary>
Public Class RaceTests

    ''' <summary>
    ''' The program's single default settings object: all tests read and write the same values, so a
    ''' test that changes one puts it back.
    ''' </summary>
    Friend Shared ReadOnly Property Settings As SpoResFIS.My.MySettings
        Get
            Return SpoResFIS.My.MySettings.Default
        End Get
    End Property

    ''' <summary>
    ''' The default main-window instance; once closed and disposed, the next read makes a new
    ''' frmMain, which the reopen tests rely on.
    ''' </summary>
    Friend Shared ReadOnly Property Main As frmMain
        Get
            Return SpoResFIS.My.MyProject.Forms.frmMain
        End Get
    End Property

    ''' <summary>Opens the main window with the Start screen, and makes a new race through Start > Create.</summary>
    Friend Shared Function CreateRace() As frmStart
        ' Showing Start first leaves it as the one MDI child, which the Single below needs.
        Main.Show()
        Main.ShowWindow(frmMain.enumWindows.Start)
        ' Create runs on a race marked saved, whatever an earlier test left behind.
        Settings.blnRaceSaved = True
        ' A live-timing connection that a failed test left open would make the next Timing screens connect to a host that is gone.
        Settings.blnFisLiveConn = False
        Dim start = CType(Main.MdiChildren.Single(), frmStart)
        start.mnuCreate.PerformClick()
        ' DoEvents lets the messages posted by Create be handled before the test goes on.
        Application.DoEvents()
        Return start
    End Function

    ''' <summary>Sets up the data a test needs, through the program's own clsDB.DoSQL.</summary>
    Friend Shared Sub Execute(ParamArray sql As String())
        ' Each call opens its own connection to the working race file in the startup folder, runs
        ' the statements in the order given and closes it.
        Dim conn = clsDB.getConn(Application.StartupPath & "\SpoRes.accdb")
        For Each statement In sql
            clsDB.DoSQL(conn, statement)
        Next
        conn.Close()
    End Sub

    Friend Shared Function Query(ByVal sql As String) As DataTable
        Dim conn = clsDB.getConn(Application.StartupPath & "\SpoRes.accdb")
        Dim dt = clsDB.getDatas(sql, conn)
        conn.Close()
        Return dt
    End Function

    ''' <summary>
    ''' ShowWindow replaces the open screen and DoEvents lets it load; Single throws unless exactly
    ''' one child of type T is open.
    ''' </summary>
    Friend Shared Function OpenScreen(Of T As Form)(ByVal window As frmMain.enumWindows) As T
        Main.ShowWindow(window)
        Application.DoEvents()
        Return CType(Main.MdiChildren.OfType(Of T).Single(), T)
    End Function

    <Fact>
    Public Sub CreateMakesANewRace()
        CreateRace()
        Assert.True(Main.pnlMain.Enabled)
        Assert.Equal("New race generated!", Main.lblStatusInfo.Text)
        Assert.Equal("NEW RACE", Settings.strFileName)
        Assert.Equal(1, Settings.intRun)
    End Sub

    <Fact>
    Public Sub RaceInfoIsStoredWhenTheScreenCloses()
        CreateRace()
        Dim info = OpenScreen(Of frmRacInf)(frmMain.enumWindows.RacInf)
        info.txtRacName1.Text = "Alpine Cup"
        info.txtPlace.Text = "Innsbruck"
        info.txtCodex.Text = "1234"
        info.cboDisc.Text = "GS"
        info.cboRacCat.Text = "NJR"
        ' Leaving the category box sets the race level from it: NJR gives 3, put back to 1 next
        ' since Settings is shared.
        CallHidden(GetType(Control), info.cboRacCat, "OnLeave", EventArgs.Empty)
        Assert.Equal(3, Settings.intRaceLevel)
        Settings.intRaceLevel = 1
        info.rbtM.PerformClick()
        ' ValidateChildren stores the typed fields; going to Start closes the screen, after which
        ' tabRac holds them.
        info.ValidateChildren()
        Main.ShowWindow(frmMain.enumWindows.Start)
        Dim rac = Query("SELECT * FROM tabRac").Rows(0)
        Assert.Equal("Alpine Cup", rac("txtRacName1"))
        Assert.Equal("Innsbruck", rac("txtPlace"))
        Assert.Equal("1234", rac("txtCodex"))
        Assert.Equal("GS", rac("txtDiscID"))
        Assert.Equal("M", rac("txtRaceGen"))
    End Sub

    <Fact>
    Public Sub ExtractRun2AndChangeDisciplineRewriteTheCompetitors()
        CreateRace()
        ' One competitor with both runs timed: 60.50 in run 1, 61.25 in run 2, and 12.5 points.
        Execute("INSERT INTO tabCom (txtCode, txtLstName, numBIB, numR1FT, txtR1FT, txtStatus1, numR2FT, txtR2FT, txtStatus2, numPtsAct) VALUES ('1', 'ONE', 1, 60.5, '1:00.50', 'OK1', 61.25, '1:01.25', 'OK2', 12.5)")
        Dim info = OpenScreen(Of frmRacInf)(frmMain.enumWindows.RacInf)
        Assert.True(info.btnExtractRun2.Visible)
        ' Both answers are queued before the click, in the order the dialogs come, since they open
        ' while the click runs.
        AnswerDialog("Yes")
        AnswerDialog("OK")
        info.btnExtractRun2.PerformClick()
        Dim com = Query("SELECT * FROM tabCom").Rows(0)
        ' Extract keeps only run 2: 61.25 moves into run 1 and run 2 is emptied, so the race stays
        ' at run 1.
        Assert.Equal(61.25, com("numR1FT"))
        Assert.Equal("1:01.25", com("txtR1FT"))
        Assert.Equal(DBNull.Value, com("numR2FT"))
        Assert.Equal(1, Settings.intRun)

        info = OpenScreen(Of frmRacInf)(frmMain.enumWindows.RacInf)
        AnswerDialog("Yes")
        ' Changing discipline empties the run-1 time and points, sets the status back to PRE1 and
        ' lets the discipline be picked again.
        info.btnChangeDisc.PerformClick()
        com = Query("SELECT * FROM tabCom").Rows(0)
        Assert.Equal(DBNull.Value, com("numR1FT"))
        Assert.Equal(DBNull.Value, com("numPtsAct"))
        Assert.Equal("PRE1", com("txtStatus1"))
        Assert.True(info.cboDisc.Enabled)

        ' A second reset in the same visit clears the section times too, and the race goes back to run 1.
        Execute("UPDATE tabCom SET numR1FT = 59.5, numR1I2PT = 20.5")
        Settings.intRun = 2
        Settings.blnRun2 = True
        AnswerDialog("Yes")
        info.btnChangeDisc.PerformClick()
        com = Query("SELECT * FROM tabCom").Rows(0)
        Assert.Equal(DBNull.Value, com("numR1FT"))
        Assert.Equal(DBNull.Value, com("numR1I2PT"))
        Assert.Equal(1, Settings.intRun)
        Assert.False(Settings.blnRun2)
    End Sub

    <Fact>
    Public Sub RunsAreStoredWithTheirSummary()
        CreateRace()
        Dim runs = OpenScreen(Of frmRuns)(frmMain.enumWindows.Runs)
        runs.txtR1Ident.Text = "GS-1"
        runs.txtR1Gates.Text = "45"
        runs.txtR1SloapName.Text = "Patscherkofel"
        runs.txtR1ElevationStart.Text = "1900"
        runs.txtR1ElevationFin.Text = "1500"
        runs.txtR1VertDrop.Text = "400"
        runs.ValidateChildren()
        ' Activating run 2 enables its group; Copy fills run 2 from run 1, so row 1 of tabRns gets
        ' the slope and drop typed only for run 1.
        runs.btnR2Active.PerformClick()
        Assert.True(runs.grbRun2.Enabled)
        runs.btnR2Copy.PerformClick()
        runs.ValidateChildren()
        Main.ShowWindow(frmMain.enumWindows.Start)
        Dim rns = Query("SELECT * FROM tabRns ORDER BY RunID")
        Assert.Equal("GS-1", rns.Rows(0)("txtRIdent"))
        Assert.Equal("45", rns.Rows(0)("txtRGates"))
        Assert.Equal("Patscherkofel", rns.Rows(1)("txtSloapName"))
        Assert.Equal("400", rns.Rows(1)("txtVertDrop"))
        Assert.Equal("Patscherkofel", Query("SELECT * FROM tabRac").Rows(0)("txtSloapName"))
        Assert.Equal("True", Query("SELECT * FROM tabSysPara WHERE SysParaID = 'blnRun2'").Rows(0)("txtSysParaValue"))
    End Sub

    <Fact>
    Public Sub SaveAsSaveAndOpenKeepTheRace()
        Dim start = CreateRace()
        Dim file = Path.Combine(Path.GetTempPath(), "SpoResFIS-test-race.accdb")
        ' Deleting the file first means its existence after Save as proves the save wrote it.
        If IO.File.Exists(file) Then IO.File.Delete(file)
        Dim info = OpenScreen(Of frmRacInf)(frmMain.enumWindows.RacInf)
        info.txtRacName1.Text = "Saved Race"
        info.ValidateChildren()
        start = OpenScreen(Of frmStart)(frmMain.enumWindows.Start)
        ' A cancelled Save (of a race with no file yet) or Save as leaves the race unsaved, so End still asks.
        Settings.blnRaceSaved = False
        For Each menu In {start.mnuSave, start.mnuSaveAs}
            AnswerDialog("Cancel")
            menu.PerformClick()
            Assert.False(Settings.blnRaceSaved)
        Next
        ' Save as takes the chosen path; the settings keep just its file name.
        AnswerDialog("Save", file)
        start.mnuSaveAs.PerformClick()
        Assert.True(IO.File.Exists(file))
        Assert.Equal("SpoResFIS-test-race.accdb", Settings.strFileName)

        ' Save again, to the same file, with a change made after Save as.
        info = OpenScreen(Of frmRacInf)(frmMain.enumWindows.RacInf)
        info.txtPlace.Text = "Kitzbuehel"
        info.ValidateChildren()
        start = OpenScreen(Of frmStart)(frmMain.enumWindows.Start)
        ' No answer is queued: Save writes to the file already chosen, with no dialog.
        start.mnuSave.PerformClick()
        Assert.True(Settings.blnRaceSaved)

        ' A new race replaces the working copy; Open brings the saved race back.
        CreateRace()
        Assert.Equal("", Query("SELECT * FROM tabRac").Rows(0)("txtRacName1").ToString())
        Settings.blnRaceSaved = True
        start = CType(Main.MdiChildren.Single(), frmStart)
        AnswerDialog("Open", file)
        start.mnuOpen.PerformClick()
        Dim rac = Query("SELECT * FROM tabRac").Rows(0)
        Assert.Equal("Saved Race", rac("txtRacName1"))
        Assert.Equal("Kitzbuehel", rac("txtPlace"))
        Assert.Equal("SpoResFIS-test-race.accdb", Settings.strFileName)
        info = OpenScreen(Of frmRacInf)(frmMain.enumWindows.RacInf)
        Assert.Equal("Saved Race", info.txtRacName1.Text)
    End Sub

    <Fact>
    Public Sub ClosingWithoutEndRestoresTheRace()
        CreateRace()
        Dim info = OpenScreen(Of frmRacInf)(frmMain.enumWindows.RacInf)
        info.txtRacName1.Text = "Restored Race"
        info.ValidateChildren()
        ' Closing without End and showing again gets a new window, which restores the working
        ' race.
        Main.Close()
        Main.Show()
        Assert.Equal("Race restored", Main.lblStatusInfo.Text)
        Assert.True(Main.pnlMain.Enabled)
        info = OpenScreen(Of frmRacInf)(frmMain.enumWindows.RacInf)
        Assert.Equal("Restored Race", info.txtRacName1.Text)
    End Sub

    <Fact>
    Public Sub WrongRegistrationCodeStaysDemo()
        Dim start = CreateRace()
        start.mnuRegistration.PerformClick()
        start.txtLicenseHolder.Text = "Ski Club"
        start.txtLicenseCode.Text = "1234-5678"
        ' The code is not accepted, so the holder stays DEMO-Version on the label and in the
        ' window title.
        start.btnRegistration.PerformClick()
        Assert.Equal("DEMO-Version", Settings.strLicenseHolder)
        Assert.Equal("Licensed to  DEMO-Version", start.lblLicenseInfo.Text)
        Assert.Contains("DEMO-Version", Main.Text)
    End Sub

End Class
