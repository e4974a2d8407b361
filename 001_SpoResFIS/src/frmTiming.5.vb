Imports System.Data

Imports SpoResFIS.clsConvertTime

Partial Public Class frmTiming
    Inherits System.Windows.Forms.Form

    Private Sub dgvStartlist_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvStartlist.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub ' click on the column header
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
        If e.RowIndex < 0 Then Exit Sub ' click on the column header
        If dgvCurrent.Rows(e.RowIndex).Cells(e.ColumnIndex).OwningColumn.Name = "txtStatus" & iRuns Then
            cmsTiming.Show(MousePosition.X, MousePosition.Y)
            Dim t As DataTable = ds.Tables("tabCom")
            rwStatus = t.Select("CompID = " & dgvCurrent.Rows(e.RowIndex).Cells(0).Value.ToString)
        End If
    End Sub
    Private Sub dgvFinished_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFinished.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub ' click on the column header
        If dgvFinished.Rows(e.RowIndex).Cells(e.ColumnIndex).OwningColumn.Name = "txtStatus" & iRuns Then
            cmsTiming.Show(MousePosition.X, MousePosition.Y)
            Dim t As DataTable = ds.Tables("tabCom")
            rwStatus = t.Select("CompID = " & dgvFinished.Rows(e.RowIndex).Cells(0).Value.ToString)
        End If
    End Sub
    Private Sub dgvCurrent_CellLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCurrent.CellLeave
        If Not dgvCurrent.IsCurrentCellDirty Then Exit Sub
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
            ElseIf strCurrCol = "txtR" & iRuns & "I1T" Then
                InfoSystemServer.SendCommandToAll("\HIT;" & strBIB & ";" & strCurrTime & ";I1")
            ElseIf strCurrCol = "txtR" & iRuns & "I2T" Then
                InfoSystemServer.SendCommandToAll("\HIT;" & strBIB & ";" & strCurrTime & ";I2")
            ElseIf strCurrCol = "txtR" & iRuns & "I3T" Then
                InfoSystemServer.SendCommandToAll("\HIT;" & strBIB & ";" & strCurrTime & ";I3")
            End If
        End If
        ' Recalculation runs whether or not the timing server is online, so local results stay
        ' current offline.
        CalcTiming(drLine, strCurrCol, strBIB, NTS(strCurrTime, 100), True)
        ' SaveTiming always runs on the UI thread.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(Sub()
                                            SaveTiming()
                                        End Sub))
        Else
            SaveTiming()
        End If
    End Sub
    Private Sub dgvFinished_CellLeave(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFinished.CellLeave
        ' Leaving this column ends here before the dirty check, so nothing is committed or saved.
        If dgvFinished.CurrentCell.OwningColumn.Name = "txtStatusR" Then Exit Sub 'Event kommt bei Aufruf der Combobox... 16.11.2014

        If Not dgvFinished.IsCurrentCellDirty Then Exit Sub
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
            ElseIf strCurrCol = "txtR" & iRuns & "I1T" Then
                InfoSystemServer.SendCommandToAll("\HIT;" & strBIB & ";" & strCurrTime & ";I1")
            ElseIf strCurrCol = "txtR" & iRuns & "I2T" Then
                InfoSystemServer.SendCommandToAll("\HIT;" & strBIB & ";" & strCurrTime & ";I2")
            ElseIf strCurrCol = "txtR" & iRuns & "I3T" Then
                InfoSystemServer.SendCommandToAll("\HIT;" & strBIB & ";" & strCurrTime & ";I3")
            End If
        End If

        CalcTiming(drLine, strCurrCol, strBIB, NTS(strCurrTime, 100), True)

        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(Sub()
                                            SaveTiming()
                                        End Sub))
        Else
            SaveTiming()
        End If

    End Sub

End Class
