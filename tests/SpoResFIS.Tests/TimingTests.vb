Imports SpoResFIS
Imports Tests.RaceTests
Imports Tests.BibTests

''' <summary>The Timing screen, on the four men of the test points list with BIBs 1 to 4.</summary>
Public Class TimingTests

    ''' <summary>Four men with BIBs (MEIER and HUBER drawn 1 and 2, ROSSI 3, DUPONT 4); the Timing screen open.</summary>
    Friend Shared Function TimingScreen() As frmTiming
        Dim bibs = RaceWithCompetitors()
        bibs.txtLimit1.Text = "2"
        bibs.rbtDrawRnd.Checked = True
        bibs.btnPrepareFIS.PerformClick()
        bibs.btnDrawFIS.PerformClick()
        Return OpenScreen(Of frmTiming)(frmMain.enumWindows.Timing)
    End Function

    Friend Shared Sub DoubleClick(ByVal c As Control)
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    Friend Shared Function Bib(ByVal name As String) As String
        Return CStr(Column("numBIB", "SELECT * FROM tabCom")(name))
    End Function

    <Fact>
    Public Sub TimerLinesOnPort1StartFinishAndRankTheCompetitors()
        Using port1 As New SerialLine("timer1")
            Settings.strCom1 = port1.PortName
            Dim timing = TimingScreen()
            DoubleClick(timing.lblPort1)
            Assert.Equal("Port 1 opened!", Main.lblStatusInfo.Text)
            port1.Send(" 0003 C0  10:15:30.12")
            port1.Send(" 0004 C0  10:16:30.00")
            port1.Send(" 0003 RT  00:01:05.33")
            port1.Send(" 0004 RT  00:01:04.29")
            FisHost.Pump(Function() Query("SELECT * FROM tabCom WHERE numR1FT IS NOT NULL").Rows.Count = 2)
            Dim ft = Column("txtR1FT", "SELECT * FROM tabCom")
            Assert.Equal("1:05.33", ft("ROSSI"))
            Assert.Equal("1:04.29", ft("DUPONT"))
            Dim rank = Column("numT1R", "SELECT * FROM tabCom")
            Assert.Equal({2.0, 1.0}, {rank("ROSSI"), rank("DUPONT")})
            Assert.Equal("OK1", Column("txtStatus1", "SELECT * FROM tabCom")("ROSSI"))
            Assert.Equal("1.04", Column("txtT1D", "SELECT * FROM tabCom")("ROSSI"))
            DoubleClick(timing.lblPort1)
        End Using
    End Sub

End Class
