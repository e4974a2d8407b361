' Loads competitors from the tabCom table of the local Access database and works out race points
' and a race penalty for the latest run. The run is chosen by the My.Settings flags: run 3 if
' flagged, else run 2, else run 1. Load fills the class-level table and view, binds them to
' dgvPoints and builds the adapter's update commands. CalcPts writes numPtsRace back through that
' same adapter, so Load must have run first. The penalty button reads its own fresh copy of tabCom
' and builds an in-memory calculation table, and it keeps its results in My.Settings and an XML
' file. The Leave handlers copy numeric entries into settings.
Imports System.Data.OleDb

Public Class frmCalculation

    Private bs As BindingSource
    ''' <summary>
    ''' ds holds tabPts, filled once at load. dtPts is that table and dvPts its filtered,
    ''' time-sorted view, which both the grid and CalcPts read.
    ''' </summary>
    Private ds As New DataSet
    ''' <summary>
    ''' daPts both fills the table and, once the command builder in Load has run, writes changed
    ''' rows back to tabCom.
    ''' </summary>
    Private daPts As OleDbDataAdapter
    Private dtPts As DataTable
    Private dvPts As DataView

    Private Sub frmCalculation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim cbrPts As OleDbCommandBuilder

        lblTitel.Text = lblTitel.Text & "   " & My.Settings.strDisc
        ' Drops the last six characters of the stored file name, so a 20-character name shows its
        ' first 14. A name shorter than six characters makes the length negative, and Strings.Left
        ' then throws.
        lblFileName.Text = Strings.Left(My.Settings.strFileName, (Len(My.Settings.strFileName) - 6))

        'Verbindung mit Datenbank
        clsDB.objConnRAC = clsDB.getConn(Application.StartupPath & "\SpoRes.accdb")

        ' The query yields 18 columns with first and last name joined into Name. The hide loop
        ' below relies on this count, and the per-run column names are built from it by string
        ' concatenation elsewhere.
        daPts = New OleDbDataAdapter(
            "SELECT CompID, numBIB, [txtLstName] & ' ' & [txtFstName] As Name, txtNat, " _
            & "txtStatus1, txtStatus2, txtStatus3, txtStatusT, " _
            & "numT1T, txtT1T, numT1R, numT2T, txtT2T, numT2R, numT3T, txtT3T, numT3R, numPtsRace " _
            & "From tabCom", clsDB.objConnRAC)
        daPts.Fill(ds, "tabPts")
        dtPts = ds.Tables("tabPts")
        dvPts = New DataView(dtPts)

        With dgvPoints
            .ReadOnly = True
            .ColumnHeadersHeight = 25
            .DataSource = dvPts

            'alle Spalten ausblenden
            For Count As Integer = 0 To 17
                ' Indexes 0 to 17 cover exactly the 18 columns of the query, so adding a column to
                ' the SELECT means raising this bound.
                .Columns(Count).Visible = False
            Next

            'Spalte numBib
            .Columns("numBIB").Visible = True
            .Columns("numBIB").HeaderText = "BIB"
            .Columns("numBIB").Width = 50
            .Columns("numBIB").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("numBIB").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            'Spalte Name
            .Columns("Name").Visible = True
            .Columns("Name").HeaderText = "Name"
            .Columns("Name").Width = 200
            .Columns("Name").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Name").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Name").ReadOnly = True

            'Spalte txtNat
            .Columns("txtNat").Visible = True
            .Columns("txtNat").HeaderText = "NSA"
            .Columns("txtNat").Width = 50
            .Columns("txtNat").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("txtNat").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("txtNat").ReadOnly = True

            'Spalte numPtsRace
            .Columns("numPtsRace").Visible = True
            .Columns("numPtsRace").HeaderText = "Points"
            .Columns("numPtsRace").Width = 100
            .Columns("numPtsRace").DefaultCellStyle.Format = "#,##0.00"
            .Columns("numPtsRace").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("numPtsRace").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("numPtsRace").ReadOnly = True

            ' The same run precedence (3, then 2, then 1) is repeated in both button handlers, so
            ' the view shown here and the columns used there stay consistent. Only rows whose
            ' status for the run reads OK plus the run number are kept, sorted ascending by
            ' numeric time, so row 0 is always the fastest.
            If My.Settings.blnRun3 Then
                dvPts.RowFilter = "txtStatus3 = " & "'OK3'"
                dvPts.Sort = "numT3T"
                ' With no finishers both buttons are disabled, because CalcPts reads dvPts(0) and
                ' would fail on an empty view.
                If dvPts.Count = 0 Then
                    btnRacePointsCalculation.Text = "No results for run 3 !"
                    btnRacePointsCalculation.Enabled = False
                    btnPenaltyCalculation.Text = "No results for run 3 !"
                    btnPenaltyCalculation.Enabled = False
                End If

                'Spalte txtT3T
                .Columns("txtT3T").Visible = True
                .Columns("txtT3T").HeaderText = "Time"
                .Columns("txtT3T").Width = 100
                .Columns("txtT3T").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns("txtT3T").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                'Spalte numT3R
                .Columns("numT3R").Visible = True
                .Columns("numT3R").HeaderText = "Rank"
                .Columns("numT3R").Width = 50
                .Columns("numT3R").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns("numT3R").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' DisplayIndex 0 moves the rank column to the left edge of the grid.
                .Columns("numT3R").DisplayIndex = 0
            ElseIf My.Settings.blnRun2 Then
                dvPts.RowFilter = "txtStatus2 = " & "'OK2'"
                dvPts.Sort = "numT2T"
                If dvPts.Count = 0 Then
                    btnRacePointsCalculation.Text = "No results for run 2 !"
                    btnRacePointsCalculation.Enabled = False
                    btnPenaltyCalculation.Text = "No results for run 2 !"
                    btnPenaltyCalculation.Enabled = False

                End If

                'Spalte txtT2T
                .Columns("txtT2T").Visible = True
                .Columns("txtT2T").HeaderText = "Time"
                .Columns("txtT2T").Width = 100
                .Columns("txtT2T").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns("txtT2T").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                'Spalte numT2R
                .Columns("numT2R").Visible = True
                .Columns("numT2R").HeaderText = "Rank"
                .Columns("numT2R").Width = 50
                .Columns("numT2R").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns("numT2R").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns("numT2R").DisplayIndex = 0
            Else
                dvPts.RowFilter = "txtStatus1 = " & "'OK1'"
                dvPts.Sort = "numT1T"
                If dvPts.Count = 0 Then
                    btnRacePointsCalculation.Text = "No results for run 1 !"
                    btnRacePointsCalculation.Enabled = False
                    btnPenaltyCalculation.Text = "No results for run 1 !"
                    btnPenaltyCalculation.Enabled = False
                End If

                'Spalte txtT1T
                .Columns("txtT1T").Visible = True
                .Columns("txtT1T").HeaderText = "Time"
                .Columns("txtT1T").Width = 50
                .Columns("txtT1T").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns("txtT1T").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                'Spalte numT1R
                .Columns("numT1R").Visible = True
                .Columns("numT1R").HeaderText = "Rank"
                .Columns("numT1R").Width = 50
                .Columns("numT1R").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns("numT1R").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Columns("numT1R").DisplayIndex = 0
            End If

            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightBlue
            .AllowUserToAddRows = False
        End With

        'Verbindung mit Datenbank trennen
        clsDB.objConnRAC.Close()

        ' Only these four parameters are prefilled from settings. The penalty minimum and maximum
        ' must be typed in.
        txtFValue.Text = Format(My.Settings.dblFValue, "0.00")
        txtAdder.Text = Format(My.Settings.dblAdder, "0.00")
        txtZValue.Text = Format(My.Settings.dblZValue, "0.00")
        txtPointsMax.Text = Format(My.Settings.dblPtsMax, "0.00")

        ' The command builder derives UPDATE, INSERT and DELETE from the SELECT above, which needs
        ' a key column of tabCom in the result. CalcPts depends on the UPDATE command.
        cbrPts = New OleDbCommandBuilder(daPts)
        daPts.MissingSchemaAction = MissingSchemaAction.AddWithKey
        daPts.UpdateCommand = cbrPts.GetUpdateCommand
        daPts.InsertCommand = cbrPts.GetInsertCommand
        daPts.DeleteCommand = cbrPts.GetDeleteCommand
    End Sub

    ''' <summary>
    ''' Only an empty F-Value is rejected here. Non-numeric text fails later in CalcPts, when the
    ''' text is converted to Integer.
    ''' </summary>
    Private Sub btnRacePointsCalculation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRacePointsCalculation.Click
        If txtFValue.Text = "" Then
            MessageBox.Show("Missing F-Value!", "SpoResFIS", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        If My.Settings.blnRun3 Then
            frmMain.lblStatusInfo.Text = CalcPts(3)
        ElseIf My.Settings.blnRun2 Then
            frmMain.lblStatusInfo.Text = CalcPts(2)
        Else
            frmMain.lblStatusInfo.Text = CalcPts(1)
        End If
        Call frmMain.SaveSysPara()
    End Sub
    ''' <summary>
    ''' Clears numPtsRace for every row and saves, then computes F * T / T0 - F for each finisher in
    ''' view order, where T0 is the fastest time. Example: F = 720, T0 = 100.00, T = 105.00 gives
    ''' 720 * 1.05 - 720 = 36.00, and the winner always gets 0. Returns the status text shown on the
    ''' main form.
    ''' </summary>
    Private Function CalcPts(ByVal iRun As Integer)
        Dim FValue As Integer

        For i As Integer = 0 To dtPts.Rows.Count - 1
            ' Every row is cleared, not just the visible finishers, so competitors outside the
            ' current run's filter end up with no points rather than stale ones.
            dtPts.AsEnumerable()(i).Item("numPtsRace") = DBNull.Value
        Next
        ' The first Update stores the cleared values before any new points are written.
        daPts.Update(dtPts)

        ' Integer assignment rounds away any fraction of the typed F-Value; for example, 720.4
        ' becomes 720.
        FValue = txtFValue.Text
        ' The view is sorted ascending by this run's time, so index 0 is the winner's time and the
        ' divisor of the formula.
        Dim RADountTime As Double = dvPts(0)("numT" & iRun & "T")
        Dim RACount As Double
        Dim RACompPoint As Double

        RACount = 0
        RACompPoint = 0
        For intCounter As Integer = 0 To dvPts.Count - 1 Step 1

            RACount = dvPts(intCounter).Item("numT" & iRun & "T")
            RACompPoint = (FValue * RACount / RADountTime - FValue)

            ' BeginEdit/EndEdit commits each value to the underlying row, marking it modified so
            ' the final Update sends it.
            dvPts.Item(intCounter).BeginEdit()
            dvPts.Item(intCounter).Item("numPtsRace") = clsDB.fRound(RACompPoint, 2)
            dvPts.Item(intCounter).EndEdit()
        Next

        daPts.Update(dtPts)
        Return "RacePoints calculated"
    End Function

    ''' <summary>
    ''' Local dsPts, daPts, dtPts and dvPts shadow the fields, so this handler works on a fresh read
    ''' of tabCom. Its race points are therefore those last saved by CalcPts, not unsaved grid
    ''' values. The rank column is chosen by run number in the query text.
    ''' </summary>
    Private Sub btnPenaltyCalculation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPenaltyCalculation.Click

        Dim dsPts As New DataSet
        Dim daPts As OleDbDataAdapter
        Dim iRun As Integer

        If My.Settings.blnRun3 Then
            iRun = 3
        ElseIf My.Settings.blnRun2 Then
            iRun = 2
        Else
            iRun = 1
        End If

        clsDB.objConnRAC = clsDB.getConn(Application.StartupPath & "\SpoRes.accdb")
        daPts = New OleDbDataAdapter(
            "SELECT txtCode, numBIB, [txtLstName] & ' ' & [txtFstName] As Name, txtNat, " _
            & "numPtsAct, numPtsRace, " _
            & "txtStatus1, txtStatus2, txtStatus3, numT" & iRun & "R " _
            & "From tabCom", clsDB.objConnRAC)
        daPts.Fill(dsPts, "tabComp")
        clsDB.objConnRAC.Close()
        Dim dtPts As DataTable = dsPts.Tables("tabComp")
        Dim dvPts As New DataView(dtPts)
        ' The first gate counts finishers whose numPtsAct is below 999. Fewer than three stops the
        ' calculation.
        dvPts.RowFilter = "txtStatus" & iRun & " = " & "'OK" & iRun & "'" _
            & " AND numPtsAct < 999"

        'Genügend Teilnehmer gewertet?
        If dvPts.Count < 3 Then
            MessageBox.Show("There are less then 3 competitors with FIS-points rated!" & vbCrLf & vbCrLf _
                            & "This race can not be classified.", "Penalty-Calculation",
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'Punkte in Formular prüfen
        If txtPenaltyMin.Text = "" Or IsNumeric(txtPenaltyMin.Text) = False Then
            MessageBox.Show("Minimal-Penalty is missing!", "Penalty-Calculation",
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Each parameter check guards a later CDbl conversion, which would throw on empty or
        ' non-numeric text.
        If txtPenaltyMax.Text = "" Or IsNumeric(txtPenaltyMax.Text) = False Then
            MessageBox.Show("Maximal-Penalty is missing!", "Penalty-Calculation",
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If txtAdder.Text = "" Or IsNumeric(txtAdder.Text) = False Then
            MessageBox.Show("Adder is missing!", "Penalty-Calculation",
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If txtZValue.Text = "" Or IsNumeric(txtZValue.Text) = False Then
            MessageBox.Show("Z-Value is missing!", "Penalty-Calculation",
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If txtPointsMax.Text = "" Or IsNumeric(txtPointsMax.Text) = False Then
            MessageBox.Show("Maximum-Points are missing!", "Penalty-Calculation",
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'Datentabelle anlegen 
        Dim dtCalc As New DataTable("tabCalc")
        ' dtCalc is the working table: it is later bound to dgvPenCalc and written to XML. dvCalc
        ' looks at it under changing filters and sorts.
        Dim dsCalc As New DataSet
        Dim dvCalc As New DataView(dtCalc)

        'Tabelle zu Datenbank hinzufügen 
        dsCalc.Tables.Add(dtCalc)

        'Spalten anlegen 
        Dim dcRank As DataColumn = dtCalc.Columns.Add("Rank", GetType(String))
        ' Column order is fixed by these Add calls, and the grid formatting below addresses
        ' columns by position, with index 10 being PointRace1.
        Dim dcBIB As DataColumn = dtCalc.Columns.Add("BIB", GetType(Integer))
        Dim dcCode As DataColumn = dtCalc.Columns.Add("Code", GetType(Integer))
        Dim dcName As DataColumn = dtCalc.Columns.Add("Name", GetType(String))
        Dim dcNSA As DataColumn = dtCalc.Columns.Add("NSA", GetType(String))
        Dim dcPointAct As DataColumn = dtCalc.Columns.Add("PointAct", GetType(Double))
        Dim dcPointBest5 As DataColumn = dtCalc.Columns.Add("PointBest5", GetType(Double))
        Dim dcPointRace As DataColumn = dtCalc.Columns.Add("PointRace", GetType(Double))
        Dim dcBest5Start As DataColumn = dtCalc.Columns.Add("Best5Start", GetType(Boolean))
        Dim dcBest10Fin As DataColumn = dtCalc.Columns.Add("Best10Fin", GetType(Boolean))
        ' PointRace1 keeps a second copy of the race points as a sort key, because PointRace is
        ' later nulled for rows beyond the fifth.
        Dim dcPointRace1 As DataColumn = dtCalc.Columns.Add("PointRace1", GetType(Double))

        'Daten aus dtPts in dtCalc übertragen und sortieren
        dvPts.RowFilter = "txtStatus" & iRun & " = " & "'OK" & iRun & "'" _
            & " AND numT" & iRun & "R < 11"
        ' Now keeps finishers ranked below 11, sorted by rank. Ties at rank 10 can give more than
        ' ten rows, which the loser rule trims. This filter no longer applies the numPtsAct < 999
        ' condition.
        dvPts.Sort = "numT" & iRun & "R"

        ' At least five rated finishers are needed, because the top-five sums below index rows 0
        ' to 4.
        If dvPts.Count < 5 Then
            MessageBox.Show("There are less then 5 competitors rated!" & vbCrLf & vbCrLf _
                            & "This race can not be classified.", "Penalty-Calculation",
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The divisor is the number of rated finishers, capped at 10. For example, 12 rows (with
        ' ties) gives 10, while 7 rows gives 7.
        Dim NumDivision As Integer = dvPts.Count
        If NumDivision > 10 Then NumDivision = 10
        My.Settings.intPenDiv = NumDivision

        For intCounter As Integer = 0 To dvPts.Count - 1 Step 1
            'Datensätze neu eintragen
            Dim drNew As DataRow = dtCalc.Rows.Add
            drNew.Item("Rank") = dvPts(intCounter).Item("numT" & iRun & "R")
            drNew.Item("BIB") = dvPts(intCounter).Item("numBIB")
            drNew.Item("Code") = dvPts(intCounter).Item("txtCode")
            drNew.Item("Name") = dvPts(intCounter).Item("Name")
            drNew.Item("NSA") = dvPts(intCounter).Item("txtNat")

            ' Points above the entered maximum are capped. With a maximum of 330.00 and actual
            ' points of 450, both PointAct and PointBest5 become 330.
            If txtPointsMax.Text < dvPts(intCounter).Item("numPtsAct") Then
                drNew.Item("PointAct") = txtPointsMax.Text
                drNew.Item("PointBest5") = txtPointsMax.Text
            Else
                drNew.Item("PointAct") = dvPts(intCounter).Item("numPtsAct")
                drNew.Item("PointBest5") = dvPts(intCounter).Item("numPtsAct")
            End If

            ' Formatting to two decimals and storing into a Double column rounds the race points
            ' to two places.
            drNew.Item("PointRace") = Format(dvPts(intCounter).Item("numPtsRace"), "0.00")
            drNew.Item("PointRace1") = Format(dvPts(intCounter).Item("numPtsRace"), "0.00")
            drNew.Item("Best10Fin") = True
        Next

        'Looser-Rule implementieren
        dvCalc.RowFilter = "Rank = 10"
        ' Among rows tied at rank 10, sorted by PointAct descending, the first row is deleted
        ' until one is left. That keeps the tied competitor with the lowest points; for example,
        ' of 40, 25 and 60, only 25 remains.
        dvCalc.Sort = "PointAct DESC"
        While dvCalc.Count > 1
            dvCalc.Delete(0)
        End While

        'Best5 Start --> Best5 Loser-Rule
        dvPts.RowFilter = "txtStatus1 <> " & "'DNS" & 1 & "'" _
            & " AND txtStatus1 <> " & "'NPS" & 1 & "'"
        ' Starters are rows whose run-1 status is neither DNS1 nor NPS1. They are sorted by lowest
        ' points, with higher race points first on ties, and the first five are taken. At least
        ' five such rows must exist or dvPts(Count) fails.
        dvPts.Sort = "numPtsAct, numPtsRace DESC"
        For Count As Integer = 0 To 4
            ' Looks the starter up by Code. A starter not already among the finishers is added as
            ' a Best5Start-only row with no race points; one already present is just flagged.
            dvCalc.RowFilter = "Code = " & dvPts(Count).Item("txtCode")
            If dvCalc.Count = 0 Then
                Dim drNew As DataRow = dtCalc.Rows.Add
                drNew.Item("Rank") = dvPts(Count).Item("numT" & iRun & "R")
                drNew.Item("BIB") = dvPts(Count).Item("numBIB")
                drNew.Item("Code") = dvPts(Count).Item("txtCode")
                drNew.Item("Name") = dvPts(Count).Item("Name")
                drNew.Item("NSA") = dvPts(Count).Item("txtNat")

                If txtPointsMax.Text < dvPts(Count).Item("numPtsAct") Then
                    drNew.Item("PointAct") = txtPointsMax.Text
                    drNew.Item("PointBest5") = txtPointsMax.Text
                Else
                    drNew.Item("PointAct") = dvPts(Count).Item("numPtsAct")
                    drNew.Item("PointBest5") = dvPts(Count).Item("numPtsAct")
                End If
                drNew.Item("Best5Start") = True
                ' For a starter without an OK status in this run, the status text replaces the
                ' rank, which the String type of Rank allows.
                If dvPts(Count).Item("txtStatus" & iRun) <> "OK" & iRun Then
                    drNew.Item("Rank") = dvPts(Count).Item("txtStatus" & iRun)
                End If
            Else
                dvCalc(0).Item("Best5Start") = True
            End If
        Next

        'Datentabelle dgvPenCalc anzeigen
        With dgvPenCalc
            ' Positions follow the Add order above. Column 10, PointRace1, is hidden because it
            ' only serves as a sort key.
            .DataSource = dtCalc
            .Columns(0).Width = 75
            .Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(0).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(1).Width = 75
            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(1).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(2).Width = 100
            .Columns(3).Width = 200
            .Columns(4).Width = 75
            .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(4).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns(10).Visible = False
        End With

        Dim dblPointBest5Start As Double
        Dim dblPointBest5Fin As Double
        Dim dblRacePoints As Double
        Dim dblPenCalculation As Double
        'Best5Start Punkte summieren
        dvCalc.RowFilter = "Best5Start = True"
        ' Sums the capped points of the flagged starters in ascending order. The loop above flags
        ' up to five rows, and all five are read here.
        dvCalc.Sort = "PointAct"
        For Count As Integer = 0 To 4
            dblPointBest5Start += dvCalc(Count).Item("PointAct")
        Next
        txtBest5Start.Text = Format(dblPointBest5Start, "0.00")
        My.Settings.dblBest5Start = dblPointBest5Start

        'Top10Finish Punkte berechnen und summieren
        dvCalc.RowFilter = "Best10Fin = True"
        ' Sorted by capped points ascending, then race points descending, the first five finishers
        ' supply PointBest5 and PointRace. The sort uses PointRace1, so nulling PointRace in the
        ' next loop cannot reorder the view while it is being walked.
        dvCalc.Sort = "PointAct, PointRace1 DESC"
        For Count As Integer = 0 To 4
            dblPointBest5Fin += dvCalc(Count).Item("PointBest5")
            dblRacePoints += dvCalc(Count).Item("PointRace")
        Next
        ' Rows from index 5 up to the divisor lose their counted values, so the grid shows only
        ' the figures that entered the sums.
        For Count As Integer = 5 To NumDivision - 1
            dvCalc(Count).Item("PointBest5") = DBNull.Value
            dvCalc(Count).Item("PointRace") = DBNull.Value
        Next
        txtBest5Finish.Text = Format(dblPointBest5Fin, "0.00")
        My.Settings.dblBest5Fin = dblPointBest5Fin
        txtRacePoints.Text = Format(dblRacePoints, "0.00")
        My.Settings.dblRacePts = dblRacePoints

        ' Penalty = (Best5Start + Best5Finish - race points) / divisor. Example: (150 + 180 - 90)
        ' / 10 = 24.00. The value before the adder and Z-Value is stored separately from the final
        ' one.
        dblPenCalculation = (dblPointBest5Start + dblPointBest5Fin - dblRacePoints) / NumDivision
        ' save values
        My.Settings.dblPenCalculation = dblPenCalculation
        ' Adding the adder and the Z-Value gives the calculated penalty. For example, with an
        ' adder of 2.50 and a Z-Value of 0.00, 24.00 becomes 26.50.
        dblPenCalculation = dblPenCalculation + CDbl(txtAdder.Text) + CDbl(txtZValue.Text)
        My.Settings.dblPenCalculated = dblPenCalculation
        txtPenaltyCalculated.Text = Format(dblPenCalculation, "0.00")

        ' The applied penalty is clamped to the entered range. With a range of 15 to 270, 26.50
        ' stays, while 10.00 becomes 15.00.
        If dblPenCalculation < CDbl(txtPenaltyMin.Text) Then
            txtPenaltyApplied.Text = Format(CDbl(txtPenaltyMin.Text), "0.00")
        ElseIf dblPenCalculation > CDbl(txtPenaltyMax.Text) Then
            txtPenaltyApplied.Text = Format(CDbl(txtPenaltyMax.Text), "0.00")
        Else
            txtPenaltyApplied.Text = Format(dblPenCalculation, "0.00")
        End If
        ' Reading back the formatted text stores the applied penalty rounded to two decimals.
        My.Settings.dblPenAppl = CDbl(txtPenaltyApplied.Text)

        ' The table and its schema go to the Data folder under the start-up path, which must
        ' already exist. blnPenCalc is set only after every step above has succeeded.
        dtCalc.WriteXml(Application.StartupPath & "\Data\PenaltyCalculation.xml", XmlWriteMode.WriteSchema)
        My.Settings.blnPenCalc = True
    End Sub

    Private Sub txtFValue_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFValue.Leave
        ' Only numeric entries are stored; other text leaves the setting unchanged. CInt rounds
        ' the F-Value, so 720.6 is saved as 721.
        If IsNumeric(txtFValue.Text) Then My.Settings.dblFValue = CInt(txtFValue.Text)
    End Sub

    Private Sub txtPenaltyMin_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPenaltyMin.Leave
        If IsNumeric(txtPenaltyMin.Text) Then My.Settings.dblPenMin = CDbl(txtPenaltyMin.Text)
    End Sub

    Private Sub txtPenaltyMax_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPenaltyMax.Leave
        If IsNumeric(txtPenaltyMax.Text) Then My.Settings.dblPenMax = CDbl(txtPenaltyMax.Text)
    End Sub

    Private Sub txtAdder_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAdder.Leave
        If IsNumeric(txtAdder.Text) Then My.Settings.dblAdder = CDbl(txtAdder.Text)
    End Sub

    Private Sub txtZValue_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZValue.Leave
        If IsNumeric(txtZValue.Text) Then My.Settings.dblZValue = CDbl(txtZValue.Text)
    End Sub

    Private Sub txtPointsMax_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPointsMax.Leave
        If IsNumeric(txtPointsMax.Text) Then My.Settings.dblPtsMax = CDbl(txtPointsMax.Text)
    End Sub

End Class
