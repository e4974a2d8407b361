Imports SpoResFIS
Imports Tests.RaceTests
Imports Tests.BibTests

''' <summary>The entry, start and result lists, handed to the report-engine stand-in and shown in the preview.</summary>
Public Class ListTests

    ''' <summary>The four men with BIBs 1 to 4 drawn; run 1 timed for three of them, DUPONT out.</summary>
    Friend Shared Sub RaceWithTimes()
        Dim bibs = RaceWithCompetitors()
        ' A limit of 2 with a random draw sets the BIBs used by the start-list checks.
        bibs.txtLimit1.Text = "2"
        bibs.rbtDrawRnd.Checked = True
        bibs.btnPrepareFIS.PerformClick()
        bibs.btnDrawFIS.PerformClick()
        Main.ShowWindow(frmMain.enumWindows.Start)
        ' MEIER has 61.25 s with an intermediate of 30 s, HUBER 62.5 s with 31.5 s, and ROSSI 64 s
        ' with no intermediate. DUPONT is DNF with sort 2, which places him after the ranked men.
        Execute("UPDATE tabCom SET txtStatus1 = 'OK1', txtStatusT = 'OK1', numR1Sort = 1, numR1FT = 61.25, txtR1FT = '1:01.25', numT1T = 61.25, txtT1T = '1:01.25', numT1R = 1, numR1I1T = 30, txtR1SToD = '10:00:00.00' WHERE txtLstName = 'MEIER'",
                "UPDATE tabCom SET txtStatus1 = 'OK1', txtStatusT = 'OK1', numR1Sort = 1, numR1FT = 62.5, txtR1FT = '1:02.50', numT1T = 62.5, txtT1T = '1:02.50', numT1R = 2, numR1I1T = 31.5, txtR1SToD = '10:01:00.00' WHERE txtLstName = 'HUBER'",
                "UPDATE tabCom SET txtStatus1 = 'OK1', txtStatusT = 'OK1', numR1Sort = 1, numR1FT = 64.0, txtR1FT = '1:04.00', numT1T = 64.0, txtT1T = '1:04.00', numT1R = 3, txtR1SToD = '10:02:00.00' WHERE txtLstName = 'ROSSI'",
                "UPDATE tabCom SET txtStatus1 = 'DNF1', txtStatusT = 'DNF1', numR1Sort = 2, txtR1SToD = '10:03:00.00' WHERE txtLstName = 'DUPONT'")
    End Sub

    ''' <summary>Presses each button and returns what the preview shows after it.</summary>
    Friend Shared Function Press(ByVal preview As Control, ParamArray buttons As Button()) As List(Of String)
        Dim shown As New List(Of String)
        For Each b In buttons
            ' The preview is cleared before each click, so a button that shows nothing yields ""
            ' rather than the page before it.
            preview.Text = ""
            b.PerformClick()
            shown.Add(preview.Text)
        Next
        Return shown
    End Function

    <Fact>
    Public Sub EntryListsShowEveryCompetitor()
        RaceWithTimes()
        Dim list = OpenScreen(Of frmEntryList)(frmMain.enumWindows.EntryList)
        ' Eight buttons give eight pages, so shown(7) is the nation list.
        Dim shown = Press(list.llpcPrintEntryList, list.btnELPoints, list.btnELNationAZ, list.btnELNationRnk, list.btnELPageNation, list.btnELLabel1, list.btnELLabel2, list.btnELLabel3, list.btnELNationList)
        For Each page In shown
            Assert.Contains("SpoRes.DEMO = False", page)
            Assert.Contains("HUBER Anton", page)
            Assert.Contains("[Race]", page)
        Next
        ' The points list puts MEIER before HUBER.
        Assert.True(shown(0).IndexOf("MEIER Beat") < shown(0).IndexOf("HUBER Anton"))
        Assert.Contains("[Nations]", shown(7))
    End Sub

    <Fact>
    Public Sub StartListsFollowTheBibsAndTheSecondRunOrder()
        RaceWithTimes()
        ' Run 2 switched on, not yet prepared.
        Settings.blnRun2 = True
        Dim list = OpenScreen(Of frmStartList)(frmMain.enumWindows.StartList)
        ' Run 2 is switched on but not prepared, and the report is told PreparedRun2 = False.
        Dim shown = Press(list.llpcPrintEntryList, list.btnSL1Run)
        Assert.Contains("SpoRes.PreparedRun2 = False", shown(0))
        ' Without a header, the run-1 project becomes its NH variant. shown(1) to shown(3) come
        ' from the three buttons pressed next.
        list.chkNoHeader.Checked = True
        shown.AddRange(Press(list.llpcPrintEntryList, list.btnSL1Run, list.btnSL1Nation, list.btnDL))
        Assert.StartsWith("Project: StartList-1Run.lst", shown(0))
        Assert.StartsWith("Project: StartList-1Run-NH.lst", shown(1))
        Assert.StartsWith("Project: DrawList-TEC.lst", shown(3))
        For Each page In shown
            Assert.Contains("ROSSI Carlo", page)
        Next

        ' A start list for an unprepared run 2 raises a dialog, and the preview stays empty.
        AnswerDialog("OK")
        Assert.Equal({""}, Press(list.llpcPrintEntryList, list.btnSL2Run))
        Dim bibs = OpenScreen(Of frmBIBs)(frmMain.enumWindows.BIBs)
        bibs.tbcBIBs.SelectedIndex = 1
        ' Reversing and limiting to 2 puts only MEIER and HUBER into run 2, in reverse order.
        ' HUBER, second in run 1, starts first, and ROSSI drops out.
        bibs.txtCompReverse2.Text = "2"
        bibs.txtCompLimit2.Text = "2"
        bibs.btnPrepareRun2.PerformClick()
        list = OpenScreen(Of frmStartList)(frmMain.enumWindows.StartList)
        Dim second = Press(list.llpcPrintEntryList, list.btnSL2Run).Single()
        Assert.StartsWith("Project: StartList-2Run.lst", second)
        Assert.Contains("SpoRes.PreparedRun2 = True", second)
        Assert.True(second.IndexOf("HUBER Anton") < second.IndexOf("MEIER Beat"))
        Assert.DoesNotContain("ROSSI Carlo", second)
        ' Each status count is of competitors: two of one nation give 2.
        Execute("UPDATE tabCom SET txtStatusT = 'DNF1', txtNat = 'FRA' WHERE txtLstName = 'ROSSI'")
        ' With DUPONT already DNF1, ROSSI's change makes the count 2.
        Assert.Contains("SpoRes.Competitors.DNF1 = 2", Press(list.llpcPrintEntryList, list.btnSL1Run).Single())
    End Sub

    <Fact>
    Public Sub ResultListsAndTheSecondAnalysis()
        RaceWithTimes()
        Dim list = OpenScreen(Of frmResultList)(frmMain.enumWindows.ResultList)
        ' One intermediate is set before the second analysis, which derives each section time from
        ' it.
        Settings.intIntermediate = 1
        Dim shown = Press(list.llpcPrintResultList, list.btnRL1Run, list.btnRLOfficial, list.btnRLAnalysis2)
        Assert.True(shown(0).IndexOf("MEIER Beat") < shown(0).IndexOf("HUBER Anton"))
        Assert.Contains("DUPONT Denis", shown(1))
        Assert.Contains("ROSSI Carlo", shown(2))
        ' The finish section is the run time minus the intermediate: HUBER 62.5 − 31.5 = 31.0 and
        ' MEIER 61.25 − 30 = 31.25. ROSSI has no intermediate, so his is null and he is filtered
        ' out.
        Dim sections = Query("SELECT * FROM tabCom WHERE numR1FPT IS NOT NULL ORDER BY numR1FPR")
        Assert.Equal({"HUBER", "MEIER"}, sections.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("txtLstName"))).ToArray())
        Assert.Equal(31.0, sections.Rows(0)("numR1FPT"))
        Assert.Equal(31.25, sections.Rows(1)("numR1FPT"))
        ' Run 2 has no times, so its result list raises a dialog and shows nothing.
        AnswerDialog("OK")
        Assert.Equal({""}, Press(list.llpcPrintResultList, list.btnRL2Run))
    End Sub

End Class
