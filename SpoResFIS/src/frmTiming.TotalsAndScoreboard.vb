' Computes each competitor's gap to the leader and rank, for run totals and for intermediate
' times, and writes both back into the rows of the tabCom table in ds. It also sends three
' competitors of the current run to the scoreboard on frmMain.spSB. The ranks are competition
' ranks: tied times share the rank of the first row in the tie, and the next different time takes
' its position, so 1, 2, 2, 4. SetScoreboard orders rows by the rank columns that SetDiffRankTotal
' fills. Lines from the timing device arrive through timyUsb_LineReceived and go to ProcessPort.
Imports System.IO.Ports

Partial Public Class frmTiming
    Inherits Form


    ''' <summary>
    ''' Runs the same pass once for each run total. Only rows whose status starts with OK take part,
    ''' ordered by total time and, on equal times, by higher BIB first, so tied rows come out in a
    ''' fixed order. Each row gets its gap to the fastest as text and a rank, and EndEdit commits
    ''' each edited row.
    ''' </summary>
    Private Sub SetDiffRankTotal()

        Dim TmpStr As String = ""
        ' ntmpTLast holds the leader's time, ntmpDiff holds the previous row's time for spotting
        ' ties, and dTmp holds the gap to the leader.
        Dim ntmpDiff, ntmpT, ntmpTLast, rTmp, dTmp As Single
        ' rank is the 1-based position in the sorted list; joint keeps the rank given to the first
        ' row of the current tie group.
        Dim rank As Integer = 1
        Dim joint As Integer = 0

        With ds.Tables("tabCom")
            ' total T1
            Dim rows() As DataRow = .Select("txtStatus1 LIKE 'OK*'", "numT1T, numBIB DESC")
            If rows.Count > 0 Then
                ' The first sorted row is the fastest, so its time is the reference for every gap
                ' and its own gap is zero.
                ntmpTLast = rows(0)("numT1T")
                ntmpDiff = 0
                For iCnt As Integer = 0 To rows.GetUpperBound(0)
                    ntmpT = rows(iCnt)("numT1T")
                    ' Example: with totals 60.00, 61.50, 61.50 and 62.00 the gaps are 0, 1.50,
                    ' 1.50 and 2.00, formatted as text by clsConvertTime.TTS.
                    dTmp = ntmpT - ntmpTLast
                    rows(iCnt)("txtT1D") = clsConvertTime.TTS(dTmp, 100, False)
                    ' A time equal to the previous row's reuses joint, so the example ranks 1, 2,
                    ' 2, 4: the third row takes joint 2, while rank has already moved on.
                    If ntmpT = ntmpDiff Then
                        rows(iCnt)("numT1R") = joint
                    Else
                        rows(iCnt)("numT1R") = rank
                        joint = rank
                    End If
                    ntmpDiff = ntmpT
                    ' rank advances on every row, tied or not, which leaves the gap in the ranks
                    ' after a tie.
                    rank += 1

                    rows(iCnt).EndEdit()

                Next
            End If
            ' total T2
            rank = 1
            ' The counters are reset so run 2 ranks from 1 on its own, repeating the run-1 pass on
            ' the T2 columns.
            joint = 0
            rows = .Select("txtStatus2 Like 'OK*'", "numT2T, numBIB DESC")
            If rows.Count > 0 Then
                ntmpTLast = rows(0)("numT2T")
                ntmpDiff = 0
                For iCnt As Integer = 0 To rows.GetUpperBound(0)
                    ntmpT = rows(iCnt)("numT2T")
                    dTmp = ntmpT - ntmpTLast
                    rows(iCnt)("txtT2D") = clsConvertTime.TTS(dTmp, 100, False)
                    If ntmpT = ntmpDiff Then
                        rows(iCnt)("numT2R") = joint
                    Else
                        rows(iCnt)("numT2R") = rank
                        joint = rank
                    End If
                    ntmpDiff = ntmpT
                    rank += 1

                    rows(iCnt).EndEdit()

                Next
            End If
            ' total T3
            rank = 1
            joint = 0
            ' Run 3 repeats the same pass on the T3 columns.
            rows = .Select("txtStatus3 LIKE 'OK*'", "numT3T, numBIB DESC")
            If rows.Count > 0 Then
                ntmpTLast = rows(0)("numT3T")
                ntmpDiff = 0
                For iCnt As Integer = 0 To rows.GetUpperBound(0)
                    ntmpT = rows(iCnt)("numT3T")
                    dTmp = ntmpT - ntmpTLast
                    rows(iCnt)("txtT3D") = clsConvertTime.TTS(dTmp, 100, False)
                    If ntmpT = ntmpDiff Then
                        rows(iCnt)("numT3R") = joint
                    Else
                        rows(iCnt)("numT3R") = rank
                        joint = rank
                    End If
                    ntmpDiff = ntmpT
                    rank += 1

                    rows(iCnt).EndEdit()
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Applies the same gap and rank logic to one intermediate. Column names are built from the run
    ''' and intermediate numbers, so iRun 2 and iInt 1 read numT2I1T and write txtT2I1D and
    ''' numT2I1R. Rows are not committed with EndEdit here.
    ''' </summary>
    Private Sub SetDiffRankIntTotal(ByVal iRun As Integer, iInt As Integer)

        Dim diffTime, diffTLast, recTime, diffTime2 As Double
        Dim rank As Integer = 1
        Dim joint As Integer = 0

        With ds.Tables("tabCom")
            ' Only rows with a stored intermediate time and a positive value in the matching
            ' numR…T column take part, sorted by that time with higher BIB first on ties.
            Dim rows() As DataRow = .Select("numT" & CStr(iRun) & "I" & CStr(iInt) & "T IS NOT NULL AND numR" & CStr(iRun) & "I" & CStr(iInt) & "T > 0", "numT" & CStr(iRun) & "I" & CStr(iInt) & "T, numBIB DESC")
            If rows.Count = 0 Then
                ' With no qualifying rows there is nothing to rank, and existing gap text and
                ' ranks stay as they are.
                Exit Sub
            Else
                diffTLast = rows(0)("numT" & CStr(iRun) & "I" & CStr(iInt) & "T")
            End If
            diffTime = 0
            For iCnt As Integer = 0 To rows.GetUpperBound(0)
                recTime = rows(iCnt)("numT" & CStr(iRun) & "I" & CStr(iInt) & "T")
                diffTime2 = recTime - diffTLast
                ' A negative gap is shown as its absolute value after a "- " prefix, so a gap of
                ' -0.80 reads as "- " followed by the TTS text for 0.80.
                If diffTime2 >= 0 Then
                    rows(iCnt)("txtT" & CStr(iRun) & "I" & CStr(iInt) & "D") = clsConvertTime.TTS(diffTime2, 100, False)
                Else
                    diffTime2 *= -1
                    rows(iCnt)("txtT" & CStr(iRun) & "I" & CStr(iInt) & "D") = "- " & clsConvertTime.TTS(diffTime2, 100, False)
                End If
                ' As in SetDiffRankTotal, tied rows share the first tied row's rank.
                If recTime = diffTime Then
                    rows(iCnt)("numT" & CStr(iRun) & "I" & CStr(iInt) & "R") = joint
                Else
                    rows(iCnt)("numT" & CStr(iRun) & "I" & CStr(iInt) & "R") = rank
                    joint = rank
                End If
                diffTime = recTime
                rank += 1
            Next
        End With


    End Sub

    ''' <summary>
    ''' Shows three competitors of the run in My.Settings.intRun. It picks their CompID values from
    ''' the OK rows ordered by stored rank, reads those rows again, and writes six labelled lines, A
    ''' to F, two per competitor. iRnk is the index of the last of the three in the ranked list.
    ''' </summary>
    Private Sub SetScoreboard(ByVal iRnk As Integer)

        Dim tmp1 As Long
        Dim tmp2 As Long
        Dim tmp3 As Long
        Dim AllRows() As DataRow
        Dim TmpBIB As String = ""
        Dim TmpTIME As String = ""
        Dim tmpUMR As String = ""

        With ds.Tables("tabCom")

            AllRows = .Select("txtStatus" & CStr(My.Settings.intRun) & " LIKE 'OK*'", "numT" & CStr(My.Settings.intRun) & "R, numBIB DESC")
            Dim iIcp As Integer = AllRows.Count

            ' set to start at first competitor when rank is not defined
            If iRnk >= iIcp Then
                ' An index at or past the end of the list sends the window back to the top. With
                ' 10 OK rows and iRnk 10, iRnk becomes 2, so rows 0, 1 and 2 are shown; the form
                ' field iCountSB is set to the same value.
                iCountSB = 2
                iRnk = 2
            End If

            ' With fewer than three rows an index falls out of range, and the empty Catch swallows
            ' the error, so any ID not yet assigned stays 0.
            Try
                ' TOP shows the first three ranked rows; CUR and SCR both show the three rows
                ' ending at index iRnk.
                Select Case My.Settings.strSBMode
                    Case "TOP"
                        tmp1 = AllRows(0)("CompID")
                        tmp2 = AllRows(1)("CompID")
                        tmp3 = AllRows(2)("CompID")
                    Case "CUR"
                        tmp1 = AllRows(iRnk - 2)("CompID")
                        tmp2 = AllRows(iRnk - 1)("CompID")
                        tmp3 = AllRows(iRnk)("CompID")
                    Case "SCR"
                        tmp1 = AllRows(iRnk - 2)("CompID")
                        tmp2 = AllRows(iRnk - 1)("CompID")
                        tmp3 = AllRows(iRnk)("CompID")
                End Select
            Catch
            End Try


            Select Case My.Settings.intRun
                Case 1
                    ' Only the chosen competitors are selected again, by CompID and ordered by
                    ' rank, so the loop sees at most three rows.
                    AllRows = .Select("CompID = " & CStr(tmp1) & " Or CompID =" & CStr(tmp2) & " Or CompID = " & CStr(tmp3), "numT1R, numBIB DESC")
                    For icp As Integer = 0 To AllRows.GetUpperBound(0)
                        ' The BIB is fitted into four characters: 7 becomes three spaces and 7, 45
                        ' becomes two spaces and 45, 123 becomes "1 23", and longer BIBs are left
                        ' blank.
                        If Len(CStr(AllRows(icp)("numBIB"))) > 3 Then
                            TmpBIB = "    "
                        ElseIf Len(CStr(AllRows(icp)("numBIB"))) > 2 Then
                            TmpBIB = Strings.Left(CStr(AllRows(icp)("numBIB")), 1) & " " & Strings.Right(CStr(AllRows(icp)("numBIB")), 2)
                        ElseIf Len(CStr(AllRows(icp)("numBIB"))) > 1 Then
                            TmpBIB = "  " & AllRows(icp)("numBIB")
                        Else
                            TmpBIB = "   " & AllRows(icp)("numBIB")
                        End If
                        ' The rank padded to 13, two spaces and the four-character BIB make 19
                        ' characters. That matches the time padded to 19 and the blank lines, so
                        ' every line is one letter plus 19 characters.
                        tmpUMR = CStr(AllRows(icp)("numT1R")).PadLeft(13, " "c)
                        TmpTIME = AllRows(icp)("txtT1T").padleft(19, " "c)
                        ' Each line ends with a carriage return. A and B carry the row matching
                        ' the first ID, C and D the second, and E and F the third.
                        With frmMain.spSB
                            Select Case AllRows(icp)("CompID")
                                Case tmp1
                                    ' When only one row was selected, C to F are written as blank
                                    ' lines, clearing the lower four lines of the board.
                                    If AllRows.GetUpperBound(0) = 0 Then
                                        .Write("A" & tmpUMR & "  " & TmpBIB & vbCr)
                                        .Write("B" & TmpTIME & vbCr)
                                        .Write("C                   " & vbCr)
                                        .Write("D                   " & vbCr)
                                        .Write("E                   " & vbCr)
                                        .Write("F                   " & vbCr)
                                    Else
                                        .Write("A" & tmpUMR & "  " & TmpBIB & vbCr)
                                        .Write("B" & TmpTIME & vbCr)
                                    End If
                                Case tmp2
                                    ' When two rows were selected, E and F are blanked the same
                                    ' way.
                                    If AllRows.GetUpperBound(0) = 1 Then
                                        .Write("C" & tmpUMR & "  " & TmpBIB & vbCr)
                                        .Write("D" & TmpTIME & vbCr)
                                        .Write("E                   " & vbCr)
                                        .Write("F                   " & vbCr)
                                    Else
                                        .Write("C" & tmpUMR & "  " & TmpBIB & vbCr)
                                        .Write("D" & TmpTIME & vbCr)
                                    End If
                                Case tmp3
                                    .Write("E" & tmpUMR & "  " & TmpBIB & vbCr)
                                    .Write("F" & TmpTIME & vbCr)
                            End Select
                        End With
                    Next
                Case 2
                    ' Run 2 repeats the run-1 output using the T2 rank and time columns.
                    AllRows = .Select("CompID = " & CStr(tmp1) & " Or CompID =" & CStr(tmp2) & " Or CompID = " & CStr(tmp3), "numT2R, numBIB DESC")
                    For icp As Integer = 0 To AllRows.GetUpperBound(0)
                        If Len(CStr(AllRows(icp)("numBIB"))) > 3 Then
                            TmpBIB = "    "
                        ElseIf Len(CStr(AllRows(icp)("numBIB"))) > 2 Then
                            TmpBIB = Strings.Left(CStr(AllRows(icp)("numBIB")), 1) & " " & Strings.Right(CStr(AllRows(icp)("numBIB")), 2)
                        ElseIf Len(CStr(AllRows(icp)("numBIB"))) > 1 Then
                            TmpBIB = "  " & AllRows(icp)("numBIB")
                        Else
                            TmpBIB = "   " & AllRows(icp)("numBIB")
                        End If
                        tmpUMR = CStr(AllRows(icp)("numT2R")).PadLeft(13, " "c)
                        TmpTIME = AllRows(icp)("txtT2T").padleft(19, " "c)
                        With frmMain.spSB
                            Select Case AllRows(icp)("CompID")
                                Case tmp1
                                    If AllRows.GetUpperBound(0) = 0 Then
                                        .Write("A" & tmpUMR & "  " & TmpBIB & vbCr)
                                        .Write("B" & TmpTIME & vbCr)
                                        .Write("C                   " & vbCr)
                                        .Write("D                   " & vbCr)
                                        .Write("E                   " & vbCr)
                                        .Write("F                   " & vbCr)
                                    Else
                                        .Write("A" & tmpUMR & "  " & TmpBIB & vbCr)
                                        .Write("B" & TmpTIME & vbCr)
                                    End If
                                Case tmp2
                                    If AllRows.GetUpperBound(0) = 1 Then
                                        .Write("C" & tmpUMR & "  " & TmpBIB & vbCr)
                                        .Write("D" & TmpTIME & vbCr)
                                        .Write("E                   " & vbCr)
                                        .Write("F                   " & vbCr)
                                    Else
                                        .Write("C" & tmpUMR & "  " & TmpBIB & vbCr)
                                        .Write("D" & TmpTIME & vbCr)
                                    End If
                                Case tmp3
                                    .Write("E" & tmpUMR & "  " & TmpBIB & vbCr)
                                    .Write("F" & TmpTIME & vbCr)
                            End Select
                        End With
                    Next
                Case 3
            End Select

        End With

    End Sub

    ''' <summary>
    ''' Passes the Data of each received line on to ProcessPort, tagged "u" as its source.
    ''' </summary>
    Private Sub timyUsb_LineReceived(ByVal sender As Object, ByVal e As Alge.DataReceivedEventArgs)

        ProcessPort(e.Data, "u")

    End Sub

End Class
