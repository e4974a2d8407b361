Imports SpoResFIS
Imports Tests.RaceTests

''' <summary>The Competitors screen, on a giant slalom for men made through Race Info.</summary>
Public Class CompetitorTests

    Friend Shared Function DataFile(ByVal name As String) As String
        ' Test files are read from the testdata folder beside the test executable.
        Return Path.Combine(Application.StartupPath, "testdata", name)
    End Function

    Friend Shared Function ImportRows(ByVal comp As frmComp) As List(Of DataGridViewRow)
        Return comp.dgvImport.Rows.Cast(Of DataGridViewRow).ToList()
    End Function

    ''' <summary>A new GS race for men, its Competitors screen open with the test points list imported.</summary>
    Friend Shared Function ImportPointsList() As frmComp
        ' The race is made GS for men first, so the points-list import lists only the race's
        ' gender and discipline.
        CreateRace()
        Dim info = OpenScreen(Of frmRacInf)(frmMain.enumWindows.RacInf)
        info.cboDisc.SelectedItem = "GS"
        info.rbtM.PerformClick()
        Dim comp = OpenScreen(Of frmComp)(frmMain.enumWindows.Competitors)
        ' The file dialog blocks the click. The answer is queued first, and its timer types the
        ' zip path into the dialog's last combo box and presses Open.
        AnswerDialog("Open", DataFile("ALFP1225A.zip"))
        comp.mnuImpFisPointList.PerformClick()
        Return comp
    End Function

    ''' <summary>Selects the import rows of these last names and presses Import.</summary>
    Friend Shared Sub ImportCompetitors(ByVal comp As frmComp, ParamArray names As String())
        ' Clearing the selection makes the import take only the named rows.
        comp.dgvImport.ClearSelection()
        For Each row In ImportRows(comp).Where(Function(r) names.Contains(CStr(r.Cells("Last-Name").Value)))
            row.Selected = True
        Next
        ' The Import button is declared Private by the designer, so it is reached through its
        ' backing field "_btnImp".
        Control(Of Button)(comp, "btnImp").PerformClick()
    End Sub

    <Fact>
    Public Sub PointsListImportListsTheRaceGenderAndImportsSelectedRows()
        Dim comp = ImportPointsList()
        Dim rows = ImportRows(comp)
        ' The grid keeps the list's order and holds only the seven men.
        Assert.Equal({"HUBER", "MEIER", "ROSSI", "DUPONT", "KOVAC", "NILSEN", "SMITH"}, rows.Select(Function(r) CStr(r.Cells("Last-Name").Value)).ToArray())
        Assert.Equal(12.5, rows(0).Cells("Points").Value)
        ' The fourth row, DUPONT, carries 9999.99.
        Assert.Equal(9999.99, rows(3).Cells("Points").Value)
        ' The F value, adder, Z value and maximum points are taken from the imported list's
        ' header.
        Assert.Equal(1010.0, Settings.dblFValue)
        Assert.Equal(6.0, Settings.dblAdder)
        Assert.Equal(1.1, Settings.dblZValue)
        Assert.Equal(330.0, Settings.dblPtsMax)
        Assert.Equal("12 / 2025", comp.txtPtsVers.Text)

        ImportCompetitors(comp, "HUBER", "MEIER")
        ' HUBER is already in the race, so this second import adds only ROSSI. txtImp shows 1, and
        ' tabCom ends with three codes, not four.
        ImportCompetitors(comp, "HUBER", "ROSSI")
        Assert.Equal("1", comp.txtImp.Text)
        Dim com = Query("SELECT * FROM tabCom ORDER BY txtCode")
        Assert.Equal({"500001", "500002", "500003"}, com.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("txtCode"))).ToArray())
        Assert.Equal(8.25, com.Rows(1)("numPtsAct"))
        ' The birthday is stored as a date, not as text.
        Assert.Equal(New Date(2000, 7, 15), com.Rows(1)("datBirthDay"))
    End Sub

    <Fact>
    Public Sub ExcelImportsAddCompetitorsAndTheirStandings()
        Dim comp = ImportPointsList()
        AnswerDialog("Open", DataFile("ec-competitors.xls"))
        ' The Excel competitor import adds two men, and txtImp reports 2.
        comp.mnuFISEcCompetitors.PerformClick()
        Assert.Equal("2", comp.txtImp.Text)
        For Each item In {comp.mnuImpFISEcPoints, comp.mnuImpFISEcOaPoints, comp.mnuImpFISWcslRnk}
            ' All three standings imports read the same workbook, and each needs its own dialog
            ' answer.
            AnswerDialog("Open", DataFile("ec-standings.xlsx"))
            item.PerformClick()
        Next
        Dim com = Query("SELECT * FROM tabCom ORDER BY txtCode")
        Assert.Equal({"500001", "500003"}, com.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("txtCode"))).ToArray())
        Assert.Equal("HUBER", com.Rows(0)("txtLstName"))
        Assert.Equal(12.5, com.Rows(0)("numPtsAct"))
        Assert.Equal(250.0, com.Rows(0)("numPtsECDisc"))
        Assert.Equal(3.0, com.Rows(0)("numPtsECDiscPos"))
        Assert.Equal(420.0, com.Rows(0)("numPtsECOA"))
        Assert.Equal(7.0, com.Rows(0)("numPtsECOAPos"))
        Assert.Equal(250.0, com.Rows(0)("numPtsWCSL"))
        ' A competitor with no entry in the standings keeps a null value, not zero.
        Assert.Equal(DBNull.Value, com.Rows(1)("numPtsECDisc"))
    End Sub

    <Fact>
    Public Sub SearchNamesPointsAndDeleteEditTheCompetitors()
        Dim comp = ImportPointsList()
        comp.cboSearchKind.Text = "Last-Name"
        ' The wildcard "R*" leaves only ROSSI in the import grid. Searching "*" afterwards brings
        ' every row back before importing.
        comp.txtSearch.Text = "R*"
        comp.btnSearch.PerformClick()
        Assert.Equal({"ROSSI"}, ImportRows(comp).Select(Function(r) CStr(r.Cells("Last-Name").Value)).ToArray())
        comp.txtSearch.Text = "*"
        comp.btnSearch.PerformClick()
        ImportCompetitors(comp, "HUBER", "MEIER", "DUPONT")
        ' The screen is reopened so dgvComp shows the three competitors just imported.
        comp = OpenScreen(Of frmComp)(frmMain.enumWindows.Competitors)

        comp.mnuEdit.PerformClick()
        comp.dgvComp.ClearSelection()
        ' Appending "" turns a DBNull cell into "", so rows without a code compare without error.
        comp.dgvComp.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells("txtCode").Value & "" = "500004").Selected = True
        ' OnKeyDown is protected on Control, so it is invoked by reflection to act as a Delete key
        ' press on the grid.
        CallHidden(GetType(Control), comp.dgvComp, "OnKeyDown", New KeyEventArgs(Keys.Delete))
        Assert.EndsWith("Dataset(s) deleted", Main.lblStatusInfo.Text)

        ' The format menus change last names to normal case and first names to upper case. Later
        ' checks see "Huber" and "ANTON".
        comp.mnuFormatLstNormal.PerformClick()
        comp.mnuFormatFstUpper.PerformClick()
        ' Deleting the points empties numPtsAct. Updating them from the points list brings back
        ' 8.25 for code 500002.
        comp.numPtsDelete.PerformClick()
        Assert.Equal(DBNull.Value, comp.dgvComp.Rows(0).Cells("numPtsAct").Value)
        comp.mnuPtsUpdate.PerformClick()
        Assert.Equal(8.25, comp.dgvComp.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells("txtCode").Value & "" = "500002").Cells("numPtsAct").Value)

        ' Leaving the screen saves the edited rows: two, since 500004 was deleted.
        Main.ShowWindow(frmMain.enumWindows.Start)
        Assert.Equal("2 Dataset(s) saved!", Main.lblStatusInfo.Text)
        Assert.False(Settings.blnRaceSaved)
        ' Rows without a code are excluded so only the imported competitors are compared.
        Dim com = Query("SELECT * FROM tabCom WHERE txtCode IS NOT NULL ORDER BY txtCode")
        Assert.Equal({"500001", "500002"}, com.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("txtCode"))).ToArray())
        Assert.Equal("Huber", com.Rows(0)("txtLstName"))
        Assert.Equal("ANTON", com.Rows(0)("txtFstName"))
        Assert.Equal(12.5, com.Rows(0)("numPtsAct"))
        Assert.Equal(DBNull.Value, com.Rows(0)("numPtsECDisc"))

        ' A delete that the database refuses is reported.
        Execute("CREATE TRIGGER refuse BEFORE DELETE ON tabCom BEGIN SELECT RAISE(ABORT, 'refused'); END")
        comp = OpenScreen(Of frmComp)(frmMain.enumWindows.Competitors)
        comp.dgvComp.ClearSelection()
        comp.dgvComp.Rows(0).Selected = True
        ' AnswerDialog returns its timer, which stops only once it has found and pressed the OK
        ' button. Enabled being False shows that an error dialog appeared.
        Dim answer = AnswerDialog("OK")
        CallHidden(GetType(Control), comp.dgvComp, "OnKeyDown", New KeyEventArgs(Keys.Delete))
        Assert.False(answer.Enabled)
    End Sub

End Class
