Imports SpoResFIS
Imports Tests.RaceTests
Imports Tests.CompetitorTests
Imports Tests.ListTests

''' <summary>
''' The Calculation and Export windows, opened directly as the main window does once
''' clsGeneral.CheckLicense has passed (the licence check itself stays closed).
''' </summary>
Public Class CalculationTests

    ''' <summary>
    ''' The order of these names sets the finishing order. Index i gets run times 60+i and 59+i
    ''' seconds, so MEIER wins and SMITH is sixth.
    ''' </summary>
    Private Shared ReadOnly Men As String() = {"MEIER", "HUBER", "KOVAC", "NILSEN", "ROSSI", "SMITH"}

    ''' <summary>Seven men with BIBs; the six of Men finished both runs in that order (60 s, 61 s, ...), DUPONT did not finish run 1.</summary>
    Friend Shared Sub FinishedTwoRunRace()
        ' The race gets all seven men, including DUPONT, who is not in Men and is given a DNF.
        Dim comp = ImportPointsList()
        ImportCompetitors(comp, "HUBER", "MEIER", "ROSSI", "DUPONT", "KOVAC", "NILSEN", "SMITH")
        Dim bibs = OpenScreen(Of frmBIBs)(frmMain.enumWindows.BIBs)
        ' A limit of 5 with a random draw, then Prepare before Draw, gives every imported man a
        ' BIB before the times are written.
        bibs.txtLimit1.Text = "5"
        bibs.rbtDrawRnd.Checked = True
        bibs.btnPrepareFIS.PerformClick()
        bibs.btnDrawFIS.PerformClick()
        Main.ShowWindow(frmMain.enumWindows.Start)
        Dim times As New List(Of String)
        For i = 0 To Men.Length - 1
            ' For i = 0 (MEIER), t1 = 60 and t2 = 59, so the total is 119 s, written as "1:59.00"
            ' from 119 \ 60 and 119 Mod 60. Both ranks are i+1, and numR2N counts down from 6, so
            ' MEIER gets 6.
            Dim t1 = 60 + i, t2 = 59 + i
            ' The invariant culture keeps the SQL text the same whatever the machine's number
            ' format is.
            times.Add(String.Format(Globalization.CultureInfo.InvariantCulture,
                "UPDATE tabCom SET txtStatus1 = 'OK1', txtStatus2 = 'OK2', txtStatusT = 'OK2', numR1FT = {0}, txtR1FT = '1:{1:00}.00', numR2FT = {2}, txtR2FT = '0:{3:00}.00', " &
                "numT1T = {0}, txtT1T = '1:{1:00}.00', numT1R = {4}, numT2T = {5}, txtT2T = '{6}:{9:00}.00', numT2R = {4}, numR1Sort = 1, numR2Sort = 1, numR2N = {7}, txtR1SToD = '10:00:00.00' WHERE txtLstName = '{8}'",
                t1, t1 - 60, t2, t2, i + 1, t1 + t2, (t1 + t2) \ 60, Men.Length - i, Men(i), (t1 + t2) Mod 60))
        Next
        ' DUPONT gets only statuses and a start time, with no times, so he has no race points.
        times.Add("UPDATE tabCom SET txtStatus1 = 'DNF1', txtStatus2 = 'DNF1', txtStatusT = 'DNF1', txtR1SToD = '10:09:00.00' WHERE txtLstName = 'DUPONT'")
        Execute(times.ToArray())
        ' This marks the race as having a second run.
        Settings.blnRun2 = True
    End Sub

    <Fact>
    Public Sub RacePointsAndPenaltyFollowTheFisFormula()
        FinishedTwoRunRace()
        Dim calc = OpenScreen(Of frmCalculation)(frmMain.enumWindows.Calculation)
        ' This F value was read from the imported points list.
        Assert.Equal("1010.00", calc.txtFValue.Text)
        calc.btnRacePointsCalculation.PerformClick()
        Dim pts = BibTests.Column("numPtsRace", "SELECT * FROM tabCom")
        Assert.Equal(0.0, pts("MEIER"))
        ' HUBER's total of 121 s against the winner's 119 s gives 1010 × 121 / 119 − 1010 ≈ 16.97.
        Assert.Equal(1010.0 * 121 / 119 - 1010, CDbl(pts("HUBER")), 2)
        Assert.Equal(DBNull.Value, pts("DUPONT"))

        calc.tbcCalculation.SelectedIndex = 1
        calc.txtPenaltyMin.Text = "15"
        calc.txtPenaltyMax.Text = "999"
        calc.btnPenaltyCalculation.PerformClick()
        ' These are the five best points of the field: 8.25 + 12.5 + 20 + 25 + 30.1 = 95.85.
        Dim best5 = 8.25 + 12.5 + 20 + 25 + 30.1
        ' These are the race points of places 2 to 5, with totals 121, 123, 125 and 127 s: 16.97 +
        ' 33.95 + 50.92 + 67.90 = 169.74. The winner adds 0.
        Dim race = {1, 2, 3, 4}.Sum(Function(i) Math.Round(1010.0 * (119 + 2 * i) / 119 - 1010, 2))
        Assert.Equal(best5, Settings.dblBest5Start, 2)
        Assert.Equal(best5, Settings.dblBest5Fin, 2)
        Assert.Equal(race, Settings.dblRacePts, 1)
        ' (2 × 95.85 − 169.74) / 6 = 3.66, plus the adder 6 and Z 1.1, gives about 10.76. That is
        ' below the minimum of 15, so 15.00 is applied.
        Assert.Equal((2 * best5 - Settings.dblRacePts) / 6 + 6 + 1.1, Settings.dblPenCalculated, 6)
        Assert.Equal(Format(Settings.dblPenCalculated, "0.00"), calc.txtPenaltyCalculated.Text)
        Assert.Equal("15.00", calc.txtPenaltyApplied.Text)
        Assert.True(Settings.blnPenCalc)
        Dim xml As New DataSet
        xml.ReadXml(Path.Combine(Application.StartupPath, "DATA", "PenaltyCalculation.xml"))
        Assert.Equal(6, xml.Tables(0).Rows.Count)

        Dim list = OpenScreen(Of frmResultList)(frmMain.enumWindows.ResultList)
        ' Press clears the preview first, so the page it returns is the one this button produced.
        Dim page = Press(list.llpcPrintResultList, list.btnRLPenaltyCalculation).Single()
        Assert.Contains("[Best10Fin]", page)
        Assert.Contains("[Best5Start]", page)
        Assert.Contains("ROSSI Carlo", page)
    End Sub

    <Fact>
    Public Sub ExportsWriteTheCsvFilesAndTheFisResults()
        FinishedTwoRunRace()
        Dim info = OpenScreen(Of frmRacInf)(frmMain.enumWindows.RacInf)
        info.txtCodex.Text = "0123"
        info.txtArea.Text = "AL"
        ' Validating the children stores the codex and area, as leaving the fields would. The FIS
        ' file is named from them as AL0123.xml.
        info.ValidateChildren()
        Dim folder = Path.Combine(Path.GetTempPath(), "SpoResFIS-export")
        ' Starting from an empty folder means each file checked below was written by these clicks.
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Directory.CreateDirectory(folder)
        Settings.strDataPath = folder
        Dim export = OpenScreen(Of frmExport)(frmMain.enumWindows.Export)
        ' The referee is set after the export screen opens, and the FIS XML is expected to carry
        ' the nation GER.
        Execute("UPDATE tabRac SET txtFRName = 'Anna Maier', txtFRNat = 'GER'")
        For Each button In {export.btnExportDispStud, export.btnExportTimeNet, export.btnExportAll, export.btnExportSpoResINFO, export.btnExportFisXml}
            ' Each export opens a dialog, so an OK answer is queued before each click.
            AnswerDialog("OK")
            button.PerformClick()
        Next
        Assert.Contains("MEIER Beat", File.ReadAllText(Path.Combine(folder, "Imp_Display.csv")))
        Assert.Contains("500004", File.ReadAllText(Path.Combine(folder, "Imp_TimeNET.csv")))
        Assert.Contains("SMITH", File.ReadAllText(Path.Combine(folder, "All-Datas.csv")))
        Assert.Contains("SC Kitz", File.ReadAllText(Path.Combine(folder, "Imp_SpoResINFO.csv")))
        Dim results = XDocument.Load(Path.Combine(folder, "AL0123.xml"))
        Assert.Equal("Fisresults", results.Root.Name.LocalName)
        Assert.Contains("500002", results.ToString())
        Dim referee = results.Descendants().Single(Function(x) x.Name.LocalName = "Jury" AndAlso CStr(x.Attribute("Function")) = "Finishreferee")
        Assert.Equal("GER", referee.Elements().Single(Function(x) x.Name.LocalName = "Nation").Value)
    End Sub

End Class
