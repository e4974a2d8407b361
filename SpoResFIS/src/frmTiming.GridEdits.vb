Imports System.Data

Imports SpoResFIS.clsConvertTime

Partial Public Class frmTiming
    Inherits System.Windows.Forms.Form

    Private Sub dgvStartlist_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvStartlist.CellDoubleClick
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub ' click on the column header
        ' Only the status column of the current run (iRuns) opens the menu; status cells of other
        ' runs do nothing.
        If dgvStartlist.Rows(e.RowIndex).Cells(e.ColumnIndex).OwningColumn.Name = "txtStatus" & iRuns Then
            ' The menu opens without blocking, so rwStatus is filled before the user can pick a
            ' menu item.
            cmsTiming.Show(MousePosition.X, MousePosition.Y)
            Dim t As DataTable = ds.Tables("tabCom")
            ' Column 0 of every grid must hold CompID.
            rwStatus = t.Select("CompID = " & dgvStartlist.Rows(e.RowIndex).Cells(0).Value.ToString)
        End If
    End Sub
    Private Sub dgvCurrent_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCurrent.CellDoubleClick
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub ' click on the column header
        If dgvCurrent.Rows(e.RowIndex).Cells(e.ColumnIndex).OwningColumn.Name = "txtStatus" & iRuns Then
            cmsTiming.Show(MousePosition.X, MousePosition.Y)
            Dim t As DataTable = ds.Tables("tabCom")
            rwStatus = t.Select("CompID = " & dgvCurrent.Rows(e.RowIndex).Cells(0).Value.ToString)
        End If
    End Sub
    Private Sub dgvFinished_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFinished.CellDoubleClick
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub ' click on the column header
        If dgvFinished.Rows(e.RowIndex).Cells(e.ColumnIndex).OwningColumn.Name = "txtStatus" & iRuns Then
            cmsTiming.Show(MousePosition.X, MousePosition.Y)
            Dim t As DataTable = ds.Tables("tabCom")
            rwStatus = t.Select("CompID = " & dgvFinished.Rows(e.RowIndex).Cells(0).Value.ToString)
        End If
    End Sub
    ' The cell of dgvCurrent or dgvFinished whose edit began last, and the value it began with.
    Private celEditStart As DataGridViewCell
    Private objEditStartValue As Object
    Private Sub dgvTimes_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles dgvCurrent.CellBeginEdit, dgvFinished.CellBeginEdit
        celEditStart = CType(sender, DataGridView).Rows(e.RowIndex).Cells(e.ColumnIndex)
        objEditStartValue = celEditStart.Value
    End Sub
    ''' <summary>
    ''' True when the current cell was edited. Mono commits the edit before CellLeave and never sets
    ''' IsCurrentCellDirty, so a value that differs from the one the edit began with counts too. An
    ''' empty cell that Mono commits as "" while it rebuilds the rows is no edit.
    ''' </summary>
    Private Function CellEdited(dgv As DataGridView) As Boolean
        CellEdited = dgv.IsCurrentCellDirty OrElse (dgv.CurrentCell Is celEditStart AndAlso Convert.ToString(objEditStartValue) <> Convert.ToString(celEditStart.Value))
        If dgv.CurrentCell Is celEditStart Then celEditStart = Nothing
    End Function
    ''' <summary>
    ''' Runs the booking of a typed time once Mono's grid has gone to the cell clicked: a row that
    ''' leaves the grid before that ends the move with an error. While the booking moves rows, Mono
    ''' rebuilds them and would begin edits on rows no longer there, so none runs until it is done.
    ''' </summary>
    Private Sub BookAfterMove(booking As MethodInvoker)
        BeginInvoke(New MethodInvoker(Sub()
                                          For Each dgv In {dgvCurrent, dgvFinished}
                                              dgv.CancelEdit()
                                              dgv.EditMode = DataGridViewEditMode.EditProgrammatically
                                          Next
                                          celEditStart = Nothing
                                          booking()
                                          dgvCurrent.EditMode = DataGridViewEditMode.EditOnEnter
                                          dgvFinished.EditMode = DataGridViewEditMode.EditOnEnter
                                      End Sub))
    End Sub
    ' Mono raises no CellLeave when the grid itself loses the focus; .NET does.
    Private Sub dgvTimes_Leave(sender As Object, e As EventArgs) Handles dgvCurrent.Leave, dgvFinished.Leave
        Dim dgv As DataGridView = CType(sender, DataGridView)
        If dgv.CurrentCell Is Nothing Then Exit Sub
        Dim args As New DataGridViewCellEventArgs(dgv.CurrentCell.ColumnIndex, dgv.CurrentCell.RowIndex)
        If dgv Is dgvCurrent Then dgvCurrent_CellLeave(dgv, args) Else dgvFinished_CellLeave(dgv, args)
    End Sub
    Private Sub dgvCurrent_CellLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCurrent.CellLeave
        If Not CellEdited(dgvCurrent) Then Exit Sub
        ' EndEdit commits the edited text, so the cell value read below is the new time and not
        ' the old one.
        dgvCurrent.EndEdit()
        ' The edit is committed even when the indices are invalid; only the recalculation is
        ' skipped.
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub ' end editing on the Datagridview
        Dim strCurrCol As String
        Dim strBIB As String
        Dim strCurrTime As String
        Dim t As DataTable = ds.Tables("tabCom")
        Dim drLine As DataRow() = t.Select("CompID = " & dgvCurrent.Rows(e.RowIndex).Cells(0).Value.ToString)
        strCurrCol = dgvCurrent.Rows(e.RowIndex).Cells(e.ColumnIndex).OwningColumn.Name
        strBIB = dgvCurrent.Rows(e.RowIndex).Cells("numBIB").Value
        ' A cleared cell becomes an empty time, so the display command is sent with an empty time
        ' field.
        If Not (System.DBNull.Value.Equals(dgvCurrent.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)) Then
            strCurrTime = dgvCurrent.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString
        Else
            strCurrTime = String.Empty
        End If
        If bSrvOn Then 'wenn TimingSystem online
            ' Only the finish and intermediate columns of the current run are sent to the
            ' displays; other edited columns are still recalculated and saved.
            If strCurrCol = "txtR" & iRuns & "FT" Then
                InfoSystemServer.SendCommandToAll("\HRT;" & strBIB & ";" & strCurrTime)
            ElseIf strCurrCol = "txtT" & iRuns & "I1T" Then
                InfoSystemServer.SendCommandToAll("\HIT;" & strBIB & ";" & strCurrTime & ";I1")
            ElseIf strCurrCol = "txtT" & iRuns & "I2T" Then
                InfoSystemServer.SendCommandToAll("\HIT;" & strBIB & ";" & strCurrTime & ";I2")
            ElseIf strCurrCol = "txtT" & iRuns & "I3T" Then
                InfoSystemServer.SendCommandToAll("\HIT;" & strBIB & ";" & strCurrTime & ";I3")
            End If
        End If
        ' Recalculation runs whether or not the timing server is online, so local results stay
        ' current offline.
        BookAfterMove(Sub()
        CalcTiming(drLine, strCurrCol, strBIB, NTS(strCurrTime, 100), True)
        ' SaveTiming always runs on the UI thread.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(Sub()
                                            SaveTiming()
                                        End Sub))
        Else
            SaveTiming()
        End If
                      End Sub)
    End Sub
    Private Sub dgvFinished_CellLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFinished.CellLeave
        ' Leaving this column ends here before the edit check, so nothing is committed or saved.
        If dgvFinished.CurrentCell.OwningColumn.Name = "txtStatusR" Then Exit Sub 'Event kommt bei Aufruf der Combobox... 16.11.2014

        If Not CellEdited(dgvFinished) Then Exit Sub
        dgvFinished.EndEdit()

        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub ' end editing on the Datagridview
        Dim strCurrCol As String
        Dim strBIB As String
        Dim strCurrTime As String

        Dim t As DataTable = ds.Tables("tabCom")
        Dim drLine As DataRow() = t.Select("CompID = " & dgvFinished.Rows(e.RowIndex).Cells(0).Value.ToString)
        strCurrCol = dgvFinished.Rows(e.RowIndex).Cells(e.ColumnIndex).OwningColumn.Name
        strBIB = dgvFinished.Rows(e.RowIndex).Cells("numBIB").Value()
        If Not (System.DBNull.Value.Equals(dgvFinished.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)) Then
            strCurrTime = dgvFinished.Rows(e.RowIndex).Cells(e.ColumnIndex).Value.ToString
        Else
            strCurrTime = String.Empty
        End If
        If bSrvOn Then 'wenn TimingSystem online
            If strCurrCol = "txtR" & iRuns & "FT" Then
                InfoSystemServer.SendCommandToAll("\HRT;" & strBIB & ";" & strCurrTime)
            ElseIf strCurrCol = "txtT" & iRuns & "I1T" Then
                InfoSystemServer.SendCommandToAll("\HIT;" & strBIB & ";" & strCurrTime & ";I1")
            ElseIf strCurrCol = "txtT" & iRuns & "I2T" Then
                InfoSystemServer.SendCommandToAll("\HIT;" & strBIB & ";" & strCurrTime & ";I2")
            ElseIf strCurrCol = "txtT" & iRuns & "I3T" Then
                InfoSystemServer.SendCommandToAll("\HIT;" & strBIB & ";" & strCurrTime & ";I3")
            End If
        End If

        BookAfterMove(Sub()
        CalcTiming(drLine, strCurrCol, strBIB, NTS(strCurrTime, 100), True)

        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(Sub()
                                            SaveTiming()
                                        End Sub))
        Else
            SaveTiming()
        End If
                      End Sub)

    End Sub

End Class
