' Draws, edits and clears BIBs for the rows of the tabCom table in the form's data set ds, and
' writes changes back through objDABib. The draw fills numBIB group by group, choosing the method
' from My.Settings.strDisc and the random-draw option. It then copies each BIB into numR1N with
' status PRE1, saves the table and colours the grid rows. Grid edits and the manual entry panel
' keep the same BIB, numR1N and PRE1 pairing and refuse a BIB already shown in the grid. Panel
' entries are not saved when made; the closing handler ends the binding source's pending edit and
' passes every tabCom row to objDABib.
Imports System.Data.OleDb
Imports System.ComponentModel
Imports SpoResFIS.clsGeneral
Imports SpoResFIS.My
Imports System.Windows.Forms.Form

Partial Public Class frmBIBs
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole draw on one unfiltered DataView of tabCom, reusing it by changing RowFilter
    ''' and Sort for each draw group. Group 8 is shuffled for every discipline, and the final pass
    ''' that sets numR1N and PRE1 covers every row.
    ''' </summary>
    Private Sub btnDrawEC_Click(sender As Object, e As EventArgs) Handles btnDrawEC.Click
        Dim dumDataTable As DataTable = ds.Tables("tabCom")
        Dim dumDataView As DataView
        Dim dumDataRowView As DataRowView
        Dim iTmpArr() As Integer
        Dim iTmpArr2() As Integer
        Dim listBIBs As New List(Of Integer)
        ' Starts with one slot holding 0, and ReDim Preserve grows it by one for each gap found,
        ' so when no number is missing it stays the single element 0.
        Dim listMissingBIBs(0) As Integer
        Dim iMissingBib As Integer = 0

        Dim intiRow As Integer = 0
        Dim intCountRow As Integer

        Cursor.Current = Cursors.WaitCursor
        dumDataView = New DataView(dumDataTable)

        pgbBIBs.Minimum = 0
        ' The maximum is the row count of the whole table, taken before any filter is set.
        pgbBIBs.Maximum = dumDataView.Count
        pgbBIBs.Value = 0
        pgbBIBs.Visible = True

        ' DH, SG and AC handle groups 1, 3, 4 and 5 as one pool. SL and GS shuffle groups 1 and 2
        ' separately. Any other discipline only gets the group 8 draw below.
        Select Case My.Settings.strDisc

            Case "DH", "SG", "AC"

                If rbtDrawRnd.Checked = True Then
                    ' Rows of group 2 are not handled anywhere in this branch.
                    dumDataView.RowFilter = "numDrawGrp = 1 Or numDrawGrp = 3 Or numDrawGrp = 4 Or numDrawGrp = 5"
                    dumDataView.Sort = "numDrawOrder"

                    intCountRow = (dumDataView.Count - 1)
                    ' Collects the BIBs already set in the pool, so that the random draw only
                    ' hands out numbers that are still free.
                    For intiRow = 0 To intCountRow
                        If IsDBNull(dumDataView.Item(intiRow)("numBIB")) = False Then
                            listBIBs.Add(dumDataView.Item(intiRow)("numBIB"))
                        End If
                        pgbBIBs.PerformStep()
                    Next

                    Dim intBibMissing As Integer = 0
                    pgbBIBs.Value = 0
                    ' Scans 1 to the pool's row count. For example, with five rows holding BIBs 2
                    ' and 4, the missing numbers are 1, 3 and 5.
                    For intiRow = 1 To dumDataView.Count

                        If Not listBIBs.Contains(intiRow) Then
                            ReDim Preserve listMissingBIBs(intBibMissing)
                            listMissingBIBs(intBibMissing) = intiRow
                            intBibMissing += 1
                        End If
                        pgbBIBs.PerformStep()
                    Next

                    ReDim iTmpArr(0 To dumDataView.Count - 1)

                    iTmpArr2 = FisherYatesShuffle(listMissingBIBs)
                    ' AND binds tighter than OR here, so this keeps the rows of groups 1, 3, 4 and
                    ' 5 whose numBIB is null.
                    dumDataView.RowFilter = "numDrawGrp = 1 AND numBIB Is Null Or numDrawGrp = 3 And numBIB Is Null Or numDrawGrp = 4 And numBIB Is Null Or numDrawGrp = 5 And numBIB Is Null"
                    dumDataView.Sort = "numDrawOrder"
                    intiRow = 0
                    pgbBIBs.Value = 0
                    ' The shuffled free numbers are handed out in draw order, one per row without
                    ' a BIB; position n of the shuffle goes to the n-th such row.
                    For Each dumDataRowView In dumDataView
                        dumDataRowView.Item("numBIB") = iTmpArr2(intiRow)
                        intiRow += 1
                        pgbBIBs.PerformStep()
                    Next

                End If

                ' Groups 6 and 7 get their draw order as BIB whether or not the random draw is
                ' checked.
                dumDataView.RowFilter = "numDrawGrp = 6"
                For Each dumDataRowView In dumDataView
                    dumDataRowView.Item("numBIB") = dumDataRowView.Item("numDrawOrder")
                Next

                dumDataView.RowFilter = "numDrawGrp = 7"
                For Each dumDataRowView In dumDataView
                    dumDataRowView.Item("numBIB") = dumDataRowView.Item("numDrawOrder")
                Next

            Case "SL", "GS"

                If rbtDrawRnd.Checked = True Then
                    ' Group 1 shuffles its own draw order values among its rows. For example, draw
                    ' orders 1 to 5 could become 3, 5, 1, 4, 2, assigned to the rows in draw
                    ' order.
                    dumDataView.RowFilter = "numDrawGrp = 1"
                    dumDataView.Sort = "numDrawOrder ASC"

                    ReDim iTmpArr(0 To dumDataView.Count - 1)
                    intiRow = 0
                    For Each dumDataRowView In dumDataView
                        iTmpArr(intiRow) = dumDataRowView.Item("numDrawOrder")
                        intiRow += 1
                    Next

                    iTmpArr2 = FisherYatesShuffle(iTmpArr)

                    intiRow = 0
                    For Each dumDataRowView In dumDataView
                        dumDataRowView.Item("numBIB") = iTmpArr2(intiRow)
                        intiRow += 1
                    Next

                    ' Group 2 is shuffled on its own, so its BIBs come only from group 2's own
                    ' draw order values.
                    dumDataView.RowFilter = "numDrawGrp = 2"
                    dumDataView.Sort = "numDrawOrder ASC"

                    ReDim iTmpArr(0 To dumDataView.Count - 1)
                    intiRow = 0
                    For Each dumDataRowView In dumDataView
                        iTmpArr(intiRow) = dumDataRowView.Item("numDrawOrder")
                        intiRow += 1
                    Next

                    iTmpArr2 = FisherYatesShuffle(iTmpArr)

                    intiRow = 0
                    For Each dumDataRowView In dumDataView
                        dumDataRowView.Item("numBIB") = iTmpArr2(intiRow)
                        intiRow += 1
                    Next

                End If

                ' Groups 3 to 7 get their draw order as BIB, whether or not the random draw is
                ' checked.
                dumDataView.RowFilter = "numDrawGrp = 3"
                dumDataView.Sort = "numDrawOrder ASC"
                For Each dumDataRowView In dumDataView
                    dumDataRowView.Item("numBIB") = dumDataRowView.Item("numDrawOrder")
                Next

                dumDataView.RowFilter = "numDrawGrp = 4"
                dumDataView.Sort = "numDrawOrder ASC"
                For Each dumDataRowView In dumDataView
                    dumDataRowView.Item("numBIB") = dumDataRowView.Item("numDrawOrder")
                Next

                dumDataView.RowFilter = "numDrawGrp = 5"
                dumDataView.Sort = "numDrawOrder ASC"
                For Each dumDataRowView In dumDataView
                    dumDataRowView.Item("numBIB") = dumDataRowView.Item("numDrawOrder")
                Next

                dumDataView.RowFilter = "numDrawGrp = 6"
                For Each dumDataRowView In dumDataView
                    dumDataRowView.Item("numBIB") = dumDataRowView.Item("numDrawOrder")
                Next

                dumDataView.RowFilter = "numDrawGrp = 7"
                For Each dumDataRowView In dumDataView
                    dumDataRowView.Item("numBIB") = dumDataRowView.Item("numDrawOrder")
                Next

        End Select

        ' Group 8 is drawn for every discipline and always at random, from its own draw order
        ' values. The Sort left from the chosen branch still applies.
        dumDataView.RowFilter = "numDrawGrp = 8"

        ReDim iTmpArr(0 To dumDataView.Count - 1)
        For intiRow = 0 To dumDataView.Count - 1
            iTmpArr(intiRow) = dumDataView(intiRow).Item("numDrawOrder")
        Next

        iTmpArr2 = FisherYatesShuffle(iTmpArr)

        For intiRow = 0 To dumDataView.Count - 1
            ' Each row is addressed by index and its edit is committed before the next, so the
            ' shuffled value at position n goes to the n-th row of the view.
            dumDataView(intiRow).BeginEdit()
            dumDataView(intiRow).Item("numBIB") = iTmpArr2(intiRow)
            dumDataView(intiRow).EndEdit()
        Next

        ' With the filter cleared every row is stamped PRE1. A row whose numBIB is still null gets
        ' a null numR1N.
        dumDataView.RowFilter = ""
        For intiRow = 0 To dumDataView.Count - 1
            dumDataView(intiRow).BeginEdit()
            dumDataView(intiRow).Item("numR1N") = dumDataView(intiRow).Item("numBIB")
            dumDataView(intiRow).Item("txtStatus1") = "PRE1"
            dumDataView(intiRow).EndEdit()
        Next intiRow

        ' Sends all pending row changes of tabCom to the database in one call.
        objDABib.Update(dumDataTable)

        With dgvBIBs
            ' The random draw is shown in BIB order; otherwise the grid is shown in draw order,
            ' where the BIBs of groups 3 to 7 follow that order.
            If rbtDrawRnd.Checked Then
                .Sort(dgvBIBs.Columns("numBIB"), ListSortDirection.Ascending)
            Else
                .Sort(dgvBIBs.Columns("numDrawOrder"), ListSortDirection.Ascending)
            End If
        End With

        ' Colours each row by the value in the grid's fourth column, with one colour per value
        ' from 1 to 8. Rows with any other value keep their current colour.
        For intiRow = 0 To dgvBIBs.RowCount - 1
            If dgvBIBs.Item(3, intiRow).Value() = 1 Then
                dgvBIBs.Rows.Item(intiRow).DefaultCellStyle.BackColor = Color.IndianRed
            ElseIf dgvBIBs.Item(3, intiRow).Value() = 2 Then
                dgvBIBs.Rows.Item(intiRow).DefaultCellStyle.BackColor = Color.LightGreen
            ElseIf dgvBIBs.Item(3, intiRow).Value() = 5 Then
                dgvBIBs.Rows.Item(intiRow).DefaultCellStyle.BackColor = Color.Yellow
            ElseIf dgvBIBs.Item(3, intiRow).Value() = 3 Then
                dgvBIBs.Rows.Item(intiRow).DefaultCellStyle.BackColor = Color.LightSalmon
            ElseIf dgvBIBs.Item(3, intiRow).Value() = 4 Then
                dgvBIBs.Rows.Item(intiRow).DefaultCellStyle.BackColor = Color.LightSeaGreen
            ElseIf dgvBIBs.Item(3, intiRow).Value() = 6 Then
                dgvBIBs.Rows.Item(intiRow).DefaultCellStyle.BackColor = Color.Orange
            ElseIf dgvBIBs.Item(3, intiRow).Value() = 7 Then
                dgvBIBs.Rows.Item(intiRow).DefaultCellStyle.BackColor = Color.YellowGreen
            ElseIf dgvBIBs.Item(3, intiRow).Value() = 8 Then
                dgvBIBs.Rows.Item(intiRow).DefaultCellStyle.BackColor = Color.LightGray
            End If
        Next

        pgbBIBs.Value = 0
        pgbBIBs.Visible = False
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Applies the same value-to-colour mapping as the end of the draw, without changing any data.
    ''' </summary>
    Private Sub btnHighlightDrawGroups_Click(sender As Object, e As EventArgs) Handles btnHighlightDrawGroups.Click
        Dim i As Integer

        With dgvBIBs

            For i = 0 To dgvBIBs.RowCount - 1
                If dgvBIBs.Item(3, i).Value() = 1 Then
                    .Rows.Item(i).DefaultCellStyle.BackColor = Color.IndianRed
                ElseIf dgvBIBs.Item(3, i).Value() = 2 Then
                    .Rows.Item(i).DefaultCellStyle.BackColor = Color.LightGreen
                ElseIf dgvBIBs.Item(3, i).Value() = 5 Then
                    .Rows.Item(i).DefaultCellStyle.BackColor = Color.Yellow
                ElseIf dgvBIBs.Item(3, i).Value() = 3 Then
                    .Rows.Item(i).DefaultCellStyle.BackColor = Color.LightSalmon
                ElseIf dgvBIBs.Item(3, i).Value() = 4 Then
                    .Rows.Item(i).DefaultCellStyle.BackColor = Color.LightSeaGreen
                ElseIf dgvBIBs.Item(3, i).Value() = 6 Then
                    .Rows.Item(i).DefaultCellStyle.BackColor = Color.Orange
                ElseIf dgvBIBs.Item(3, i).Value() = 7 Then
                    .Rows.Item(i).DefaultCellStyle.BackColor = Color.YellowGreen
                ElseIf dgvBIBs.Item(3, i).Value() = 8 Then
                    .Rows.Item(i).DefaultCellStyle.BackColor = Color.LightGray
                End If
            Next

        End With

    End Sub

    ''' <summary>
    ''' Shows the manual entry panel, whose fields are handled by btnOK and the key and leave
    ''' handlers below.
    ''' </summary>
    Private Sub btnInsert_Click(sender As Object, e As EventArgs) Handles btnInsert.Click
        pnlInsertBIBs.Visible = True

    End Sub

    Private Sub btnInsertBIBs_Click(sender As Object, e As EventArgs) Handles btnInsertBIBs.Click


    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        pnlInsertBIBs.Visible = False

    End Sub

    ''' <summary>
    ''' Clears numDrawOrder and numDrawGrp on every row and saves, but leaves numBIB, numR1N and
    ''' txtStatus1 as they are.
    ''' </summary>
    Private Sub btnDeleteDraw_Click(sender As Object, e As EventArgs) Handles btnDeleteDraw.Click
        Dim dumDataTable As DataTable = ds.Tables("tabCom")

        For Each dumDataRow As DataRow In dumDataTable.Rows
            dumDataRow.BeginEdit()
            dumDataRow.Item("numDrawOrder") = DBNull.Value
            dumDataRow.Item("numDrawGrp") = DBNull.Value
            dumDataRow.EndEdit()
        Next

        objDABib.Update(dumDataTable)

        With dgvBIBs
            ' After clearing, the grid is shown by name with alternating row colours instead of
            ' the group colours.
            .Sort(dgvBIBs.Columns("Name"), ListSortDirection.Ascending)
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightBlue
        End With

    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Dim dumDataTable As DataTable = ds.Tables("tabCom")
        Dim dumDataRow As DataRow
        Dim dumDataView As New DataView(dumDataTable)



        pgbBIBs.Minimum = 0
        pgbBIBs.Maximum = dumDataView.Count
        pgbBIBs.Value = 0
        pgbBIBs.Visible = True

        ' Only rows with a non-empty txtR1SToD match. A null value does not satisfy the
        ' comparison, so rows without any entry do not block the delete.
        dumDataView.RowFilter = "txtR1SToD <> ''"

        If dumDataView.Count > 0 Then
            MessageBox.Show("It is not possible to delete BIB's after timing has started!", Application.Info.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Clears the BIB, its numR1N copy and the PRE1 status on every row, then saves them in one
        ' update.
        For Each dumDataRow In dumDataTable.Rows
            dumDataRow.BeginEdit()
            dumDataRow.Item("numBIB") = DBNull.Value
            dumDataRow.Item("numR1N") = DBNull.Value
            dumDataRow.Item("txtStatus1") = DBNull.Value
            dumDataRow.EndEdit()
            pgbBIBs.PerformStep()
        Next

        objDABib.Update(dumDataTable)

        pgbBIBs.Value = 0
        pgbBIBs.Visible = False

    End Sub

    ''' <summary>
    ''' Saves everything, including panel entries made by btnOK, which are only written here.
    ''' </summary>
    Private Sub frmBIBs_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim datTmp As DataSet
        Dim datRowColl() As DataRow
        Dim intAnzahl As Integer

        ' Ends the binding source's pending edit so that a value still being edited in the grid is
        ' part of the rows that get saved.
        objBS.EndEdit()

        datTmp = Me.objBS.DataSource
        datRowColl = datTmp.Tables("tabCom").Select

        ' Update returns the number of rows it wrote, and that count is shown in the main form's
        ' status label.
        intAnzahl = objDABib.Update(datRowColl)
        frmMain.lblStatusInfo.Text = intAnzahl & " Dataset(s) saved!"

    End Sub

    ''' <summary>
    ''' Fills the shared array iBIBs from index 1 upward with iLast - iFirst distinct random
    ''' numbers.
    ''' </summary>
    Public Function GetRndBIB(iFirst As Integer, iLast As Integer) As Integer
        Dim Generator As System.Random = New System.Random()
        Dim iEins As Integer

        Dim iCount As Integer = 1
        Dim cntBib As Integer
        Dim ii As Integer
        Dim booIsSet As Boolean

        ' Zufallszahlen zwischen iFirst und iLast bereitstellen

        For cntBib = 1 To iLast - iFirst

            ' The upper bound of Random.Next is exclusive, so the draws fall in iFirst to iLast -
            ' 1. For example, 1 and 4 give three numbers from 1, 2 and 3.
            iEins = Generator.Next(iFirst, iLast)

            ' Scans iBIBs from index 0 up to iCount. The flag holds the result of the last
            ' comparison, and the loop is left as soon as a match is found.
            For ii = 0 To iCount
                If iBIBs(ii) = iEins Then
                    booIsSet = True
                    Exit For
                Else
                    booIsSet = False
                End If
            Next

            If booIsSet = False Then
                iBIBs(cntBib) = iEins
                iCount += 1
            Else
                ' Lowering the For counter repeats the same slot, so a drawn number that is
                ' already present is drawn again until a new one turns up.
                cntBib -= 1
            End If
        Next cntBib

    End Function

    ''' <summary>
    ''' Works like GetRndBIB but also rejects any number found in iBIBsMissing. Each check is
    ''' written to the debug output.
    ''' </summary>
    Public Function GetRndBibMissing(iFirst As Integer, iLast As Integer, iBIBsMissing() As Integer) As Integer
        Dim Generator As System.Random = New System.Random()
        Dim iEins As Integer
        Dim iCount As Integer = 1
        Dim cntBib As Integer
        Dim ii As Integer
        Dim booIsSet As Boolean

        ' Zufallszahlen zwischen iFirst und iLast bereitstellen
        For cntBib = 1 To iLast - iFirst
            iEins = Generator.Next(iFirst, iLast)

            For ii = 0 To iCount
                If iBIBs(ii) = iEins Then
                    booIsSet = True
                    Debug.Print("Zufallszahl vorhanden: " & iEins)
                    Exit For
                Else
                    booIsSet = False
                    Debug.Print("Zufallszahl möglich: " & iEins)
                End If
            Next

            If booIsSet = False Then
                ' Only runs when iBIBs had no match, so a number is kept only if it is found in
                ' neither array.
                For ii = 0 To iBIBsMissing.Count - 1
                    If iBIBsMissing(ii) = iEins Then
                        booIsSet = True
                        Debug.Print("BIB vorhanden: " & iEins)
                        Exit For
                    Else
                        booIsSet = False
                        Debug.Print("BIB möglich: " & iEins)
                    End If
                Next
            End If

            If booIsSet = False Then
                iBIBs(cntBib) = iEins
                iCount += 1
            Else
                cntBib -= 1
            End If
        Next cntBib

    End Function

    ''' <summary>
    ''' Returns a new array holding the input values in random order, and leaves the input
    ''' unchanged. An empty input gives an empty array.
    ''' </summary>
    Private Function FisherYatesShuffle(data() As Integer) As Integer()
        Dim destination() As Integer = New Integer(0 To data.Length - 1) {}
        Dim placement() As Integer = New Integer(0 To data.Length - 1) {}

        ' Mark all positions as unused.
        Dim generator As New Random()
        For i = 0 To data.Length - 1
            placement(i) = 0
        Next i

        ' Find a place for each data element.
        For j As Integer = 0 To data.Length - 1
            Dim position As Integer
            ' Draws positions until it hits one not yet taken, so each input element is copied
            ' exactly once. The later elements take more retries as fewer free positions remain.
            Do
                position = generator.Next(data.Length)
            Loop While (placement(position) <> 0)
            placement(position) = 1
            destination(j) = data(position)
        Next j

        Return destination
    End Function

    ''' <summary>
    ''' A BIB just edited is copied into numR1N and the row is marked PRE1, the same pairing the
    ''' draw sets. An edit of another column changes neither.
    ''' </summary>
    Private Sub dgvBIBs_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvBIBs.CellEndEdit
        Dim intCurRow As Integer

        ' Matches the column by its Name, while the validating handler matches by header text
        ' "BIB".
        If dgvBIBs.Columns(e.ColumnIndex).Name <> "numBIB" Then Exit Sub
        intCurRow = dgvBIBs.CurrentRow.Index
        With dgvBIBs
            .Rows(intCurRow).Cells("numR1N").Value = .CurrentCell.Value
            .Rows(intCurRow).Cells("txtStatus1").Value = "PRE1"
        End With

    End Sub

    Private Sub dgvBIBs_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgvBIBs.CellValidating
        Dim strColName As String
        Dim intCurRow As Integer
        Dim intBibTarget As Integer
        Dim checkRow As DataGridViewRow


        ' Uses the header text to find the column, so the check depends on the BIB column's
        ' caption.
        strColName = dgvBIBs.Columns(e.ColumnIndex).HeaderText
        intCurRow = dgvBIBs.CurrentRow.Index

        If strColName <> "BIB" Then Exit Sub

        Try
            ' Non-numeric text is not checked here; it is left to the grid's own value conversion,
            ' whose failures reach the DataError handler.
            If IsNumeric(e.FormattedValue.ToString()) = True Then
                intBibTarget = e.FormattedValue.ToString
                ' Compares the typed number with every other row's numBIB. Each duplicate found
                ' shows its own message, sets the row's error text and cancels the edit, which
                ' keeps the user in the cell.
                For Each checkRow In dgvBIBs.Rows
                    If Not IsDBNull(checkRow.Cells("numBIB").Value) Then
                        If checkRow.Cells("numBIB").Value = intBibTarget And checkRow.Index <> intCurRow Then
                            MessageBox.Show("BIB '" & intBibTarget & "' already exists!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            dgvBIBs.Rows(e.RowIndex).ErrorText = "BIB " & intBibTarget & " already exists!"
                            e.Cancel = True
                        End If
                    End If
                Next
                If Not e.Cancel Then
                    ' In a grid sorted by BIB the row keeps its place until the grid has left the cell, then
                    ' this row's edit is ended, whichever row is current then, and the grid is shown the new order.
                    Dim rowBIB As DataRowView = dgvBIBs.Rows(intCurRow).DataBoundItem
                    rowBIB.BeginEdit()
                    ' Stops the binding source from reporting list changes while the row is in
                    ' edit. The queued call ends the edit and turns the reports back on.
                    objBS.RaiseListChangedEvents = False
                    dgvBIBs.BeginInvoke(New MethodInvoker(Sub()
                                                             rowBIB.EndEdit()
                                                             objBS.RaiseListChangedEvents = True
                                                             objBS.ResetBindings(False)
                                                         End Sub))
                    ' Sets numR1N and the PRE1 status at validation time, using the same pairing
                    ' as the draw.
                    dgvBIBs.Rows(intCurRow).Cells("numR1N").Value = intBibTarget
                    dgvBIBs.Rows(intCurRow).Cells("txtStatus1").Value = "PRE1"
                End If
            End If
        Catch ex As Exception
            ' Any exception here is only shown as a message, and e.Cancel keeps whatever value it
            ' already had.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Every data error in the grid is reported with the same message about the BIB number.
    ''' </summary>
    Private Sub dgvBIBs_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dgvBIBs.DataError
        MessageBox.Show("This is not a correct BIB-number!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Sub

    ''' <summary>
    ''' Assigns the typed BIB to the row whose CompID is chosen in the combo box, then prepares the
    ''' panel for the next entry.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim selRow As DataGridViewRow
        Dim datCom As DataTable
        Dim datRowColl() As DataRow

        If Not IsNumeric(txtBIB.Text) Then
            MessageBox.Show("This is not a correct BIB-number!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtBIB.Select()
            Exit Sub
        End If
        If cboName.SelectedValue Is Nothing Then
            MessageBox.Show("Incorrect ID", "SpoResFIS", MessageBoxButtons.OK, MessageBoxIcon.Error)
            cboName.Select()
            Exit Sub
        End If

        For Each selRow In dgvBIBs.Rows
            ' SearchGridValue looks for the typed text in the numBIB column. A hit stops the
            ' handler before any row is changed.
            If SearchGridValue(dgvBIBs, "numBIB", txtBIB.Text) = True Then
                MessageBox.Show("BIB already in existance!", "SpoResFIS", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                txtBIB.Select()
                Exit Sub
            End If
        Next

        datCom = ds.Tables("tabCom")
        ' The selected value is put straight into the filter, and the first matching row is the
        ' one that gets changed.
        datRowColl = datCom.Select("CompID = " & cboName.SelectedValue)

        ' Only changes the in-memory row; the database is written when the form closes.
        datRowColl(0).Item("numBIB") = txtBIB.Text
        datRowColl(0).Item("txtStatus1") = "PRE1"
        datRowColl(0).Item("numR1N") = txtBIB.Text
        ' Moves on to the next number, so entering 17 leaves 18 ready for the next row.
        txtBIB.Text = CInt(txtBIB.Text) + 1

        txtCompID.Text = ""
        cboName.Text = ""

        txtBIB.Select()

    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click


    End Sub

    ''' <summary>
    ''' Enter moves the focus from txtBIB to txtCompID, then to cboName and then to btnOK.
    ''' SuppressKeyPress stops the key from reaching the control.
    ''' </summary>
    Private Sub txtBIB_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBIB.KeyDown
        If e.KeyData = Keys.Enter Then
            e.SuppressKeyPress = True
            txtCompID.Select()
        End If

    End Sub

    Private Sub txtCompID_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCompID.KeyDown
        If e.KeyData = Keys.Enter Then
            e.SuppressKeyPress = True
            cboName.Select()
        End If

    End Sub

    ''' <summary>
    ''' A numeric ID picks the matching combo entry through SelectedValue. Non-numeric text shows an
    ''' error and keeps the focus in the box.
    ''' </summary>
    Private Sub txtCompID_Leave(sender As Object, e As EventArgs) Handles txtCompID.Leave

        If txtCompID.Text <> "" Then
            If IsNumeric(txtCompID.Text) = False Then
                MessageBox.Show("Incorrect ID", "SpoResFIS", MessageBoxButtons.OK, MessageBoxIcon.Error)
                txtCompID.Select()
                Exit Sub
            End If
            cboName.SelectedValue = txtCompID.Text
        End If

    End Sub

    Private Sub cboName_KeyDown(sender As Object, e As KeyEventArgs) Handles cboName.KeyDown
        If e.KeyData = Keys.Enter Then
            e.SuppressKeyPress = True
            btnOK.Select()
        End If

    End Sub

    ''' <summary>
    ''' Writes the combo's selected value back into the ID box, so the two stay in step whichever
    ''' one was used.
    ''' </summary>
    Private Sub cboName_Leave(sender As Object, e As EventArgs) Handles cboName.Leave
        txtCompID.Text = cboName.SelectedValue
    End Sub

End Class
