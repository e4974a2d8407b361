' Prepares the timing form for the run held in iRuns by setting captions and menu checkmarks,
' building the status and finish-filter tables, and binding three grids to separate views over the
' tabCom table returned by getComp. The grids split competitors by the prefix of the run's status
' column: PRE for the startlist, START for those on course, and OK for those finished. Column
' names are built by putting iRuns into patterns such as txtStatus2 or txtR2FT, so tabCom must
' contain that set of columns for every run from 1 to 3. The first row of the finished view
' supplies the leader's total and intermediate times, which are stored in form fields.
Imports System.Data.OleDb


Partial Public Class frmTiming
    Inherits System.Windows.Forms.Form

#Region "Initialize"
    ''' <summary>
    ''' Reads iRuns and My.Settings directly, so both must hold their final values before this runs;
    ''' every filter, sort and column name below depends on them.
    ''' </summary>
    Private Sub FormInitialize()


        ' Uses &= on the designer caption, so each further call appends the discipline and run
        ' again instead of replacing them.
        lblTitel.Text &= "   " & My.Settings.strDisc & " - " &
                          iRuns & ". Run"
        ' Cuts the last six characters off the stored file name, so a 10-character name shows its
        ' first 4; the name needs at least six characters, because Left rejects a negative length.
        lblFileName.Text = Microsoft.VisualBasic.Left(My.Settings.strFileName, Len(My.Settings.strFileName) - 6)
        ' Only run numbers 1 to 3 tick a menu item; any other value leaves the run items as they
        ' were.
        Select Case iRuns
            Case 1
                mnuRun1.Checked = True
            Case 2
                mnuRun2.Checked = True
            Case 3
                mnuRun3.Checked = True
        End Select

        ' The same intermediate count, 0 to 3, later decides how many intermediate time columns
        ' the current and finished grids show.
        Select Case My.Settings.intIntermediate
            Case 0
                mnuIntNO.Checked = True
            Case 1
                mnuInt1.Checked = True
            Case 2
                mnuInt2.Checked = True
            Case 3
                mnuInt3.Checked = True
        End Select

        ' The status table is assigned before UpdateFisStatusUI is called, then the filter table
        ' is built for the combo box below.
        dtStatus = setStatusTbl()
        UpdateFisStatusUI()
        dtFinCompFilter = setFinCompFilterTbl()

        ' DataSource is set before ValueMember and DisplayMember so they resolve against the "Nr"
        ' and "Value" columns; SelectedIndex = 0 needs the filter table to have at least one row,
        ' or the combo box throws.
        With cboFinCompFilter
            .DataSource = dtFinCompFilter
            .ValueMember = "Nr"
            .DisplayMember = "Value"
            .SelectedIndex = 0
        End With

        ' Overwrites any saved strSBMode with "TOP" each time the form initializes.
        My.Settings.strSBMode = "TOP"

        ' ds is a form-level field; all three views below are built over its tabCom table and
        ' share its rows.
        ds = getComp()

        ' Each grid gets its own DataView, so filters and sorts stay independent while edits land
        ' in the shared rows. When a row's status value changes, every view re-evaluates it, so
        ' the row moves from one grid to another.
        Dim dv As DataView = New DataView(CType(ds.Tables("tabCom"), DataTable))

        ' With iRuns = 2 the filter reads "txtStatus2 LIKE 'PRE*'" and the sort is numR2N
        ' ascending, giving the start order of run 2.
        dv.RowFilter = "txtStatus" & iRuns & " LIKE 'PRE*'"
        dv.Sort = "numR" & iRuns & "N"


        lblStartlist.Text = "Startlist - " & iRuns & ".Run:"

        ' This grid is set up by column position, so it depends on the column order tabCom
        ' delivers; a reordered query would put these headers on other data.
        With dgvStartlist
            .DataSource = dv
            .EditMode = DataGridViewEditMode.EditOnEnter
            .RowHeadersVisible = False
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightBlue


            .Columns(0).Visible = False

            .Columns(1).HeaderText = "BIB"
            .Columns(1).Width = 25
            .Columns(1).ReadOnly = True
            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(2).HeaderText = "Name"
            .Columns(2).Width = 100
            .Columns(2).ReadOnly = True
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Columns(3).HeaderText = "NSA"
            .Columns(3).Width = 50
            .Columns(3).ReadOnly = True
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(4).Visible = False
            .Columns(5).Visible = False

            ' Column 6 gets the "#" header and moves to the far left through DisplayIndex 0, while
            ' its position in the column collection stays the same.
            .Columns(6).HeaderText = "#"
            .Columns(6).Width = 25
            .Columns(6).ReadOnly = True
            .Columns(6).DisplayIndex = 0
            .Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


            ' Hides positions 7 to 77, so tabCom needs at least 78 columns. The loop must run
            ' before the status column below is shown again, or it would hide that column once
            ' more.
            For i As Integer = 7 To 77
                .Columns(i).Visible = False
            Next

            .Columns("txtStatus" & iRuns).Visible = True
            .Columns("txtStatus" & iRuns).HeaderText = "Status"
            .Columns("txtStatus" & iRuns).Width = 50
            .Columns("txtStatus" & iRuns).ReadOnly = True
            .Columns("txtStatus" & iRuns).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        End With


        '--------------------- Current Competitors ----

        Dim dv1 As DataView = New DataView(CType(ds.Tables("tabCom"), DataTable))

        ' Selects rows whose run status starts with START, ordered by run order with BIB as the
        ' tiebreaker.
        dv1.RowFilter = "txtStatus" & iRuns & " LIKE 'START*'"
        dv1.Sort = "numR" & iRuns & "N, numBIB"


        lblCurrent.Text = "Current Competitors - " & iRuns & ".Run:"

        ' Unlike the startlist, this grid names its visible columns, so their labels follow the
        ' column names rather than their positions.
        With dgvCurrent
            .DataSource = dv1
            .EditMode = DataGridViewEditMode.EditOnEnter
            .RowHeadersVisible = False
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightBlue

            .Columns("CompID").Visible = False

            .Columns("numBIB").HeaderText = "BIB"
            .Columns("numBIB").Width = 25
            .Columns("numBIB").ReadOnly = True
            .Columns("numBIB").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns("Name").HeaderText = "Name"
            .Columns("Name").Width = 250
            .Columns("Name").ReadOnly = True
            .Columns("Name").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Name").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Columns("txtNat").HeaderText = "NSA"
            .Columns("txtNat").Width = 50
            .Columns("txtNat").ReadOnly = True
            .Columns("txtNat").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' Hides positions 4 to 77 and locks them, so only columns switched back on below are
            ' visible or editable.
            For i As Integer = 4 To 77
                .Columns(i).Visible = False
                .Columns(i).ReadOnly = True
            Next


            ' The cases are cumulative: 1 shows Int-1, 2 adds Int-2, 3 adds Int-3, and 0 or any
            ' other value shows none. For run 2 with two intermediates, txtT2I1T and txtT2I2T
            ' become editable.
            Select Case My.Settings.intIntermediate
                Case 1
                    .Columns("txtT" & iRuns & "I1T").Visible = True
                    .Columns("txtT" & iRuns & "I1T").ReadOnly = False
                    .Columns("txtT" & iRuns & "I1T").HeaderText = "Int-1"
                    .Columns("txtT" & iRuns & "I1T").Width = 50
                    .Columns("txtT" & iRuns & "I1T").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Case 2
                    .Columns("txtT" & iRuns & "I1T").Visible = True
                    .Columns("txtT" & iRuns & "I1T").ReadOnly = False
                    .Columns("txtT" & iRuns & "I1T").HeaderText = "Int-1"
                    .Columns("txtT" & iRuns & "I1T").Width = 50
                    .Columns("txtT" & iRuns & "I1T").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                    .Columns("txtT" & iRuns & "I2T").Visible = True
                    .Columns("txtT" & iRuns & "I2T").ReadOnly = False
                    .Columns("txtT" & iRuns & "I2T").HeaderText = "Int-2"
                    .Columns("txtT" & iRuns & "I2T").Width = 50
                    .Columns("txtT" & iRuns & "I2T").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Case 3
                    .Columns("txtT" & iRuns & "I1T").Visible = True
                    .Columns("txtT" & iRuns & "I1T").ReadOnly = False
                    .Columns("txtT" & iRuns & "I1T").HeaderText = "Int-1"
                    .Columns("txtT" & iRuns & "I1T").Width = 50
                    .Columns("txtT" & iRuns & "I1T").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                    .Columns("txtT" & iRuns & "I2T").Visible = True
                    .Columns("txtT" & iRuns & "I2T").ReadOnly = False
                    .Columns("txtT" & iRuns & "I2T").HeaderText = "Int-2"
                    .Columns("txtT" & iRuns & "I2T").Width = 50
                    .Columns("txtT" & iRuns & "I2T").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                    .Columns("txtT" & iRuns & "I3T").Visible = True
                    .Columns("txtT" & iRuns & "I3T").ReadOnly = False
                    .Columns("txtT" & iRuns & "I3T").HeaderText = "Int-3"
                    .Columns("txtT" & iRuns & "I3T").Width = 50
                    .Columns("txtT" & iRuns & "I3T").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End Select


            ' The run time text column for this run is always shown and editable, whatever the
            ' intermediate setting.
            .Columns("txtR" & iRuns & "FT").Visible = True
            .Columns("txtR" & iRuns & "FT").ReadOnly = False
            .Columns("txtR" & iRuns & "FT").HeaderText = "RunTime"
            .Columns("txtR" & iRuns & "FT").Width = 50
            .Columns("txtR" & iRuns & "FT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            ' ReadOnly is set to False and then to True further down; the later True takes effect,
            ' so the status cannot be edited in this grid.
            .Columns("txtStatus" & iRuns).Visible = True
            .Columns("txtStatus" & iRuns).ReadOnly = False
            .Columns("txtStatus" & iRuns).HeaderText = "Status"
            .Columns("txtStatus" & iRuns).Width = 75
            .Columns("txtStatus" & iRuns).ReadOnly = True
            .Columns("txtStatus" & iRuns).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        End With


        ' -----------------------------------------------------------------------
        ' Finnished Competitor
        ' -----------------------------------------------------------------------

        dvFin = ds.DefaultViewManager.CreateDataView(ds.Tables("tabCom"))


        ' dvFin is a form-level view, unlike the two locals above. It holds rows whose status
        ' starts with OK, sorted by numeric rank ascending and then by BIB descending when ranks
        ' tie.
        dvFin.RowFilter = "txtStatus" & iRuns & " LIKE 'OK*'"
        dvFin.Sort = "numT" & iRuns & "R, numBIB DESC"

        ' With no finished rows the leader fields are left unchanged. Otherwise the first row of
        ' the sorted view supplies them. An ascending DataView sort puts null ranks first, so that
        ' row is the best-ranked one only when every OK row has a rank.
        If dvFin.Count <> 0 Then
            ' Reads the numeric numT columns rather than the text columns shown in the grid; a
            ' null becomes 0.
            If IsDBNull(dvFin(0)("numT" & iRuns & "T")) Then
                dFstTime = 0
            Else
                dFstTime = CDbl(dvFin(0)("numT" & iRuns & "T"))
            End If

            If IsDBNull(dvFin(0)("numT" & iRuns & "I1T")) Then
                dFstInt1 = 0
            Else
                dFstInt1 = CDbl(dvFin(0)("numT" & iRuns & "I1T"))
            End If

            If IsDBNull(dvFin(0)("numT" & iRuns & "I2T")) Then
                dFstInt2 = 0
            Else
                dFstInt2 = CDbl(dvFin(0)("numT" & iRuns & "I2T"))
            End If

            ' Int-3 is read even when fewer intermediates are set, so numT{run}I3T must exist for
            ' every run.
            If IsDBNull(dvFin(0)("numT" & iRuns & "I3T")) Then
                dFstInt3 = 0
            Else
                dFstInt3 = CDbl(dvFin(0)("numT" & iRuns & "I3T"))
            End If

        End If


        lblFinished.Text = "Finished Competitors - " & iRuns & ".Run:"

        With dgvFinished

            ' Bound after the leader values are taken, though the binding itself does not depend
            ' on them.
            .DataSource = dvFin
            .EditMode = DataGridViewEditMode.EditOnEnter
            .RowHeadersVisible = False
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightBlue


            ' Positions 0 to 3 are again set by index, matching the startlist layout. Setting
            ' ReadOnly twice on one column leaves it read-only.
            .Columns(0).Visible = False

            .Columns(1).ReadOnly = True
            .Columns(1).HeaderText = "BIB"
            .Columns(1).Width = 25
            .Columns(1).ReadOnly = True
            .Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            .Columns(2).ReadOnly = True
            .Columns(2).HeaderText = "Name"
            .Columns(2).Width = 250
            .Columns(2).ReadOnly = True
            .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns(2).HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft

            .Columns(3).HeaderText = "NSA"
            .Columns(3).ReadOnly = True
            .Columns(3).Width = 50
            .Columns(3).ReadOnly = True
            .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


            ' Hides and locks positions 4 to 77 before the run-specific columns are switched back
            ' on, as in the current grid.
            For i As Integer = 4 To 77
                .Columns(i).Visible = False
                .Columns(i).ReadOnly = True
            Next

            ' Uses the same cumulative rule as the current grid, so finished intermediate times
            ' stay editable for corrections.
            Select Case My.Settings.intIntermediate
                Case 1
                    .Columns("txtT" & iRuns & "I1T").Visible = True
                    .Columns("txtT" & iRuns & "I1T").ReadOnly = False
                    .Columns("txtT" & iRuns & "I1T").HeaderText = "Int-1"
                    .Columns("txtT" & iRuns & "I1T").Width = 50
                    .Columns("txtT" & iRuns & "I1T").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Case 2
                    .Columns("txtT" & iRuns & "I1T").Visible = True
                    .Columns("txtT" & iRuns & "I1T").ReadOnly = False
                    .Columns("txtT" & iRuns & "I1T").HeaderText = "Int-1"
                    .Columns("txtT" & iRuns & "I1T").Width = 50
                    .Columns("txtT" & iRuns & "I1T").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                    .Columns("txtT" & iRuns & "I2T").Visible = True
                    .Columns("txtT" & iRuns & "I2T").ReadOnly = False
                    .Columns("txtT" & iRuns & "I2T").HeaderText = "Int-2"
                    .Columns("txtT" & iRuns & "I2T").Width = 50
                    .Columns("txtT" & iRuns & "I2T").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Case 3
                    .Columns("txtT" & iRuns & "I1T").Visible = True
                    .Columns("txtT" & iRuns & "I1T").ReadOnly = False
                    .Columns("txtT" & iRuns & "I1T").HeaderText = "Int-1"
                    .Columns("txtT" & iRuns & "I1T").Width = 50
                    .Columns("txtT" & iRuns & "I1T").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                    .Columns("txtT" & iRuns & "I2T").Visible = True
                    .Columns("txtT" & iRuns & "I2T").ReadOnly = False
                    .Columns("txtT" & iRuns & "I2T").HeaderText = "Int-2"
                    .Columns("txtT" & iRuns & "I2T").Width = 50
                    .Columns("txtT" & iRuns & "I2T").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                    .Columns("txtT" & iRuns & "I3T").Visible = True
                    .Columns("txtT" & iRuns & "I3T").ReadOnly = False
                    .Columns("txtT" & iRuns & "I3T").HeaderText = "Int-3"
                    .Columns("txtT" & iRuns & "I3T").Width = 50
                    .Columns("txtT" & iRuns & "I3T").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End Select


            ' The run time stays editable here too, so a finished time can still be changed.
            .Columns("txtR" & iRuns & "FT").Visible = True
            .Columns("txtR" & iRuns & "FT").ReadOnly = False
            .Columns("txtR" & iRuns & "FT").HeaderText = "RunTime"
            .Columns("txtR" & iRuns & "FT").Width = 50
            .Columns("txtR" & iRuns & "FT").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


            ' Only runs 1 to 3 get Total, Diff. and Rank; for iRuns = 2 these are txtT2T, txtT2D
            ' and numT2R. Rank moves to display position 0, in front of the BIB, and Rank and
            ' Total are drawn in bold. None of these three is set editable here.
            Select Case iRuns
                Case 1
                    .Columns("txtT1T").Visible = True
                    .Columns("txtT1T").HeaderText = "Total"
                    .Columns("txtT1T").Width = 65
                    .Columns("txtT1T").HeaderCell.Style.Font = New Drawing.Font(DefaultFont, FontStyle.Bold)
                    .Columns("txtT1T").DefaultCellStyle.Font = New Drawing.Font(DefaultFont, FontStyle.Bold)
                    .Columns("txtT1T").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Columns("txtT1D").Visible = True
                    .Columns("txtT1D").HeaderText = "Diff."
                    .Columns("txtT1D").Width = 50
                    .Columns("txtT1D").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Columns("numT1R").Visible = True
                    .Columns("numT1R").HeaderText = "Rank"
                    .Columns("numT1R").Width = 50
                    .Columns("numT1R").DisplayIndex = 0
                    .Columns("numT1R").HeaderCell.Style.Font = New Drawing.Font(DefaultFont, FontStyle.Bold)
                    .Columns("numT1R").DefaultCellStyle.Font = New Drawing.Font(DefaultFont, FontStyle.Bold)
                    .Columns("numT1R").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Case 2
                    .Columns("txtT2T").Visible = True
                    .Columns("txtT2T").HeaderText = "Total"
                    .Columns("txtT2T").Width = 65
                    .Columns("txtT2T").HeaderCell.Style.Font = New Drawing.Font(DefaultFont, FontStyle.Bold)
                    .Columns("txtT2T").DefaultCellStyle.Font = New Drawing.Font(DefaultFont, FontStyle.Bold)
                    .Columns("txtT2T").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Columns("txtT2D").Visible = True
                    .Columns("txtT2D").HeaderText = "Diff."
                    .Columns("txtT2D").Width = 50
                    .Columns("txtT2D").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Columns("numT2R").Visible = True
                    .Columns("numT2R").HeaderText = "Rank"
                    .Columns("numT2R").Width = 50
                    .Columns("numT2R").DisplayIndex = 0
                    .Columns("numT2R").HeaderCell.Style.Font = New Drawing.Font(DefaultFont, FontStyle.Bold)
                    .Columns("numT2R").DefaultCellStyle.Font = New Drawing.Font(DefaultFont, FontStyle.Bold)
                    .Columns("numT2R").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                Case 3
                    .Columns("txtT3T").Visible = True
                    .Columns("txtT3T").HeaderText = "Total"
                    .Columns("txtT3T").Width = 65
                    .Columns("txtT3T").HeaderCell.Style.Font = New Drawing.Font(DefaultFont, FontStyle.Bold)
                    .Columns("txtT3T").DefaultCellStyle.Font = New Drawing.Font(DefaultFont, FontStyle.Bold)
                    .Columns("txtT3T").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Columns("txtT3D").Visible = True
                    .Columns("txtT3D").HeaderText = "Diff."
                    .Columns("txtT3D").Width = 50
                    .Columns("txtT3D").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Columns("numT3R").Visible = True
                    .Columns("numT3R").HeaderText = "Rank"
                    .Columns("numT3R").Width = 50
                    .Columns("numT3R").DisplayIndex = 0
                    .Columns("numT3R").HeaderCell.Style.Font = New Drawing.Font(DefaultFont, FontStyle.Bold)
                    .Columns("numT3R").DefaultCellStyle.Font = New Drawing.Font(DefaultFont, FontStyle.Bold)
                    .Columns("numT3R").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End Select

            ' Unlike the current grid, the status is editable here. DisplayIndex 69 places it near
            ' the end of the display order, counting hidden columns too.
            .Columns("txtStatus" & iRuns).Visible = True
            .Columns("txtStatus" & iRuns).HeaderText = "Status"
            .Columns("txtStatus" & iRuns).Width = 75
            .Columns("txtStatus" & iRuns).ReadOnly = False
            .Columns("txtStatus" & iRuns).DisplayIndex = 69
            .Columns("txtStatus" & iRuns).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' txtStatusR has no run number in its name, so every run shows and edits the same
            ' Reason column.
            .Columns("txtStatusR").Visible = True
            .Columns("txtStatusR").ReadOnly = False
            .Columns("txtStatusR").HeaderText = "Reason"
            .Columns("txtStatusR").Width = 100
            .Columns("txtStatusR").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        End With

    End Sub
#End Region


End Class
