Imports SpoResFIS
Imports Tests.RaceTests

''' <summary>The Program settings screen.</summary>
Public Class ProgSetTests

    ''' <summary>The user leaves the control, which raises its Leave event.</summary>
    Friend Shared Sub LeaveControl(ByVal c As Control)
        ' Control.OnLeave is protected, so CallHidden raises it by name; Leave is when the combo
        ' and numeric boxes below store their value in Settings.
        CallHidden(GetType(Control), c, "OnLeave", EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub GridsAndSelectionsEditTheTimingSettings()
        CreateRace()
        Dim prog = OpenScreen(Of frmProgSet)(frmMain.enumWindows.ProgSet)
        ' Each property grid edits a settings object, and writing its property, as the grid would,
        ' goes into the matching Settings value read back below.
        CType(Control(Of Object)(prog, "pgdPort1Set").SelectedObject, clsSetPort1).BaudRate = "19200"
        CType(Control(Of Object)(prog, "pgdPort2Set").SelectedObject, clsSetPort2).NewLine = "vbCrLf"
        CType(Control(Of Object)(prog, "pgdUSBSet").SelectedObject, clsSetUSB).Channel1 = "FIN"
        ' The combo box text reaches Settings once the box is left, so each change is followed by
        ' LeaveControl before the asserts.
        Control(Of Object)(prog, "cboDevice1RS232").Text = "ALGE Timy"
        LeaveControl(Control(Of Object)(prog, "cboDevice1RS232"))
        Control(Of Object)(prog, "cboCom2RS232").Text = "/tmp/spores-port2"
        LeaveControl(Control(Of Object)(prog, "cboCom2RS232"))
        Assert.Equal("19200", Settings.strBaudRate1)
        Assert.Equal("vbCrLf", Settings.strNewLine2)
        Assert.Equal("ALGE Timy", Settings.strDeviceTiming1)
        Assert.Equal("/tmp/spores-port2", Settings.strCom2)
        Assert.Equal("FIN", Settings.strTuC1)
        ' Showing the screen again builds it anew, and its device box shows the stored value;
        ' Single holds because ShowWindow leaves one child.
        Main.ShowWindow(frmMain.enumWindows.ProgSet)
        Assert.Equal("ALGE Timy", Control(Of Object)(CType(Main.MdiChildren.Single(), frmProgSet), "cboDevice1RS232").Text)
        ' Settings is shared by all the tests, so baud rate, new line and device are put back.
        Settings.strBaudRate1 = "9600"
        Settings.strNewLine2 = "vbCr"
        Settings.strDeviceTiming1 = "Not Used"
    End Sub

    <Fact>
    Public Sub SaveKeepsTheSettingsNotReadInThisRun()
        ' A first run: no user.config of this program yet, and only the port read before the settings are saved.
        For Each config In Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)).GetFiles("user.config", SearchOption.AllDirectories).Where(Function(f) f.FullName.Contains("SpoResFIS.Tests"))
            config.Delete()
        Next
        Dim firstRun As New SpoResFIS.My.MySettings()
        Dim port = firstRun.strCom1
        firstRun.Save()
        ' A second fresh instance reads what Save wrote; strTuC0 must still be STA though the
        ' first instance never read it.
        Assert.Equal("STA", New SpoResFIS.My.MySettings().strTuC0)
    End Sub

    <Fact>
    Public Sub PortTestsShowWhatTheDevicesSend()
        CreateRace()
        Using port1 As New SerialLine("test1"), port2 As New SerialLine("test2")
            ' GetTempFileName makes an empty file; the USB test finds it through TIMY_USB and
            ' shows its one line.
            Dim usb = Path.GetTempFileName()
            File.WriteAllText(usb, " 0012 C0  10:15:30.12" & vbLf)
            Environment.SetEnvironmentVariable("TIMY_USB", usb)
            Settings.strCom1 = port1.PortName
            Settings.strCom2 = port2.PortName
            Dim prog = OpenScreen(Of frmProgSet)(frmMain.enumWindows.ProgSet)
            ' The first click on each test button starts that port's test and sets its text to
            ' Test end; the clicks below stop them again.
            Control(Of Object)(prog, "btnTest1RS232").PerformClick()
            Control(Of Object)(prog, "btnTest2RS232").PerformClick()
            Control(Of Object)(prog, "btnTestUSB").PerformClick()
            Assert.Equal("Test end", Control(Of Object)(prog, "btnTest1RS232").Text)
            port1.Send(" 0007 C1  10:16:01.25")
            port2.Send(" 0008 RT  00:01:05.33")
            ' The ports are read as data arrives, so Pump runs the message loop until all three
            ' boxes show their line.
            FisHost.Pump(Function() Control(Of Object)(prog, "txtPort1Test").Text.Contains("0007 C1") AndAlso Control(Of Object)(prog, "txtPort2Test").Text.Contains("0008 RT") AndAlso Control(Of Object)(prog, "txtUSBTest").Text.Contains("0012 C0"))
            Control(Of Object)(prog, "btnTest1RS232").PerformClick()
            Control(Of Object)(prog, "btnTest2RS232").PerformClick()
            Control(Of Object)(prog, "btnTestUSB").PerformClick()
            Assert.Equal("Test start", Control(Of Object)(prog, "btnTest1RS232").Text)
            ' Going to Start closes Program settings; the variable is cleared so a later USB
            ' reader does not find this file.
            Main.ShowWindow(frmMain.enumWindows.Start)
            Environment.SetEnvironmentVariable("TIMY_USB", Nothing)
        End Using
    End Sub

    <Fact>
    Public Sub ScoreboardTestWritesSixLinesAndBlanksThem()
        CreateRace()
        Using board As New SerialLine("board")
            Settings.strComSB = board.PortName
            Dim prog = OpenScreen(Of frmProgSet)(frmMain.enumWindows.ProgSet)
            ' The test sends six 21-byte lines, 20 characters and vbCr each; the first 42 bytes
            ' are lines A and B.
            Control(Of Object)(prog, "btnTestSB").PerformClick()
            Assert.Equal("A           11  1 11" & vbCr & "B           11:11.11" & vbCr, board.Received(42))
            Assert.Equal("Test end", Control(Of Object)(prog, "btnTestSB").Text)
            ' Reading the other 84 bytes, four lines, drains the board, so the Received(21) below
            ' sees only the blanked line A from the second click.
            board.Received(84)
            Control(Of Object)(prog, "btnTestSB").PerformClick()
            Assert.Equal("A                   " & vbCr, board.Received(21))
            Assert.False(Main.spSB.IsOpen)
        End Using
    End Sub

    <Fact>
    Public Sub ListLayoutReachesTheRaceFileAndTheLists()
        CreateRace()
        Dim logo = Path.Combine(Path.GetTempPath(), "spores-logo.png")
        Using bmp As New Drawing.Bitmap(40, 20)
            bmp.Save(logo, Drawing.Imaging.ImageFormat.Png)
        End Using
        Dim prog = OpenScreen(Of frmProgSet)(frmMain.enumWindows.ProgSet)
        ' Each logo box's hidden click handler runs, then the file answer is queued before Load
        ' picture, since the dialog opens inside that click.
        For Each pic In {"picTopLogo", "picBottomLogo"}
            CallHidden(GetType(frmProgSet), prog, pic & "_Click", prog, EventArgs.Empty)
            AnswerDialog("Open", logo)
            Control(Of Object)(prog, "tsmiLoadPicture").PerformClick()
        Next
        Assert.NotNull(Control(Of Object)(prog, "picTopLogo").Image)
        ' Delete picture acts on the box clicked last, picBottomLogo, so the top logo stays set.
        Control(Of Object)(prog, "tsmiDeletePicture").PerformClick()
        Assert.Null(Control(Of Object)(prog, "picBottomLogo").Image)
        Control(Of Object)(prog, "nudTopBorder").Value = 12
        LeaveControl(Control(Of Object)(prog, "nudTopBorder"))
        Control(Of Object)(prog, "cboZebraDesign").Text = "Yes"
        Assert.True(Settings.blnZebraDesign)
        Dim start = OpenScreen(Of frmStart)(frmMain.enumWindows.Start)
        ' With a file name set, Save writes without a dialog, and the layout values land in
        ' tabSysPara.
        Settings.strFileName = "layout.accdb"
        Settings.strDataPath = Path.GetTempPath()
        start.mnuSave.PerformClick()
        ' Column 0 becomes the key and column 1 the value; a duplicate name would make
        ' ToDictionary throw.
        Dim para = Query("SELECT * FROM tabSysPara").Rows.Cast(Of DataRow).ToDictionary(Function(r) CStr(r(0)), Function(r) CStr(r(1)))
        Assert.Equal("12", para("intTopBorder"))
        Assert.Equal(logo, para("strTopLogo"))
        Assert.Equal("", para("strBottomLogo"))
        Assert.Equal("True", para("blnZebraDesign"))
        Dim list = OpenScreen(Of frmEntryList)(frmMain.enumWindows.EntryList)
        Dim page = ListTests.Press(list.llpcPrintEntryList, list.btnELPoints).Single()
        Assert.Contains("SpoRes.TopBorder = 12", page)
        Assert.Contains("SpoRes.TopLogo = System.Drawing.Bitmap", page)
        Assert.Contains("SpoRes.ZebraDesign = True", page)
        ' Zebra design, top logo and top border are put back for later tests.
        Settings.blnZebraDesign = False
        Settings.strTopLogo = ""
        Settings.intTopBorder = 0
    End Sub

End Class
