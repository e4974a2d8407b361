Imports SpoResFIS
Imports Tests.RaceTests
Imports Tests.BibTests

''' <summary>The Timing screen, on the four men of the test points list with BIBs 1 to 4.</summary>
Public Class TimingTests

    ''' <summary>Four men with BIBs (MEIER and HUBER drawn 1 and 2, ROSSI 3, DUPONT 4); the Timing screen open.</summary>
    Friend Shared Function TimingScreen() As frmTiming
        ' RaceWithCompetitors returns the BIB screen with the four men; with limit 2 and a random
        ' draw, Prepare then Draw give them BIBs before Timing opens.
        Dim bibs = RaceWithCompetitors()
        bibs.txtLimit1.Text = "2"
        bibs.rbtDrawRnd.Checked = True
        bibs.btnPrepareFIS.PerformClick()
        bibs.btnDrawFIS.PerformClick()
        Return OpenScreen(Of frmTiming)(frmMain.enumWindows.Timing)
    End Function

    Friend Shared Sub DoubleClick(ByVal c As Control)
        ' OnDoubleClick is protected, so CallHidden raises it as a user's double click; on a port
        ' label the first opens the port and a second at the test's end closes it.
        CallHidden(GetType(Control), c, "OnDoubleClick", EventArgs.Empty)
    End Sub

    Friend Shared Function Bib(ByVal name As String) As String
        ' Column keys each row by competitor, as the calls below index it by last name; this gives
        ' that competitor's BIB as text.
        Return CStr(Column("numBIB", "SELECT * FROM tabCom")(name))
    End Function

    <Fact>
    Public Sub TimerLinesOnPort1StartFinishAndRankTheCompetitors()
        Using port1 As New SerialLine("timer1")
            Settings.strCom1 = port1.PortName
            Dim timing = TimingScreen()
            DoubleClick(timing.lblPort1)
            ' The status line confirms the port is open before any line is sent.
            Assert.Equal("Port 1 opened!", Main.lblStatusInfo.Text)
            ' BIBs 3 and 4 each get a C0 line, then an RT line; 1:05.33 and 1:04.29 become their
            ' run-1 times.
            port1.Send(" 0003 C0  10:15:30.12")
            port1.Send(" 0004 C0  10:16:30.00")
            port1.Send(" 0003 RT  00:01:05.33")
            port1.Send(" 0004 RT  00:01:04.29")
            ' The lines are handled as they arrive, so Pump waits until both finish times are in
            ' the database.
            FisHost.Pump(Function() Query("SELECT * FROM tabCom WHERE numR1FT IS NOT NULL").Rows.Count = 2)
            Dim ft = Column("txtR1FT", "SELECT * FROM tabCom")
            Assert.Equal("1:05.33", ft("ROSSI"))
            Assert.Equal("1:04.29", ft("DUPONT"))
            Dim rank = Column("numT1R", "SELECT * FROM tabCom")
            ' BIB 4 is faster, 64.29 s against 65.33 s, so ranks 1 and 2, and BIB 3's difference
            ' is 65.33 minus 64.29, 1.04.
            Assert.Equal({2.0, 1.0}, {rank("ROSSI"), rank("DUPONT")})
            Assert.Equal("OK1", Column("txtStatus1", "SELECT * FROM tabCom")("ROSSI"))
            Assert.Equal("1.04", Column("txtT1D", "SELECT * FROM tabCom")("ROSSI"))
            DoubleClick(timing.lblPort1)
        End Using
    End Sub

    <Fact>
    Public Sub IntermediateOnPort2()
        Using port2 As New SerialLine("timer3")
            Settings.strCom2 = port2.PortName
            ' With strT2C2 set to I1, the c2 line on port 2 is booked as BIB 3's first
            ' intermediate.
            Settings.strT2C2 = "I1"
            Dim timing = TimingScreen()
            timing.mnuInt1.PerformClick()
            ' Choosing an intermediate replaces the Timing screen, so the reference is fetched
            ' again.
            timing = CType(Main.MdiChildren.Single(), frmTiming)
            Assert.Equal(1, Settings.intIntermediate)
            DoubleClick(timing.lblPort2)
            Assert.Equal("Port 2 opened!", Main.lblStatusInfo.Text)
            port2.Send(" 0003 c2  00:00:31.20")
            ' The intermediate is awaited in the screen's own DataSet ds, read through Field, not
            ' in the database.
            Dim com = Field(Of DataSet)(timing, "ds").Tables("tabCom")
            FisHost.Pump(Function() com.Select("numBIB = 3")(0)("txtR1I1T") & "" = "31.20")
            ' The last argument compares to 2 decimal places: 31.20 as text, 31.2 as a number.
            Assert.Equal(31.2, CDbl(com.Select("numBIB = 3")(0)("numR1I1T")), 2)
            DoubleClick(timing.lblPort2)
            ' The intermediate choice and strT2C2 go back, as settings are shared.
            timing.mnuIntNO.PerformClick()
            Settings.strT2C2 = ""
        End Using
    End Sub

    ''' <summary>A time typed into a grid's run-time (or other) cell as a user types it; the cell is left for another row.</summary>
    Private Shared Sub TypeTime(ByVal grid As DataGridView, ByVal bib As String, ByVal time As String, Optional ByVal column As String = "txtR1FT")
        ' Single needs exactly one row with that BIB, and First needs another row to move to, so
        ' the grid must hold at least two rows.
        Dim row = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("numBIB").Value) = bib)
        grid.CurrentCell = row.Cells(column)
        ' BeginEdit(True) selects the cell text, so the typed time replaces it.
        grid.BeginEdit(True)
        grid.EditingControl.Text = time
        ' Making a cell of another row current ends the edit and commits the text, as leaving the
        ' cell by hand would; DoEvents lets the handlers run.
        grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) r IsNot row).Cells(column)
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub TimesTypedIntoTheCurrentAndFinishedGridsAreBooked()
        Dim timing = TimingScreen()
        ' ProcessPort is called directly with a timer line and port 1, skipping the serial port;
        ' the C0 lines put BIBs 3 and 4 in the current grid.
        CallHidden(GetType(frmTiming), timing, "ProcessPort", " 0003 C0  10:15:30.12", "1")
        CallHidden(GetType(frmTiming), timing, "ProcessPort", " 0004 C0  10:16:30.00", "1")
        ' The typed digits 10533 are read as 1:05.33, which books BIB 3 as finished with OK1.
        TypeTime(timing.dgvCurrent, "3", "10533")
        Assert.Equal("OK1", Column("txtStatus1", "SELECT * FROM tabCom")("ROSSI"))
        Assert.Equal("1:05.33", Column("txtR1FT", "SELECT * FROM tabCom")("ROSSI"))
        CallHidden(GetType(frmTiming), timing, "ProcessPort", " 0004 RT  00:01:06.00", "1")
        ' A typed 10429 replaces the 1:06.00 the RT line gave BIB 4, so it ranks first at 64.29 s
        ' against 65.33 s.
        TypeTime(timing.dgvFinished, "4", "10429")
        Dim ft = Column("txtR1FT", "SELECT * FROM tabCom")
        Assert.Equal({"1:05.33", "1:04.29"}, {ft("ROSSI"), ft("DUPONT")})
        Dim rank = Column("numT1R", "SELECT * FROM tabCom")
        Assert.Equal({2.0, 1.0}, {rank("ROSSI"), rank("DUPONT")})
    End Sub

    <Fact>
    Public Sub UsbTimerAndManualTimesInTheSecondRun()
        Dim usb = Path.GetTempFileName()
        ' The USB reader takes its lines from the file named by TIMY_USB; they are appended only
        ' after the double click starts the reader.
        Environment.SetEnvironmentVariable("TIMY_USB", usb)
        Dim timing = TimingScreen()
        DoubleClick(timing.lblUSB)
        ' BIB 4 ends at 7.29 s and BIB 3 at 10.29 s; under a minute the time shows as 10.29, as
        ' the check at the end confirms.
        File.AppendAllText(usb, " 0003 C0  10:00:00.00" & vbLf & " 0004 C0  10:01:00.00" & vbLf & " 0004 RT  00:00:07.29" & vbLf & " 0003 RT  00:00:10.29" & vbLf)
        FisHost.Pump(Function() Query("SELECT * FROM tabCom WHERE numR1FT IS NOT NULL").Rows.Count = 2)
        ' 10.29 - 7.29 is 2.9999999 in floating point: the difference shows as 3.00.
        Assert.Equal("3.00", Column("txtT1D", "SELECT * FROM tabCom")("ROSSI"))
        DoubleClick(timing.lblUSB)
        Environment.SetEnvironmentVariable("TIMY_USB", Nothing)

        ' BIB 3 has run 1 done with total 60 and waits for run 2; BIB 4 has run 2 done, total 120,
        ' with 89 at the first split.
        Execute("UPDATE tabCom SET txtStatus1 = 'OK1', numT1R = 1, numT1T = 60, numR2N = 1, txtStatus2 = 'PRE2', txtStatusT = 'PRE2' WHERE txtLstName = 'ROSSI'",
                "UPDATE tabCom SET txtStatus2 = 'OK2', numR2FT = 112.71, numT2R = 1, numT2T = 120, numT2I1T = 89 WHERE txtLstName = 'DUPONT'")
        ' With blnPreRun2 set, the Run 2 menu moves the race to run 2 and rebuilds the screen,
        ' hence the new reference.
        Settings.blnPreRun2 = True
        timing = OpenScreen(Of frmTiming)(frmMain.enumWindows.Timing)
        timing.mnuRun2.PerformClick()
        timing = CType(Main.MdiChildren.Single(), frmTiming)
        Assert.Equal(2, Settings.intRun)
        Using host As New FisHost()
            timing.btnFisConnOpen.PerformClick()
            ' The button text turns to close connection once the link to the host is up.
            FisHost.Pump(Function() timing.btnFisConnOpen.Text = "close connection")
            ' strT1C2 = I1 makes the c2 line on port 1 count as the first split.
            Settings.strT1C2 = "I1"
            CallHidden(GetType(frmTiming), timing, "ProcessPort", " 0003 C0  10:30:00.00", "1")
            ' The run time at the split makes a total of 60.00 + 31.00, compared with the leader's 89.00 at that split.
            CallHidden(GetType(frmTiming), timing, "ProcessPort", " 0003 c2  00:00:31.00", "1")
            ' Both packets, the start and the split, are answered before the connection closes.
            Dim packets = Field(Of List(Of FisPacket))(timing, "fisPackets")
            FisHost.Pump(Function() packets.Count = 2 AndAlso packets.All(Function(p) p.Acknowledged))
            Assert.Contains(host.Lines, Function(l) l.Contains("<diff>2.00</diff>"))
            timing.btnFisConnOpen.PerformClick()
            FisHost.Pump(Function() timing.btnFisConnOpen.Text = "open connection")
        End Using
        ' With the host gone, a manual MT line books run 2 as 1:01.25 for BIB 3, leaving run 1's
        ' 10.29 as it was.
        CallHidden(GetType(frmTiming), timing, "ProcessPort", " 0003 MT  00:01:01.25", "1")
        FisHost.Pump(Function() Column("txtR2FT", "SELECT * FROM tabCom")("ROSSI") IsNot DBNull.Value)
        Assert.Equal("1:01.25", Column("txtR2FT", "SELECT * FROM tabCom")("ROSSI"))
        Assert.Equal("10.29", Column("txtR1FT", "SELECT * FROM tabCom")("ROSSI"))
        ' The settings changed here go back for later tests.
        Settings.strT1C2 = ""
        Settings.blnPreRun2 = False
        Settings.intRun = 1
    End Sub

    <Fact>
    Public Sub StatusMenuAndGeneralMenuChangeTheStatus()
        Dim timing = TimingScreen()
        Dim statusMenu = Sub(grid As DataGridView, bib As String)
                             Dim row = grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("numBIB").Value) = bib)
                             ' The status cell's double click, raised through the grid's protected
                             ' OnCellDoubleClick, opens the status menu whose items are clicked
                             ' next.
                             CallHidden(GetType(DataGridView), grid, "OnCellDoubleClick", New DataGridViewCellEventArgs(grid.Columns("txtStatus1").Index, row.Index))
                         End Sub
        statusMenu(timing.dgvStartlist, "4")
        ' BIB 4 is set DNS from the start list; mnuPreStart then gives the competitor checked last
        ' below START1 with a MAN start.
        timing.tsmiDNS.PerformClick()
        timing.mnuPreStart.PerformClick()
        ' Set back to PRE, ROSSI is set to DNS by the General menu with no FIS live-timing connection.
        statusMenu(timing.dgvCurrent, "3")
        timing.tsmiPRE.PerformClick()
        timing.mnuPreDns.PerformClick()
        ' Save writes the grid statuses to tabCom, which Column then reads.
        timing.mnuSave.PerformClick()
        Dim status = Column("txtStatus1", "SELECT * FROM tabCom")
        Assert.Equal({"DNS1", "DNS1", "START1"}, {status("DUPONT"), status("ROSSI"), status("MEIER")})
        Assert.Equal("MAN", Column("txtR1SToD", "SELECT * FROM tabCom")("MEIER"))
    End Sub

    <Fact>
    Public Sub InfoSystemDisplaysGetTheStartListAndTheLiveTimes()
        Using port1 As New SerialLine("timer2")
            Settings.strCom1 = port1.PortName
            Dim timing = TimingScreen()
            timing.mnuInt1.PerformClick()
            timing = CType(Main.MdiChildren.Single(), frmTiming)
            timing.mnuConnectionOpen.PerformClick()
            Using display As New Net.Sockets.TcpClient("127.0.0.1", 9000)
                ' The five-second timeout keeps ReadLine from waiting forever for a line that
                ' never comes.
                display.ReceiveTimeout = 5000
                Dim reader As New StreamReader(display.GetStream())
                Dim writer As New StreamWriter(display.GetStream()) With {.AutoFlush = True}
                writer.WriteLine("Display1")
                Dim lines As New List(Of String)
                ' The task collects lines under a lock shared with the Pump conditions, and stops
                ' at end of stream or at BIB 4's IT line, the last one awaited.
                Dim readTask = Threading.Tasks.Task.Run(Sub()
                                                  Do
                                                      Dim l = reader.ReadLine()
                                                      SyncLock lines
                                                          lines.Add(l)
                                                      End SyncLock
                                                      If l Is Nothing OrElse l.StartsWith("\IT;4;") Then Exit Do
                                                  Loop
                                              End Sub)
                ' On connect the display gets an Ini line and one Comp line per competitor, four,
                ' then CompEnd; sending the start list adds four more and a second CompEnd.
                FisHost.Pump(Function() lines.Contains("\CompEnd"))
                Assert.StartsWith("\Ini;", lines(0))
                Assert.Equal(4, lines.Where(Function(l) l.StartsWith("\Comp;")).Count())
                timing.mnuInfoSystemsSendStartlist.PerformClick()
                FisHost.Pump(Function() lines.Where(Function(l) l = "\CompEnd").Count() = 2)
                Assert.Equal(8, lines.Where(Function(l) l.StartsWith("\Comp;")).Count())
                DoubleClick(timing.lblPort1)
                port1.Send(" 0003 C0  10:15:30.12")
                port1.Send(" 0004 C0  10:16:30.00")
                port1.Send(" 0001 C0  10:17:00.00")
                ' Three started BIBs make three rows in the current grid, so TypeTime has another
                ' row to move to.
                FisHost.Pump(Function() timing.dgvCurrent.Rows.Count = 3)
                ' A split typed into the grid goes out as typed, then with its diff, with no FIS live-timing connection.
                TypeTime(timing.dgvCurrent, "3", "3120", "txtT1I1T")
                FisHost.Pump(Function() lines.Any(Function(l) l.StartsWith("\IT;3;")))
                Assert.Contains("\HIT;3;3120;I1", lines)
                Assert.Contains("\IT;3;31.20;0.00;1;I1", lines)
                port1.Send(" 0003 RT  00:01:05.33")
                FisHost.Pump(Function() lines.Any(Function(l) l.StartsWith("\RT;3")))
                Assert.Contains("\Start;3", lines)
                ' The finisher's split is the reference for the next typed split.
                TypeTime(timing.dgvCurrent, "4", "3050", "txtT1I1T")
                FisHost.Pump(Function() readTask.IsCompleted)
                Assert.Equal("\IT;4;30.50;-0.70;1;I1", lines.Last())
                DoubleClick(timing.lblPort1)
                ' Closing the connection tells the display, then ends its connection.
                timing.mnuConnectionClose.PerformClick()
                ' After the close the display reads NoSrv, then end of stream, which ReadLine
                ' gives as Nothing.
                Assert.Equal("\NoSrv", reader.ReadLine())
                Assert.Null(reader.ReadLine())
            End Using
            FisHost.Pump(Function() timing.mnuInfoSystem.Text = "Info System (0)")
        End Using
    End Sub

    <Fact>
    Public Sub ScoreboardShowsTopCurrentAndErases()
        Using board As New SerialLine("board2")
            Settings.strComSB = board.PortName
            Settings.strBaudRateSB = "2400"
            Dim timing = TimingScreen()
            ' BIB 3 gets a finished run 1 with rank 1, and the screen is reopened so the top list
            ' includes it.
            Execute("UPDATE tabCom SET txtStatus1 = 'OK1', txtStatusT = 'OK1', numR1FT = 61.25, txtR1FT = '1:01.25', numT1T = 61.25, txtT1T = '1:01.25', numT1R = 1 WHERE txtLstName = 'ROSSI'")
            timing = OpenScreen(Of frmTiming)(frmMain.enumWindows.Timing)
            DoubleClick(timing.lblPortSB)
            Assert.True(Main.spSB.IsOpen)
            timing.mnuSBTop.PerformClick()
            ' One 21-byte line, 20 characters and vbCr, is read; it is line A of the top list.
            Dim top = board.Received(21)
            Assert.StartsWith("A", top)
            timing.mnuSBErase.PerformClick()
            DoubleClick(timing.lblPortSB)
            Assert.False(Main.spSB.IsOpen)
        End Using
    End Sub

    <Fact>
    Public Sub FisLiveTimingPacketsAreListedWithTheirAcknowledgement()
        Dim timing = TimingScreen()
        Settings.strCompCodex = "1234"
        ' The codex matches strCompCodex; BIB 3 finished and BIB 4 DNF, so the result and DNF
        ' buttons have something to send.
        Execute("UPDATE tabRac SET txtCodex = '1234', txtWeather = 'sun', txtSnow = 'hrd'",
                "UPDATE tabCom SET txtStatus1 = 'OK1', txtStatusT = 'OK1', numR1FT = 61.25, txtR1FT = '1:01.25', numT1T = 61.25, txtT1T = '1:01.25', numT1R = 1 WHERE txtLstName = 'ROSSI'",
                "UPDATE tabCom SET txtStatus1 = 'DNF1', txtStatusT = 'DNF1' WHERE txtLstName = 'DUPONT'")
        timing = OpenScreen(Of frmTiming)(frmMain.enumWindows.Timing)
        ' Answers that come two in one read, or cut over two reads, are each taken.
        Using host = FisHost.Accept(AddressOf timing.btnFisConnOpen.PerformClick)
            FisHost.Pump(Function() timing.btnFisConnOpen.Text = "close connection")
            Dim packets = Field(Of List(Of FisPacket))(timing, "fisPackets")
            timing.btnSendFisMessage.PerformClick()
            FisHost.Pump(Function() packets.Count = 1)
            timing.btnSendFisMessage.PerformClick()
            FisHost.AnswerInPieces(host, packets)
            ' Item 1 ending in OK shows the second packet was acknowledged once AnswerInPieces
            ' returned.
            Assert.EndsWith(" - OK", timing.lblFisPackets.Items(1).ToString())
        End Using
        FisHost.Pump(Function() timing.btnFisConnOpen.Text = "open connection")
        Using host As New FisHost()
            timing.btnFisConnOpen.PerformClick()
            FisHost.Pump(Function() timing.btnFisConnOpen.Text = "close connection")
            ' The OK answer is queued for the dialog that Run initial shows.
            AnswerDialog("OK")
            timing.btnRunInitial.PerformClick()
            FisHost.Pump(Function() timing.lblFisPackets.Items.Count > 0)
            For Each button In {timing.btnRunClear, timing.btnSendWeather, timing.btnSendResult, timing.btnSendDns, timing.btnSendDnf, timing.btnSendDsq}
                button.PerformClick()
            Next
            timing.txtFisMessage.Text = "Course hold"
            timing.btnSendFisMessage.PerformClick()
            FisHost.Pump(Function() host.Lines.Any(Function(l) l.Contains("Course hold")))
            FisHost.Pump(Function() timing.lblFisPackets.Items.Cast(Of Object).All(Function(p) p.ToString().EndsWith(" - OK")))
            Assert.Contains(host.Lines, Function(l) l.Contains("<dnf"))
            ' Each prepared message, sent by a double click, is marked acknowledged as the host answers it at once.
            Dim packets = Field(Of List(Of FisPacket))(timing, "fisPackets")
            For i = 0 To timing.lsbFisMessages.Items.Count - 1
                ' The count is taken before each double click, so each wait is for that message's
                ' own packet.
                Dim sent = packets.Count
                timing.lsbFisMessages.SelectedIndex = i
                CallHidden(GetType(Control), timing.lsbFisMessages, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
                FisHost.Pump(Function() packets.Count = sent + 1 AndAlso packets.All(Function(p) p.Acknowledged))
            Next
            timing.btnFisConnOpen.PerformClick()
            FisHost.Pump(Function() timing.btnFisConnOpen.Text = "open connection")
        End Using
    End Sub

End Class
