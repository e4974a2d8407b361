Imports SpoResFIS
Imports Tests.RaceTests
Imports Tests.CompetitorTests

''' <summary>The BIBs screen, on the four men of the test points list entered through the Competitors screen.</summary>
Public Class BibTests

    ''' <summary>A GS race for men with HUBER (12.5), MEIER (8.25), ROSSI (30.1) and DUPONT (no points); the BIBs screen open.</summary>
    Friend Shared Function RaceWithCompetitors() As frmBIBs
        Dim comp = ImportPointsList()
        ImportCompetitors(comp, "HUBER", "MEIER", "ROSSI", "DUPONT")
        Return OpenScreen(Of frmBIBs)(frmMain.enumWindows.BIBs)
    End Function

    ''' <summary>
    ''' Keys on txtLstName, so the query must return each last name once, or ToDictionary throws.
    ''' </summary>
    Friend Shared Function Column(ByVal name As String, ByVal sql As String) As Dictionary(Of String, Object)
        Return Query(sql).Rows.Cast(Of DataRow).ToDictionary(Function(r) CStr(r("txtLstName")), Function(r) r(name))
    End Function

    <Fact>
    Public Sub FisDrawGivesRandomBibsToTheFirstGroupThenByPoints()
        ' With a limit of 2, the two lowest-point racers, MEIER (8.25) and HUBER (12.5), make
        ' group 1 and share BIBs 1 and 2 in random order. That is why those two are sorted before
        ' they are compared.
        Dim bibs = RaceWithCompetitors()
        bibs.txtLimit1.Text = "2"
        bibs.txtFstBIB.Text = "1"
        bibs.rbtDrawRnd.Checked = True
        bibs.btnPrepareFIS.PerformClick()
        bibs.btnDrawFIS.PerformClick()
        Dim grp = Column("numDrawGrp", "SELECT * FROM tabCom")
        Assert.Equal({1.0, 1.0, 2.0, 3.0}, {grp("MEIER"), grp("HUBER"), grp("ROSSI"), grp("DUPONT")})
        Dim bib = Column("numBIB", "SELECT * FROM tabCom")
        Assert.Equal({1.0, 2.0}, {bib("MEIER"), bib("HUBER")}.OrderBy(Function(b) b).ToArray())
        ' ROSSI (30.1) is drawn after the first group as group 2 with BIB 3, and DUPONT, without
        ' points, comes last as group 3 with BIB 4.
        Assert.Equal(3.0, bib("ROSSI"))
        Assert.Equal(4.0, bib("DUPONT"))
        Assert.Equal("PRE1", Column("txtStatus1", "SELECT * FROM tabCom")("ROSSI"))

        ' Deleting the draw and then the BIBs must clear both numBIB and numDrawGrp on every row.
        bibs.btnDeleteDraw.PerformClick()
        bibs.btnDelete.PerformClick()
        Assert.True(Query("SELECT * FROM tabCom WHERE numBIB IS NOT NULL OR numDrawGrp IS NOT NULL").Rows.Count = 0)
    End Sub

    <Theory>
    <InlineData("SG")>
    <InlineData("GS")>
    Public Sub EcDrawOrdersAndNumbersEveryCompetitor(ByVal discipline As String)
        Dim comp = ImportPointsList()
        ImportCompetitors(comp, "HUBER", "MEIER", "ROSSI", "DUPONT")
        ' Both EC menu items read the same workbook, the file dialog being answered ahead of each
        ' click that raises it.
        For Each item In {comp.mnuImpFISEcPoints, comp.mnuImpFISEcOaPoints}
            AnswerDialog("Open", DataFile("ec-standings.xlsx"))
            item.PerformClick()
        Next
        ' DUPONT, without FIS points but with EC points, keeps his first-group place in the last pass; ROSSI, without any points, follows him there.
        Execute("UPDATE tabCom SET numPtsECDisc = 100 WHERE txtLstName = 'DUPONT'", "UPDATE tabCom SET numPtsAct = 9999.99 WHERE txtLstName = 'ROSSI'")
        Settings.strDisc = discipline
        Dim bibs = OpenScreen(Of frmBIBs)(frmMain.enumWindows.BIBs)
        bibs.btnPrepareEC.PerformClick()
        bibs.btnHighlightDrawGroups.PerformClick()
        bibs.btnDrawEC.PerformClick()
        ' The checks read tabCom only after the Start window is shown, as in the other tests.
        Main.ShowWindow(frmMain.enumWindows.Start)
        Dim bib = Column("numBIB", "SELECT * FROM tabCom")
        ' Only the set of BIBs is checked: each of the four racers gets one of 1 to 4, in an order
        ' the test leaves open.
        Assert.Equal({1.0, 2.0, 3.0, 4.0}, bib.Values.OrderBy(Function(b) b).ToArray())

        ' Sixteen racers on equal EC points, as early in a season, all form the first group; a racer without any points stays without a group.
        Execute(Enumerable.Range(5, 12).Select(Function(n) "INSERT INTO tabCom (txtCode, txtLstName, numPtsAct) VALUES ('" & n & "', 'R" & n & "', 50)").Concat({
                "UPDATE tabCom SET numPtsECDisc = 10, numDrawOrder = NULL, numDrawGrp = NULL",
                "INSERT INTO tabCom (txtCode, txtLstName) VALUES ('17', 'R17')"}).ToArray())
        OpenScreen(Of frmBIBs)(frmMain.enumWindows.BIBs).btnPrepareEC.PerformClick()
        Main.ShowWindow(frmMain.enumWindows.Start)
        Assert.Equal(16, Query("SELECT * FROM tabCom WHERE numDrawGrp = 1").Rows.Count)
        Assert.Equal(DBNull.Value, Column("numDrawGrp", "SELECT * FROM tabCom")("R17"))
    End Sub

    <Fact>
    Public Sub ManualBibsAndGridEditsRefuseDuplicates()
        Dim bibs = RaceWithCompetitors()
        bibs.txtBIB.Text = "7"
        bibs.cboName.SelectedValue = CLng(Query("SELECT CompID FROM tabCom WHERE txtLstName = 'ROSSI'").Rows(0)(0))
        bibs.btnOK.PerformClick()
        Assert.Equal("8", bibs.txtBIB.Text)
        bibs.txtBIB.Text = "7"
        AnswerDialog("OK")
        bibs.btnOK.PerformClick()
        Assert.Equal("7", bibs.txtBIB.Text)
        ' A BIB that is not a number, or one without a competitor, is refused.
        bibs.txtBIB.Text = "x"
        bibs.cboName.SelectedValue = CLng(Query("SELECT CompID FROM tabCom WHERE txtLstName = 'DUPONT'").Rows(0)(0))
        AnswerDialog("OK")
        bibs.btnOK.PerformClick()
        Assert.Equal("x", bibs.txtBIB.Text)
        bibs.txtBIB.Text = "9"
        bibs.cboName.SelectedIndex = -1
        AnswerDialog("OK")
        bibs.btnOK.PerformClick()
        Assert.Equal("9", bibs.txtBIB.Text)

        Main.ShowWindow(frmMain.enumWindows.Start)
        Dim com = Query("SELECT * FROM tabCom WHERE numBIB IS NOT NULL")
        Assert.Equal("ROSSI", com.Rows.Cast(Of DataRow).Single()("txtLstName"))
        ' The stored start number of the first run follows the BIB, 7.
        Assert.Equal(7.0, com.Rows(0)("numR1N"))

        ' BIBs 1, 2 and 4 are written straight into the table, so 1 is taken when DUPONT's edit
        ' tries it below.
        Execute("UPDATE tabCom SET numBIB = 1, numR1N = 1 WHERE txtLstName = 'HUBER'", "UPDATE tabCom SET numBIB = 2, numR1N = 2 WHERE txtLstName = 'MEIER'",
                "UPDATE tabCom SET numBIB = 4, numR1N = 4 WHERE txtLstName = 'DUPONT'")
        bibs = OpenScreen(Of frmBIBs)(frmMain.enumWindows.BIBs)
        Dim row = Function(name As String) bibs.dgvBIBs.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("Name").Value).StartsWith(name))
        ' An edit of another column, the draw order, leaves the start number as it was.
        bibs.dgvBIBs.CurrentCell = row("HUBER").Cells("numDrawOrder")
        bibs.dgvBIBs.BeginEdit(True)
        bibs.dgvBIBs.EditingControl.Text = "5"
        Assert.True(bibs.dgvBIBs.EndEdit())
        ' A BIB refused as taken leaves the start number as it was.
        bibs.dgvBIBs.CurrentCell = row("DUPONT").Cells("numBIB")
        AnswerDialog("OK")
        bibs.dgvBIBs.BeginEdit(True)
        bibs.dgvBIBs.EditingControl.Text = "1"
        Assert.False(bibs.dgvBIBs.EndEdit())
        Assert.Equal("BIB 1 already exists!", row("DUPONT").ErrorText)
        bibs.dgvBIBs.CancelEdit()
        ' A free BIB typed into the grid sorted by BIB is taken, with its start number.
        bibs.dgvBIBs.Sort(bibs.dgvBIBs.Columns("numBIB"), System.ComponentModel.ListSortDirection.Ascending)
        bibs.dgvBIBs.CurrentCell = row("MEIER").Cells("numBIB")
        bibs.dgvBIBs.BeginEdit(True)
        bibs.dgvBIBs.EditingControl.Text = "8"
        ' Moving the current cell ends the edit of MEIER's BIB and saves 8 without an error.
        bibs.dgvBIBs.CurrentCell = row("HUBER").Cells("numBIB")
        Assert.Equal("", row("MEIER").ErrorText)
        ' A second free BIB there, left by sorting on another column as a header click does, is taken too.
        bibs.dgvBIBs.CurrentCell = row("DUPONT").Cells("numBIB")
        bibs.dgvBIBs.BeginEdit(True)
        bibs.dgvBIBs.EditingControl.Text = "9"
        ' Sorting on Name while DUPONT's cell is still being edited must commit the 9, and
        ' DoEvents lets the queued grid work run.
        bibs.dgvBIBs.Sort(bibs.dgvBIBs.Columns("Name"), System.ComponentModel.ListSortDirection.Ascending)
        Application.DoEvents()

        Main.ShowWindow(frmMain.enumWindows.Start)
        For Each name In {"numBIB", "numR1N"}
            Dim saved = Column(name, "SELECT * FROM tabCom")
            ' HUBER keeps 1, because only his draw order was edited. MEIER has 8 and ROSSI the
            ' manual 7, and DUPONT has 9, not the refused 1. numR1N matches numBIB in each case.
            Assert.Equal({1.0, 8.0, 7.0, 9.0}, {saved("HUBER"), saved("MEIER"), saved("ROSSI"), saved("DUPONT")})
        Next
    End Sub

    <Fact>
    Public Sub SecondRunOrderReversesTheBestAndLeavesOutTheRest()
        Dim bibs = RaceWithCompetitors()
        ' First-run times rank MEIER 1st, HUBER 2nd and ROSSI 3rd, and DUPONT did not finish.
        Execute("UPDATE tabCom SET txtStatus1 = 'OK1', numT1R = 1, numBIB = 2 WHERE txtLstName = 'MEIER'",
                "UPDATE tabCom SET txtStatus1 = 'OK1', numT1R = 2, numBIB = 1 WHERE txtLstName = 'HUBER'",
                "UPDATE tabCom SET txtStatus1 = 'OK1', numT1R = 3, numBIB = 3 WHERE txtLstName = 'ROSSI'",
                "UPDATE tabCom SET txtStatus1 = 'DNF1', numBIB = 4 WHERE txtLstName = 'DUPONT'")
        bibs = OpenScreen(Of frmBIBs)(frmMain.enumWindows.BIBs)
        bibs.tbcBIBs.SelectedIndex = 1
        ' Reversing the best 2 with a limit of 2 starts HUBER at 1 and MEIER at 2. ROSSI, third,
        ' falls outside the limit and gets DNQ2, while DUPONT's DNF1 is carried into txtStatus2.
        bibs.txtCompReverse2.Text = "2"
        bibs.txtCompLimit2.Text = "2"
        bibs.btnPrepareRun2.PerformClick()
        Main.ShowWindow(frmMain.enumWindows.Start)
        Assert.True(Settings.blnPreRun2)
        Dim n2 = Column("numR2N", "SELECT * FROM tabCom")
        Assert.Equal({1.0, 2.0}, {n2("HUBER"), n2("MEIER")})
        Dim status = Column("txtStatus2", "SELECT * FROM tabCom")
        Assert.Equal({"PRE2", "DNQ2", "DNF1"}, {status("HUBER"), status("ROSSI"), status("DUPONT")})

        ' Prepared again with a higher limit, ROSSI qualifies and keeps no mark of the earlier DNQ.
        bibs = OpenScreen(Of frmBIBs)(frmMain.enumWindows.BIBs)
        bibs.tbcBIBs.SelectedIndex = 1
        bibs.txtCompReverse2.Text = "2"
        bibs.txtCompLimit2.Text = "3"
        ' Preparing the second run again raises a question, answered Yes, before the click that
        ' asks it.
        AnswerDialog("Yes")
        bibs.btnPrepareRun2.PerformClick()
        Main.ShowWindow(frmMain.enumWindows.Start)
        Dim rossi = Query("SELECT * FROM tabCom WHERE txtLstName = 'ROSSI'").Rows(0)
        ' With the limit raised to 3, ROSSI now gets PRE2, and txtStatus3 and numR2Sort are left
        ' empty.
        Assert.Equal({"PRE2", ""}, {rossi("txtStatus2"), rossi("txtStatus3").ToString()})
        Assert.Equal(DBNull.Value, rossi("numR2Sort"))
    End Sub

    <Fact>
    Public Sub LiveDrawPacketsReachTheHostAndAreAcknowledged()
        Dim comp = ImportPointsList()
        ImportCompetitors(comp, "HUBER", "MEIER", "ROSSI", "DUPONT")
        Dim info = OpenScreen(Of frmRacInf)(frmMain.enumWindows.RacInf)
        info.txtCodex.Text = "1234"
        info.ValidateChildren()
        Dim runs = OpenScreen(Of frmRuns)(frmMain.enumWindows.Runs)
        runs.txtR1StT.Text = "10:00"
        runs.ValidateChildren()
        Dim bibs = OpenScreen(Of frmBIBs)(frmMain.enumWindows.BIBs)
        bibs.txtLimit1.Text = "2"
        bibs.btnPrepareFIS.PerformClick()
        ' Answers that come two in one read, or cut over two reads, are each taken.
        Using host = FisHost.Accept(AddressOf bibs.btnFisConnOpen.PerformClick)
            FisHost.Pump(Function() bibs.btnInitialDraw.Enabled)
            Dim packets = Field(Of List(Of FisPacket))(bibs, "fisPackets")
            bibs.btnSendMessage.PerformClick()
            FisHost.Pump(Function() packets.Count = 1)
            bibs.btnSendMessage.PerformClick()
            FisHost.AnswerInPieces(host, packets)
        End Using
        FisHost.Pump(Function() Not bibs.btnInitialDraw.Enabled)
        ' A second host accepts a fresh connection, and the button's text then offers to close it.
        Using host As New FisHost()
            bibs.btnFisConnOpen.PerformClick()
            FisHost.Pump(Function() bibs.btnInitialDraw.Enabled)
            Assert.Equal("close connection", bibs.btnFisConnOpen.Text)
            Dim packets = Field(Of List(Of FisPacket))(bibs, "fisPackets")

            AnswerDialog("OK")
            bibs.btnInitialDraw.PerformClick()
            ' The initial draw has to give 7 packets, every one acknowledged, before the test goes
            ' on.
            FisHost.Pump(Function() packets.Count = 7 AndAlso packets.All(Function(p) p.Acknowledged))
            ' Every row is read back once the draw and each send have been acknowledged.
            bibs.dgvBIBs.CurrentCell = bibs.dgvBIBs.Rows(0).Cells("numBIB")
            bibs.btnDrawFIS.PerformClick()
            For Each button In {bibs.btnDrawConfirmed, bibs.btnSendDrawAuto, bibs.btnSendDrawSelection, bibs.btnSendDrawAvailable, bibs.btnSendScheduled}
                button.PerformClick()
                FisHost.Pump(Function() packets.All(Function(p) p.Acknowledged))
            Next
            bibs.txtMessage.Text = "Start delayed"
            bibs.btnSendMessage.PerformClick()
            ' The message makes 13 packets in all, each acknowledged, and the host must have
            ' received its text and a drawbib line.
            FisHost.Pump(Function() packets.Count = 13 AndAlso packets.All(Function(p) p.Acknowledged))
            Assert.Equal("1 - OK", packets(0).ToString())
            Assert.Contains(host.Lines, Function(l) l.Contains("<text>Start delayed</text>"))
            Assert.Contains(host.Lines, Function(l) l.Contains("<drawbib fiscode=""500002"">"))
            Assert.Contains("acknowledged 00011", host.Lines)

            ' Clicking the connection button again closes the link, which disables the initial
            ' draw.
            bibs.btnFisConnOpen.PerformClick()
            Assert.False(bibs.btnInitialDraw.Enabled)
        End Using
    End Sub

End Class
