' Lets the user assign start numbers (BIBs) to the competitors in tabCom of SpoRes.accdb, which
' sits next to the executable. The Load handler fills the shared dataset ds through objDABib,
' binds the grid via objBS and builds update commands for that adapter. btnPrepareFIS_Click must
' run first: it ranks competitors into numDrawOrder and numDrawGrp in the dataset only.
' btnDrawFIS_Click then reads those groups, writes numBIB, numR1N and txtStatus1, and saves every
' change back through objDABib.Update. Both buttons refuse to act once any row has a non-empty
' txtR1SToD.
Imports System.Data.OleDb

Partial Public Class frmBIBs
    Inherits System.Windows.Forms.Form

    Private Sub frmBIBs_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblTitel.Text = lblTitel.Text & "   " & My.Settings.strDisc
        ' Drops the last six characters of the stored file name for display; a name shorter than
        ' six characters gives Left a negative length, which raises an exception.
        lblFileName.Text = Microsoft.VisualBasic.Left(My.Settings.strFileName, Len(My.Settings.strFileName) - 6)

        ' objConnRAC and objDABib are form-level, so the adapter built here is the one
        ' btnDrawFIS_Click later uses to write the drawn BIBs back.
        objConnRAC = getConn(Application.StartupPath & "\SpoRes.accdb")
        objDABib = New OleDbDataAdapter("SELECT CompID, txtCode, numDrawOrder, numDrawGrp, numBIB, [txtLstName] & ' ' & [txtFstName] As Name, txtNat, numPtsAct, numPtsActPos, numPtsECDisc, numPtsECDiscPos, numPtsECOA, numPtsECOAPos, numPtsWCSLPos, numPtsSpGrp, numR1N, numR2N, numR3N, txtStatus1, txtStatus2, txtStatus3, txtStatusT, numT1T, txtT1T, numT2T, txtT2T, numT1R, numT2R, numR1Sort, numR2Sort, numR3Sort, txtR1SToD From tabCom", objConnRAC)

        ' The table name "tabCom" is the key that getBS, the combo box and both button handlers
        ' use to find this data in ds.
        objDABib.Fill(ds, "tabCom")
        objBS = getBS(ds, "tabCom")

        With dgvBIBs
            .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            .ColumnHeadersHeight = 25

            ' Binding first creates the columns from the query, so every Columns("...") lookup
            ' below depends on these exact aliases, including Name, which is built from last and
            ' first name.
            .DataSource = objBS

            'Col 0 = CompID
            .Columns("CompID").Visible = False

            'Col 1 = txtCode
            .Columns("txtCode").Visible = False

            'Col 8 = numPtsActPos
            .Columns("numPtsActPos").Visible = False
            'Col 10 = numPtsECDiscPos
            .Columns("numPtsECDiscPos").Visible = False

            'Col 12 = numPtsECOAPos
            .Columns("numPtsECOAPos").Visible = False

            'Col 2 = numDrawOrder 
            .Columns("numDrawOrder").HeaderText = "#"
            .Columns("numDrawOrder").Width = 50
            .Columns("numDrawOrder").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("numDrawOrder").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            'Col 3 = numDrawGrp 
            .Columns("numDrawGrp").HeaderText = "Grp"
            .Columns("numDrawGrp").Width = 50
            .Columns("numDrawGrp").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("numDrawGrp").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            'Col 4 = numBIB 
            .Columns("numBIB").HeaderText = "BIB"
            .Columns("numBIB").HeaderCell.Style.Font = New Font(dgvBIBs.Font, FontStyle.Bold)
            .Columns("numBIB").Width = 75
            .Columns("numBIB").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("numBIB").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("numBIB").DefaultCellStyle.Font = New Font(dgvBIBs.Font, FontStyle.Bold)

            'Col 5 = Name 
            .Columns("Name").HeaderText = "Name"
            .Columns("Name").Width = 200
            .Columns("Name").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Name").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Name").ReadOnly = True

            'Col 6 = txtNat   
            .Columns("txtNat").HeaderText = "Nation"
            .Columns("txtNat").Width = 75
            .Columns("txtNat").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("txtNat").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("txtNat").ReadOnly = True

            'Col 7 = numPtsAct
            .Columns("numPtsAct").HeaderText = "FIS-Points"
            .Columns("numPtsAct").Width = 125
            .Columns("numPtsAct").DefaultCellStyle.Format = "#,##0.00"
            .Columns("numPtsAct").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("numPtsAct").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("numPtsAct").ReadOnly = True
            'Col 9 = numPtsECDisc
            .Columns("numPtsECDisc").HeaderText = "EC-" & My.Settings.strDisc & "-Points"
            .Columns("numPtsECDisc").Width = 125
            .Columns("numPtsECDisc").DefaultCellStyle.Format = "#,##0"
            .Columns("numPtsECDisc").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("numPtsECDisc").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            'Col 11 = numPtsECOA
            .Columns("numPtsECOA").HeaderText = "EC-OA-Points"
            .Columns("numPtsECOA").Width = 125
            .Columns("numPtsECOA").DefaultCellStyle.Format = "#,##0"
            .Columns("numPtsECOA").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("numPtsECOA").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            'Col 13 = numPtsWCSLPos
            .Columns("numPtsWCSLPos").HeaderText = "WCSL-" & My.Settings.strDisc & "-Rank"
            .Columns("numPtsWCSLPos").Width = 140
            .Columns("numPtsWCSLPos").DefaultCellStyle.Format = "#,##0"
            .Columns("numPtsWCSLPos").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("numPtsWCSLPos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            'Col 14 = numPtsSpGrp
            .Columns("numPtsSpGrp").HeaderText = "SpecialGroup-Points"
            .Columns("numPtsSpGrp").Width = 140
            .Columns("numPtsSpGrp").DefaultCellStyle.Format = "#,##0"
            .Columns("numPtsSpGrp").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("numPtsSpGrp").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            'Col 15 = numR1N
            .Columns("numR1N").Visible = False
            'Col 16 = numR2N
            .Columns("numR2N").Visible = False
            'Col 17 = numR3N
            .Columns("numR3N").Visible = False
            'Col 18, 19, 20 = txtStatus1 - txtStatus3
            .Columns("txtStatus1").Visible = False
            .Columns("txtStatus2").Visible = False
            .Columns("txtStatus3").Visible = False
            'Col 21 = txtStatusT
            .Columns("txtStatusT").Visible = False
            'Col 22 = numT1T
            .Columns("numT1T").Visible = False
            'Col 24 = numT2T
            .Columns("numT2T").Visible = False
            'Col 23 = txtT1T
            .Columns("txtT1T").Visible = False
            'Col 25 = txtT2T
            .Columns("txtT2T").Visible = False

            'Col 26+27 = numT1R+numT2R
            .Columns("numT1R").Visible = False
            .Columns("numT2R").Visible = False

            'Col 28+29+30 = numR1Sort+numR2Sort+numR3Sort
            .Columns("numR1Sort").Visible = False
            .Columns("numR2Sort").Visible = False
            .Columns("numR3Sort").Visible = False

            'Col 31 = txtR1SToD
            .Columns("txtR1SToD").Visible = False

            ' Load sets only this alternating colour; the per-group row colours come from the two
            ' button handlers after they sort the grid.
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightBlue

            ' Rows come only from tabCom, so the grid must not offer a blank new row that Update
            ' would try to insert.
            .AllowUserToAddRows = False
        End With

        'Auswahllisten für txtBIB und txtName
        Dim objDTCom As DataTable = ds.Tables("tabCom")
        Dim objDVCom As New DataView(objDTCom)

        ' A non-empty txtR1SToD on any row locks manual BIB entry; rows where the field is null do
        ' not pass this comparison, so they do not trigger the lock.
        objDVCom.RowFilter = "txtR1SToD <> ''"

        If (objDVCom.Count > 0) Then
            dgvBIBs.Columns("numBIB").ReadOnly = True

            txtBIB.Enabled = False
            txtCompID.Enabled = False
            cboName.Enabled = False
        End If

        ' Reusing the same view, the combo lists only competitors still without a BIB, sorted by
        ' name; because a DataView re-applies its filter when rows change, people drop out of the
        ' list once a BIB is set.
        objDVCom.RowFilter = "numBIB Is NULL"
        objDVCom.Sort = "Name"

        cboName.DataSource = objDVCom
        cboName.DisplayMember = "Name"
        cboName.ValueMember = "CompID"

        ' The data is already in ds; the adapter opens the connection again on its own when Update
        ' runs.
        objConnRAC.Close()

        Dim cbuDAComDetails As OleDbCommandBuilder
        ' The command builder derives UPDATE, INSERT and DELETE statements from the adapter's
        ' SELECT, so the saved columns are those selected above; the computed Name column is
        ' read-only in the grid.
        cbuDAComDetails = New OleDbCommandBuilder(objDABib)
        objDABib.MissingSchemaAction = MissingSchemaAction.AddWithKey
        objDABib.UpdateCommand = cbuDAComDetails.GetUpdateCommand()
        objDABib.InsertCommand = cbuDAComDetails.GetInsertCommand()
        objDABib.DeleteCommand = cbuDAComDetails.GetDeleteCommand()

        ' Called last, after the bindings and lock state above are set.
        UpdateFisStatusUI()

    End Sub

    Private Sub btnPrepareFIS_Click(sender As Object, e As EventArgs) Handles btnPrepareFIS.Click
        Dim objDTCom As DataTable = ds.Tables("tabCom")
        Dim objDVCom As DataView
        Dim iActBIB As Integer
        ' Assigning the text box directly to an Integer converts implicitly; empty or non-numeric
        ' text throws an InvalidCastException before anything changes.
        Dim iLimit1 As Integer = txtLimit1.Text
        Dim n As Integer

        Cursor.Current = Cursors.WaitCursor

        objDVCom = New DataView(objDTCom)
        pgbBIBs.Minimum = 0
        ' The maximum is the full row count, but the bar steps only for rows whose numPtsAct is
        ' below or exactly 9999.99, so it may stop short of the end.
        pgbBIBs.Maximum = objDVCom.Count
        pgbBIBs.Value = 0
        pgbBIBs.Visible = True

        objDVCom.RowFilter = "txtR1SToD <> ''"
        If (objDVCom.Count > 0) Then
            MessageBox.Show("It is not possible to change BIB's after timing has started!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' 9999.99 marks competitors without points; only the rest can be drawn, and at least
            ' iLimit1 of them are required for group 1.
            objDVCom.RowFilter = "numPtsAct < 9999.99"


            If (objDVCom.Count < iLimit1) Then

                MessageBox.Show("There are to less competitors with points mentioned!" & vbNewLine & "The draw-limit is to high." & vbNewLine & vbNewLine & "You can not draw the BIB's!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                ' Sorting ascending puts the lowest (best) points first, so draw order and group 1
                ' go to the best-ranked competitors.
                objDVCom.Sort = "numPtsAct"
                objDVCom.RowFilter = "numPtsAct < 9999.99"

                ' Example: 20 competitors with points and iLimit1 = 15 give numDrawOrder 1 to 20,
                ' with the first 15 in group 1 and the last 5 in group 2.
                For n = 0 To objDVCom.Count - 1
                    objDVCom.Item(n).BeginEdit()
                    objDVCom.Item(n)("numDrawOrder") = n + 1
                    If n < iLimit1 Then
                        objDVCom.Item(n)("numDrawGrp") = 1
                    Else
                        objDVCom.Item(n)("numDrawGrp") = 2
                    End If
                    objDVCom.Item(n).EndEdit()
                    pgbBIBs.PerformStep()
                Next

                ' Competitors without points continue the numbering: in the example above they get
                ' draw order 21, 22 and so on, all in group 3, in the view's unsorted order.
                iActBIB = objDVCom.Count + 1
                objDVCom.RowFilter = "numPtsAct = 9999.99"

                For n = 0 To objDVCom.Count - 1
                    objDVCom.Item(n).BeginEdit()
                    objDVCom.Item(n)("numDrawOrder") = iActBIB
                    objDVCom.Item(n)("numDrawGrp") = 3
                    objDVCom.Item(n).EndEdit()
                    iActBIB = iActBIB + 1
                    pgbBIBs.PerformStep()
                Next
                ' These edits live only in ds; nothing in this handler calls objDABib.Update, so
                ' they reach the database when the draw is saved.
                objDVCom = Nothing

                With dgvBIBs
                    ' Re-sorting the grid by draw order shows the groups as contiguous blocks
                    ' before colouring them.
                    .Sort(dgvBIBs.Columns("numDrawOrder"), System.ComponentModel.ListSortDirection.Ascending)

                    For n = 0 To dgvBIBs.RowCount - 1
                        ' Column index 3 is numDrawGrp; rows whose group is null or outside 1 to 7
                        ' keep their default colour.
                        If dgvBIBs(3, n).Value = 1 Then
                            .Rows(n).DefaultCellStyle.BackColor = Color.IndianRed
                        ElseIf dgvBIBs(3, n).Value = 2 Then
                            .Rows(n).DefaultCellStyle.BackColor = Color.LightGreen
                        ElseIf dgvBIBs(3, n).Value = 3 Then
                            .Rows(n).DefaultCellStyle.BackColor = Color.Yellow
                        ElseIf dgvBIBs(3, n).Value = 4 Then
                            .Rows(n).DefaultCellStyle.BackColor = Color.LightSalmon
                        ElseIf dgvBIBs(3, n).Value = 5 Then
                            .Rows(n).DefaultCellStyle.BackColor = Color.LightSeaGreen
                        ElseIf dgvBIBs(3, n).Value = 6 Then
                            .Rows(n).DefaultCellStyle.BackColor = Color.Orange
                        ElseIf dgvBIBs(3, n).Value = 7 Then
                            .Rows(n).DefaultCellStyle.BackColor = Color.LightGray
                        End If
                    Next
                End With

            End If
        End If
        pgbBIBs.Value = 0
        pgbBIBs.Visible = False
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub btnDrawFIS_Click(sender As Object, e As EventArgs) Handles btnDrawFIS.Click
        Dim objDTCom As DataTable = ds.Tables("tabCom")
        Dim objDVCom As DataView
        ' Both text boxes convert implicitly to Integer and throw on non-numeric input; iFirstBIB
        ' is the lowest BIB handed out.
        Dim iFirstBIB As Integer = txtFstBIB.Text
        Dim iLimit1 As Integer = txtLimit1.Text
        Dim iStartBIBG1 As Integer
        Dim n As Integer

        Cursor.Current = Cursors.WaitCursor

        objDVCom = New DataView(objDTCom)
        pgbBIBs.Minimum = 0
        pgbBIBs.Maximum = objDVCom.Count
        pgbBIBs.Value = 0
        pgbBIBs.Visible = True

        objDVCom.RowFilter = "txtR1SToD <> ''"
        If (objDVCom.Count > 0) Then
            MessageBox.Show("It is not possible to change BIB's after timing has started!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            'BIB-Draw Group1
            objDVCom.RowFilter = "numDrawGrp = 1"
            objDVCom.Sort = "numPtsAct"

            'Generate random BIB's
            If rbtDrawRnd.Checked = True Then
                ' ReDim to Count gives indices 0 to Count; the loop below reads only 1 to Count,
                ' one entry per group-1 competitor in points order.
                ReDim iBIBs(objDVCom.Count)

                ' Example: iFirstBIB = 1 and iLimit1 = 15 pass the range 1 to 16 to GetRndBIB.
                Call GetRndBIB(iFirstBIB, iFirstBIB + iLimit1)

                For n = 0 To objDVCom.Count - 1
                    objDVCom.Item(n).BeginEdit()
                    ' The same number goes to numBIB and numR1N, and txtStatus1 becomes "PRE1" for
                    ' every drawn competitor.
                    objDVCom.Item(n)("numBIB") = iBIBs(n + 1)
                    objDVCom.Item(n)("numR1N") = iBIBs(n + 1)
                    objDVCom.Item(n)("txtStatus1") = "PRE1"
                    objDVCom.Item(n).EndEdit()
                    pgbBIBs.PerformStep()
                Next

            End If
            ' Group 2 numbering starts right after group 1: 15 group-1 rows from BIB 1 make group
            ' 2 start at 16.
            iFirstBIB = iFirstBIB + objDVCom.Count

            'BIB-Draw Group2
            objDVCom.RowFilter = "numDrawGrp = 2"
            objDVCom.Sort = "numPtsAct"

            ' Group 2 is not random: BIBs follow points order, so with the example the five
            ' group-2 competitors get 16 to 20.
            For n = 0 To objDVCom.Count - 1
                objDVCom.Item(n)("numBIB") = iFirstBIB + n
                objDVCom.Item(n)("numR1N") = iFirstBIB + n
                objDVCom.Item(n)("txtStatus1") = "PRE1"
                objDVCom.Item(n).EndEdit()
                pgbBIBs.PerformStep()

            Next

            ' Group 3 starts after group 2, here at 21.
            iFirstBIB = iFirstBIB + objDVCom.Count

            'BIB-Draw Group3
            objDVCom.RowFilter = "numPtsAct >= 9999.00"
            ' Sized as for group 1 so that indices 1 to Count line up with the view rows read
            ' below.
            ReDim iBIBs(objDVCom.Count)

            ' iStartBIBG1 is never assigned in this handler, so it holds zero and the range runs
            ' from iFirstBIB to iFirstBIB plus the group-3 count.
            Call GetRndBIB(iFirstBIB + iStartBIBG1, iFirstBIB + iStartBIBG1 + objDVCom.Count)

            For n = 0 To objDVCom.Count - 1
                objDVCom.Item(n).BeginEdit()
                objDVCom.Item(n)("numBIB") = iBIBs(n + 1)
                objDVCom.Item(n)("numR1N") = iBIBs(n + 1)
                objDVCom.Item(n)("txtStatus1") = "PRE1"
                objDVCom.Item(n).EndEdit()
                pgbBIBs.PerformStep()
            Next
            ' One Update call writes every changed row of tabCom, including those edited by
            ' btnPrepareFIS_Click, through the commands the Load handler generated.
            objDABib.Update(objDTCom)

            With dgvBIBs
                ' The grid is now ordered by the new BIBs, so the colour loop below runs in start
                ' order.
                .Sort(dgvBIBs.Columns("numBIB"), System.ComponentModel.ListSortDirection.Ascending)

                For n = 0 To dgvBIBs.RowCount - 1
                    ' Column 3 is still numDrawGrp; this colour map differs from the one in
                    ' btnPrepareFIS_Click for groups 3 to 7 and adds group 8.
                    If dgvBIBs(3, n).Value = 1 Then
                        .Rows(n).DefaultCellStyle.BackColor = Color.IndianRed
                    ElseIf dgvBIBs(3, n).Value = 2 Then
                        .Rows(n).DefaultCellStyle.BackColor = Color.LightGreen
                    ElseIf dgvBIBs(3, n).Value = 5 Then
                        .Rows(n).DefaultCellStyle.BackColor = Color.Yellow
                    ElseIf dgvBIBs(3, n).Value = 3 Then
                        .Rows(n).DefaultCellStyle.BackColor = Color.LightSalmon
                    ElseIf dgvBIBs(3, n).Value = 4 Then
                        .Rows(n).DefaultCellStyle.BackColor = Color.LightSeaGreen
                    ElseIf dgvBIBs(3, n).Value = 6 Then
                        .Rows(n).DefaultCellStyle.BackColor = Color.Orange
                    ElseIf dgvBIBs(3, n).Value = 7 Then
                        .Rows(n).DefaultCellStyle.BackColor = Color.YellowGreen
                    ElseIf dgvBIBs(3, n).Value = 8 Then
                        .Rows(n).DefaultCellStyle.BackColor = Color.LightGray
                    End If
                Next
            End With

            pgbBIBs.Value = 0
            pgbBIBs.Visible = False
            Cursor.Current = Cursors.Default
        End If

    End Sub
End Class
