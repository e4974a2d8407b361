' Computes a start order for the competitors in the tabCom table of the form's dataset: a button
' handler writes a numDrawOrder and a numDrawGrp into each row, then shows and saves the result.
' Rows are taken in blocks, each picked by a DataView filter and sort, and one counter hands out
' consecutive order numbers across the blocks while skipping numbers that rows already held before
' the click. The blocks and their size limits depend on the discipline in My.Settings.strDisc and
' on the ckbECFinale check box. After numbering, the grid is sorted by order number, rows are
' coloured by group, and objDABib writes the table back.
Partial Public Class frmBIBs
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows in the top EC block are always renumbered from 1 and given a group. Most later blocks
    ''' only fill a numDrawOrder or numDrawGrp that is still null, so a second click leaves most
    ''' earlier values in place.
    ''' </summary>
    Private Sub btnPrepareEC_Click(sender As Object, e As EventArgs) Handles btnPrepareEC.Click
        Dim intDrawOrderStruct As Int32
        Dim tabBib As DataTable = ds.Tables("tabCom")
        Dim dvBibs As DataView
        Dim i As Integer
        Dim listOfUsedRandomIntegers As New List(Of Integer)()
        Dim intClasse As Integer
        Dim intNbUsedIntegers As Integer = 0
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        dvBibs = New DataView(tabBib)

        pgbBIBs.Minimum = 0
        ' The bar's range is the full row count, but PerformStep is only called inside the DH, SG
        ' and AC branch.
        pgbBIBs.Maximum = dvBibs.Count
        pgbBIBs.Value = 0
        pgbBIBs.Visible = True

        Dim intNbWC As Int32 = 0
        Dim intNbECPreselect As Int32 = 0
        Dim intNbECECart As Int32 = 0

        'Premieres ranges premier tour: pts EC
        dvBibs.RowFilter = "numPtsECDisc Is Not Null"
        dvBibs.Sort = "numPtsECDisc DESC"

        Dim dvECPts As DataView = New DataView(tabBib)
        Dim intPtsRangs14, intNbPtsRangs14 As Int32
        Dim dblPtsRangs14 As Double
        Dim intNbWCPretenduPreselect As Int32

        ' The EC preselection takes 15 rows, widened so that a tie at the cutoff stays together.
        ' If indexes 14 and 15 hold equal points, the loop counts how many of the top 15 share
        ' that value, and dvECPts counts every row in the table that has it. Example: indexes 12
        ' to 16 all have 500 points, so intNbPtsRangs14 = 3, dvECPts.Count = 5, and the
        ' preselection becomes 15 + 5 - 3 = 17. With 15 rows or fewer, all of them are taken.
        If dvBibs.Count > 15 Then
            If dvBibs.Item(14).Item("numPtsECDisc") = dvBibs.Item(15).Item("numPtsECDisc") Then 'punkte acine < EC face
                intNbPtsRangs14 = 1
                i = 14
                Do While i > 0 AndAlso dvBibs.Item(i).Item("numPtsECDisc") = dvBibs.Item(i - 1).Item("numPtsECDisc")
                    intNbPtsRangs14 += 1
                    i -= 1
                Loop
                dblPtsRangs14 = dvBibs.Item(15).Item("numPtsECDisc")
                dvECPts.RowFilter = "numPtsECDisc = " & dblPtsRangs14
                intNbWCPretenduPreselect = 15 + dvECPts.Count - intNbPtsRangs14
            Else
                intNbWCPretenduPreselect = 15
            End If
        Else
            intNbWCPretenduPreselect = dvBibs.Count
        End If

        ' Clearing the filter lets the next loop see every row, including rows without EC points.
        dvBibs.RowFilter = ""

        'Elimination d'Indices aleatoires
        For i = 0 To dvBibs.Count - 1
            ' Every order number present before this run is remembered, so later blocks that check
            ' this list step over it instead of handing it out twice. Numbers given during this
            ' run are not added to the list.
            If Not IsDBNull(dvBibs.Item(i).Item("numDrawOrder")) Then
                Call listOfUsedRandomIntegers.Add(dvBibs.Item(i).Item("numDrawOrder"))
            End If
        Next i

        ''Selon discipline
        Select Case My.Settings.strDisc
            ' Blocks in order: the EC preselection (group 1), rows with numPtsSpGrp (3), unplaced
            ' rows with numPtsWCSLPos up to 30 (4), the remaining EC-ranked rows up to about order
            ' 30 (5), then every other unplaced row with numPtsAct below 9999.99 (7).
            Case "DH", "SG", "AC"
                'Ranges premier tour: pts EC
                dvBibs.RowFilter = "numPtsECDisc Is Not Null"
                dvBibs.Sort = "numPtsECDisc DESC, numPtsAct ASC"

                ' The first N rows of the sorted view are numbered 1..N and put in group 1 even if
                ' they already had values. numPtsAct ascending decides the order between equal EC
                ' points.
                For i = 0 To intNbWCPretenduPreselect - 1
                    dvBibs.Item(i).BeginEdit()
                    dvBibs.Item(i).Item("numDrawOrder") = i + 1
                    dvBibs.Item(i).Item("numDrawGrp") = 1
                    dvBibs.Item(i).EndEdit()
                    pgbBIBs.PerformStep()
                Next i

                intDrawOrderStruct = intNbWCPretenduPreselect + 1

                'Ranges premier tour: Species
                dvBibs.RowFilter = "numPtsSpGrp Is Not NULL"
                dvBibs.Sort = "numPtsECDisc DESC, numPtsAct ASC"

                ' The counter moves on for every row in this view. A row that was already numbered
                ' in the preselection keeps its number but still uses up one position.
                For i = 0 To dvBibs.Count - 1
                    If IsDBNull(dvBibs.Item(i).Item("numDrawOrder")) Then
                        dvBibs.Item(i).BeginEdit()
                        dvBibs.Item(i).Item("numDrawOrder") = intDrawOrderStruct
                        dvBibs.Item(i).EndEdit()
                    End If
                    intDrawOrderStruct += 1
                    If IsDBNull(dvBibs.Item(i).Item("numDrawGrp")) Then
                        dvBibs.Item(i).Item("numDrawGrp") = 3
                    End If
                    pgbBIBs.PerformStep()
                Next i

                intClasse = intDrawOrderStruct
                'Pumkte start spec
                dvBibs.RowFilter = "numPtsWCSLPos <= 30 AND numDrawGrp IS NUll"
                ' Only rows with no group yet are taken, so competitors placed in the earlier
                ' blocks are left out even when their numPtsWCSLPos is 30 or less.
                dvBibs.Sort = "numPtsECDisc DESC, numPtsWCSLPos ASC"

                For i = 0 To dvBibs.Count - 1
                    If IsDBNull(dvBibs.Item(i).Item("numDrawOrder")) Then
                        dvBibs.Item(i).Item("numDrawOrder") = intDrawOrderStruct
                        dvBibs.Item(i).EndEdit()
                    End If
                    intDrawOrderStruct += 1
                    pgbBIBs.PerformStep()
                Next i

                ' Groups are set in a second pass over the range just handed out because the
                ' previous view filters on numDrawGrp Is NULL. Setting the group inside that loop
                ' would drop the row from the view and shift the indexes of the rows still to
                ' visit. Any row whose number falls in the range and has no group, including one
                ' numbered before this run, gets group 4.
                dvBibs.RowFilter = "numDrawOrder >= " & intClasse & " And numDrawOrder < " & intDrawOrderStruct
                For i = 0 To dvBibs.Count - 1
                    If IsDBNull(dvBibs.Item(i).Item("numDrawGrp")) Then
                        dvBibs.Item(i).BeginEdit()
                        dvBibs.Item(i).Item("numDrawGrp") = 4
                        dvBibs.Item(i).EndEdit()
                    End If
                Next

                'Ranges premier tour: reste
                dvBibs.RowFilter = "numPtsECDisc Is Not Null AND numDrawGrp Is NULL"
                dvBibs.Sort = "numPtsECDisc DESC, numPtsAct ASC"
                intClasse = intDrawOrderStruct

                For i = 0 To dvBibs.Count - 1
                    ' Numbers held before this run are skipped, so the counter can jump ahead
                    ' here.
                    Do While listOfUsedRandomIntegers.Contains(intDrawOrderStruct)
                        intDrawOrderStruct += 1
                    Loop

                    If IsDBNull(dvBibs.Item(i).Item("numDrawOrder")) Then
                        dvBibs.Item(i).Item("numDrawOrder") = intDrawOrderStruct
                        dvBibs.Item(i).EndEdit()
                    End If
                    intDrawOrderStruct += 1

                    ' Once the counter has passed 30, the block stops at the next change of EC
                    ' points, so a tie at the cutoff stays in the block. Example: if the row just
                    ' numbered 30 has 120 points and the next row also has 120, that row is
                    ' numbered 31 and the check repeats on the row after it.
                    If intDrawOrderStruct > 30 Then
                        If i = dvBibs.Count - 1 OrElse dvBibs.Item(i).Item("numPtsECDisc") <> dvBibs.Item(i + 1).Item("numPtsECDisc") Then Exit For
                    End If
                    pgbBIBs.PerformStep()
                Next i

                dvBibs.RowFilter = "numDrawOrder >= " & intClasse & " And numDrawOrder < " & intDrawOrderStruct
                For i = 0 To dvBibs.Count - 1
                    If IsDBNull(dvBibs.Item(i).Item("numDrawGrp")) Then
                        dvBibs.Item(i).BeginEdit()
                        dvBibs.Item(i).Item("numDrawGrp") = 5
                        dvBibs.Item(i).EndEdit()
                    End If
                Next


                'Les abandonnés en bas
                If ckbECFinale.Checked Then 'Si EC celle du jour
                    ' With the box ticked, the remaining rows keep EC order; unticked, they are
                    ' ordered by numPtsAct alone. Rows with a null numPtsAct or a value of 9999.99
                    ' or more are not placed here.
                    dvBibs.RowFilter = "numPtsAct < 9999.99 AND numDrawGrp Is NULL"
                    dvBibs.Sort = "numPtsECDisc DESC, numPtsAct ASC"
                Else 'Si WC
                    dvBibs.RowFilter = "numPtsAct < 9999.99 AND numDrawGrp Is NULL"
                    dvBibs.Sort = "numPtsAct ASC"
                End If

                intClasse = intDrawOrderStruct

                For i = 0 To dvBibs.Count - 1
                    Do While listOfUsedRandomIntegers.Contains(intDrawOrderStruct)
                        intDrawOrderStruct += 1
                    Loop
                    If IsDBNull(dvBibs.Item(i).Item("numDrawOrder")) Then
                        dvBibs.Item(i).Item("numDrawOrder") = intDrawOrderStruct
                        dvBibs.Item(i).EndEdit()
                    Else
                        ' A row that already has a number gets no new one, and this decrement
                        ' cancels the increment below, so the counter does not move for that row.
                        intDrawOrderStruct -= 1
                    End If
                    intDrawOrderStruct += 1
                    pgbBIBs.PerformStep()
                Next i

                dvBibs.RowFilter = "numDrawOrder >= " & intClasse & " And numDrawOrder < " & intDrawOrderStruct
                For i = 0 To dvBibs.Count - 1
                    If IsDBNull(dvBibs.Item(i).Item("numDrawGrp")) Then
                        dvBibs.Item(i).BeginEdit()
                        dvBibs.Item(i).Item("numDrawGrp") = 7
                        dvBibs.Item(i).EndEdit()
                    End If
                Next

            ' Same block sequence as the branch above, but the preselection is split: the top 7,
            ' widened for a tie in the same way, go into group 1, and the rest of the 15-row
            ' preselection into group 2.
            Case "SL", "GS"
                'Ranges premier tour: pts EC
                dvBibs.RowFilter = "numPtsECDisc Is Not Null"
                dvBibs.Sort = "numPtsECDisc DESC, numPtsAct ASC"

                Dim intPtsRangs6, intNbPtsRangs6 As Int32
                Dim dblPtsRangs6 As Double
                Dim dvECPts2 As DataView
                Dim intNbWCPreselect6, intNbWCHorsPreselect6 As Int32

                ' Example of the tie rule: indexes 5 to 8 share 300 points. The loop counts 2
                ' (indexes 5 and 6), dvECPts2 finds 4, and 7 + 4 - 2 = 9 rows go into group 1.
                If dvBibs.Count > 7 Then
                    If dvBibs.Item(6).Item("numPtsECDisc") = dvBibs.Item(7).Item("numPtsECDisc") Then 'punkte acine < EC face
                        intNbPtsRangs6 = 1
                        i = 6
                        Do While i > 0 AndAlso dvBibs.Item(i).Item("numPtsECDisc") = dvBibs.Item(i - 1).Item("numPtsECDisc")
                            intNbPtsRangs6 += 1
                            i -= 1
                        Loop
                        dblPtsRangs6 = dvBibs.Item(7).Item("numPtsECDisc")
                        dvECPts2 = New DataView(tabBib)
                        dvECPts2.RowFilter = "numPtsECDisc = " & dblPtsRangs6
                        intNbWCPreselect6 = 7 + dvECPts2.Count - intNbPtsRangs6
                    Else
                        intNbWCPreselect6 = 7
                    End If
                Else
                    intNbWCPreselect6 = dvBibs.Count
                End If

                For i = 0 To intNbWCPreselect6 - 1
                    dvBibs.Item(i).BeginEdit()
                    dvBibs.Item(i).Item("numDrawOrder") = i + 1
                    dvBibs.Item(i).Item("numDrawGrp") = 1
                    dvBibs.Item(i).EndEdit()
                Next i

                ' Both loops use the same view and order, so these rows continue the 1..N
                ' numbering. When the 7-row block already reaches the end of the preselection,
                ' this loop does not run.
                For i = intNbWCPreselect6 To intNbWCPretenduPreselect - 1
                    dvBibs.Item(i).BeginEdit()
                    dvBibs.Item(i).Item("numDrawOrder") = i + 1
                    dvBibs.Item(i).Item("numDrawGrp") = 2
                    dvBibs.Item(i).EndEdit()
                Next i

                intDrawOrderStruct = intNbWCPretenduPreselect + 1

                'Ranges premier tour: Species
                dvBibs.RowFilter = "numPtsSpGrp Is Not NULL"
                dvBibs.Sort = "numPtsECDisc DESC, numPtsAct ASC"
                ' The number of rows with numPtsSpGrp is kept because it raises the cap of the
                ' unticked group 5 block below.
                intNbECPreselect = dvBibs.Count

                ' Every such row is put into group 3, even one already in group 1 or 2. An
                ' existing order number is kept, and the counter moves on either way.
                For i = 0 To dvBibs.Count - 1
                    If IsDBNull(dvBibs.Item(i).Item("numDrawOrder")) Then
                        dvBibs.Item(i).BeginEdit()
                        dvBibs.Item(i).Item("numDrawOrder") = intDrawOrderStruct
                        dvBibs.Item(i).Item("numDrawGrp") = 3
                        dvBibs.Item(i).EndEdit()
                    Else
                        dvBibs.Item(i).BeginEdit()
                        dvBibs.Item(i).Item("numDrawGrp") = 3
                        dvBibs.Item(i).EndEdit()
                    End If
                    intDrawOrderStruct += 1
                Next i

                intClasse = intDrawOrderStruct
                'Pumkte start spec
                dvBibs.RowFilter = "numPtsWCSLPos <= 30 AND numDrawGrp IS NUll"
                dvBibs.Sort = "numPtsECDisc DESC, numPtsWCSLPos ASC"
                intNbECECart = dvBibs.Count

                For i = 0 To dvBibs.Count - 1
                    If IsDBNull(dvBibs.Item(i).Item("numDrawOrder")) Then
                        dvBibs.Item(i).Item("numDrawOrder") = intDrawOrderStruct
                        dvBibs.Item(i).EndEdit()
                    End If
                    intDrawOrderStruct += 1
                Next i

                dvBibs.RowFilter = "numDrawOrder >= " & intClasse & " And numDrawOrder < " & intDrawOrderStruct
                For i = 0 To dvBibs.Count - 1
                    If IsDBNull(dvBibs.Item(i).Item("numDrawGrp")) Then
                        dvBibs.Item(i).BeginEdit()
                        dvBibs.Item(i).Item("numDrawGrp") = 4
                        dvBibs.Item(i).EndEdit()
                    End If
                Next

                'Ranges premier tour: reste
                If ckbECFinale.Checked Then
                    ' With the box ticked, every remaining row with numPtsAct below 9999.00 goes
                    ' into group 5 in EC order with no size limit, so this path has no group 7
                    ' block.
                    dvBibs.RowFilter = "numPtsAct < 9999.00 AND numDrawGrp Is NULL"
                    dvBibs.Sort = "numPtsECDisc DESC, numPtsAct ASC"

                    intClasse = intDrawOrderStruct
                    For i = 0 To dvBibs.Count - 1
                        Do While listOfUsedRandomIntegers.Contains(intDrawOrderStruct)
                            intDrawOrderStruct += 1
                        Loop
                        If IsDBNull(dvBibs.Item(i).Item("numDrawOrder")) Then
                            dvBibs.Item(i).Item("numDrawOrder") = intDrawOrderStruct
                            dvBibs.Item(i).EndEdit()
                        End If
                        intDrawOrderStruct += 1
                    Next i

                    dvBibs.RowFilter = "numDrawOrder >= " & intClasse & " And numDrawOrder < " & intDrawOrderStruct
                    For i = 0 To dvBibs.Count - 1
                        If IsDBNull(dvBibs.Item(i).Item("numDrawGrp")) Then
                            dvBibs.Item(i).BeginEdit()
                            dvBibs.Item(i).Item("numDrawGrp") = 5
                            dvBibs.Item(i).EndEdit()
                        End If
                    Next

                Else
                    ' Unticked, only rows with EC points are taken for group 5, and the block is
                    ' capped.
                    dvBibs.RowFilter = "numPtsECDisc Is Not NULL AND numDrawGrp Is NULL"
                    dvBibs.Sort = "numPtsECDisc DESC, numPtsAct ASC"
                    intClasse = intDrawOrderStruct
                    For i = 0 To dvBibs.Count - 1
                        Do While listOfUsedRandomIntegers.Contains(intDrawOrderStruct)
                            intDrawOrderStruct += 1
                            ' Skipped numbers are counted so that the cap below moves up by the
                            ' same amount.
                            intNbUsedIntegers += 1
                        Loop
                        If IsDBNull(dvBibs.Item(i).Item("numDrawOrder")) Then
                            dvBibs.Item(i).Item("numDrawOrder") = intDrawOrderStruct
                            dvBibs.Item(i).EndEdit()
                        End If
                        intDrawOrderStruct += 1
                        ' The cap allows about 30 numbers beyond the species block plus the
                        ' skipped ones. Example: 5 rows with numPtsSpGrp and 2 skipped numbers
                        ' stop the loop once the counter passes 37. Unlike the DH branch, a tie at
                        ' the cutoff is not kept together.
                        If intDrawOrderStruct > 30 + intNbECPreselect + intNbUsedIntegers Then
                            Exit For
                        End If
                    Next i

                    dvBibs.RowFilter = "numDrawOrder >= " & intClasse & " And numDrawOrder < " & intDrawOrderStruct
                    For i = 0 To dvBibs.Count - 1
                        If IsDBNull(dvBibs.Item(i).Item("numDrawGrp")) Then
                            dvBibs.Item(i).BeginEdit()
                            dvBibs.Item(i).Item("numDrawGrp") = 5
                            dvBibs.Item(i).EndEdit()
                        End If
                    Next

                    'Les abandonnés en bas
                    dvBibs.RowFilter = "numPtsAct < 9999.00 AND numDrawGrp Is NULL"
                    ' Rows left after group 5 are ordered by numPtsAct alone and go into group 7.
                    dvBibs.Sort = "numPtsAct ASC"
                    intClasse = intDrawOrderStruct

                    For i = 0 To dvBibs.Count - 1
                        Do While listOfUsedRandomIntegers.Contains(intDrawOrderStruct)
                            intDrawOrderStruct += 1
                        Loop
                        If IsDBNull(dvBibs.Item(i).Item("numDrawOrder")) Then
                            dvBibs.Item(i).Item("numDrawOrder") = intDrawOrderStruct
                            dvBibs.Item(i).EndEdit()
                        Else
                            intDrawOrderStruct -= 1
                        End If
                        intDrawOrderStruct += 1
                    Next i

                    dvBibs.RowFilter = "numDrawOrder >= " & intClasse & " And numDrawOrder < " & intDrawOrderStruct

                    For i = 0 To dvBibs.Count - 1
                        If IsDBNull(dvBibs.Item(i).Item("numDrawGrp")) Then
                            dvBibs.Item(i).BeginEdit()
                            dvBibs.Item(i).Item("numDrawGrp") = 7
                            dvBibs.Item(i).EndEdit()
                        End If
                    Next
                End If
        End Select

        ''Les DSQ en bas
        dvBibs.RowFilter = "numPtsAct = 9999.99"

        ' Rows whose numPtsAct is exactly 9999.99 are numbered last with the same skip rule, in
        ' the sort left over from the branch above. They get group 8 only when they are newly
        ' numbered and still have no group. For a discipline outside both Case lists, no block has
        ' run and the counter is still 0 here.
        For i = 0 To dvBibs.Count - 1
            Do While listOfUsedRandomIntegers.Contains(intDrawOrderStruct)
                intDrawOrderStruct += 1
            Loop
            If IsDBNull(dvBibs.Item(i).Item("numDrawOrder")) Then
                dvBibs.Item(i).BeginEdit()
                dvBibs.Item(i).Item("numDrawOrder") = intDrawOrderStruct
                If IsDBNull(dvBibs.Item(i).Item("numDrawGrp")) Then dvBibs.Item(i).Item("numDrawGrp") = 8
                dvBibs.Item(i).EndEdit()
            Else
                intDrawOrderStruct -= 1
            End If
            intDrawOrderStruct += 1
        Next i

        With dgvBIBs
            ' Rows are sorted by order number, then each is coloured from the value in its column
            ' at index 3, which is read as the group. A null value leaves the default colour.
            .Sort(dgvBIBs.Columns("numDrawOrder"), System.ComponentModel.ListSortDirection.Ascending)
            For i = 0 To dgvBIBs.RowCount - 1
                If IsDBNull(dgvBIBs.Item(3, i).Value) Then
                ElseIf dgvBIBs.Item(3, i).Value = 1 Then
                    .Rows(i).DefaultCellStyle.BackColor = Color.IndianRed
                ElseIf dgvBIBs.Item(3, i).Value = 2 Then
                    .Rows(i).DefaultCellStyle.BackColor = Color.LightGreen
                ElseIf dgvBIBs.Item(3, i).Value = 5 Then
                    .Rows(i).DefaultCellStyle.BackColor = Color.Yellow
                ElseIf dgvBIBs.Item(3, i).Value = 3 Then
                    .Rows(i).DefaultCellStyle.BackColor = Color.LightSalmon
                ElseIf dgvBIBs.Item(3, i).Value = 4 Then
                    .Rows(i).DefaultCellStyle.BackColor = Color.LightSeaGreen
                ElseIf dgvBIBs.Item(3, i).Value = 6 Then
                    .Rows(i).DefaultCellStyle.BackColor = Color.Orange
                ElseIf dgvBIBs.Item(3, i).Value = 7 Then
                    .Rows(i).DefaultCellStyle.BackColor = Color.YellowGreen
                ElseIf dgvBIBs.Item(3, i).Value = 8 Then
                    .Rows(i).DefaultCellStyle.BackColor = Color.LightGray
                End If
            Next i
        End With
        ' The data adapter writes the new order numbers and groups back to its data source.
        objDABib.Update(tabBib)
        pgbBIBs.Value = 0
        pgbBIBs.Visible = False
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub
End Class
