' Records a time typed for one competitor at a split or at the finish of the current run. It
' derives the matching run or total time and refreshes the diffs and ranks over the competitor
' table. CalcTiming writes the times into the given row, commits it and calls the ranking
' routines. It then compares the total with the reference times held in dFstTime and dFstInt1 to
' dFstInt3, and pushes the result to the live-timing connection and to the info-system clients. A
' finish that equals or beats the reference total replaces those references, so the order of
' finishes decides the diffs that later splits and finishes report.
Imports System.Net.Sockets
Imports System.Xml

Partial Public Class frmTiming
    Inherits Form

    ''' <summary>
    ''' sInpArt names the edited field, built with the current run number iRuns, and a name that
    ''' matches no branch leaves the row untouched. From run 2 on, blnTT says whether sTime is the
    ''' total over all runs so far (True) or the time of this run alone (False). Only rw(0) is read
    ''' and written.
    ''' </summary>
    Private Sub CalcTiming(ByVal rw() As DataRow, ByVal sInpArt As String, ByVal sBIB As String, ByVal sTime As String, Optional blnTT As Boolean = False)

        Dim sDiff As String = ""
        Dim sNumTime As Double
        Dim dNumTime As Double
        Dim dPrevTime1 As Double
        Dim dFstLap As Double

        If sTime = "" Then
            sNumTime = 0
        Else
            ' dFstLap keeps the time as typed. Where a run time is typed from run 2 on, it becomes
            ' the total computed below, so the diffs compare totals with the reference totals.
            sNumTime = clsConvertTime.TTN(sTime, 100)
            dFstLap = sNumTime
            ' The round trip through TTN and TTS stores the time in the format TTS produces,
            ' however it was typed.
            sTime = clsConvertTime.TTS(sNumTime, 100, False)
        End If

        Try
            ' The run field and the total field of split 1 both lead here, so the field name does
            ' not tell which kind of time was typed; from run 2 on, blnTT decides that.
            If sInpArt = "txtR" & iRuns & "I1T" Or sInpArt = "txtT" & iRuns & "I1T" Then

                If iRuns > 1 Then
                    If blnTT = True Then
                        '*** total time - calc diff time
                        sNumTime = clsConvertTime.TTN(sTime, 100)
                        rw(0)("txtT" & iRuns & "I1T") = sTime
                        rw(0)("numT" & iRuns & "I1T") = sNumTime
                        ' Run time is the typed total minus the previous run's final total, e.g. a
                        ' typed total of 100 after a previous total of 60 stores a run split of
                        ' 40. numT of the previous run must hold a number for this sum.
                        sNumTime = sNumTime - rw(0)("numT" & iRuns - 1 & "T")
                        sTime = clsConvertTime.TTS(sNumTime, 100, False)
                        rw(0)("txtR" & iRuns & "I1T") = sTime
                        rw(0)("numR" & iRuns & "I1T") = sNumTime
                    Else
                        '*** diff time - calc total time
                        sNumTime = clsConvertTime.TTN(sTime, 100)
                        rw(0)("txtR" & iRuns & "I1T") = sTime
                        rw(0)("numR" & iRuns & "I1T") = sNumTime
                        ' The reverse case: a typed run split of 40 plus a previous total of 60
                        ' gives a total of 100. That total also becomes dFstLap, so the diff below
                        ' is computed on totals.
                        sNumTime = sNumTime + rw(0)("numT" & iRuns - 1 & "T")
                        dFstLap = sNumTime
                        sTime = clsConvertTime.TTS(sNumTime, 100, False)
                        rw(0)("txtT" & iRuns & "I1T") = sTime
                        rw(0)("numT" & iRuns & "I1T") = sNumTime
                    End If
                Else
                    '*** total time and diff time
                    sNumTime = clsConvertTime.TTN(sTime, 100)
                    ' In run 1 the run split and the total split are the same time.
                    rw(0)("txtR" & iRuns & "I1T") = sTime
                    rw(0)("numR" & iRuns & "I1T") = sNumTime
                    rw(0)("txtT" & iRuns & "I1T") = sTime
                    rw(0)("numT" & iRuns & "I1T") = sNumTime
                End If

                clsGeneral.MainStatusInfo("Intermediate 1: BIB " & sBIB)

                ' The row edit is committed before the ranking routines scan the table.
                rw(0).EndEdit()

                ' Runs the run-split ranking and then the total-split ranking; the rank sent below
                ' is read from numT of this run and split.
                SetDiffRankInt(iRuns, 1)
                SetDiffRankIntTotal(iRuns, 1)

                ' Compares the total at this split with the split total of the current reference
                ' finisher.
                sDiff = SplitDiff(dFstLap, dFstInt1)

                If Not tcpFIS Is Nothing Then
                    ' Each event gets its own section from GetLivetimingSection. The writer is
                    ' closed before SendToFIS(sXmlFile) is called. The time sent is the total at
                    ' the split, not the run split.
                    Dim xwsXmlSection As XmlTextWriter = GetLivetimingSection()

                    With xwsXmlSection
                        .WriteStartElement("raceevent")
                        .WriteStartElement("inter")
                        .WriteAttributeString("i", 1)
                        .WriteAttributeString("bib", sBIB)
                        .WriteElementString("time", rw(0)("txtT" & iRuns & "I1T"))
                        .WriteElementString("diff", sDiff)
                        .WriteElementString("rank", rw(0)("numT" & iRuns & "I1R"))
                        .WriteEndElement()
                        .WriteEndElement()
                        .Close()
                    End With

                    SendToFIS(sXmlFile)
                End If

                ' Field order is bib, total, diff, rank, split tag.
                If bSrvOn = True Then
                    InfoSystemServer.SendCommandToAll("\IT;" & sBIB & ";" & rw(0)("txtT" & iRuns & "I1T") & ";" & sDiff & ";" & rw(0)("numT" & iRuns & "I1R") & ";" & "I1")
                End If

            ElseIf sInpArt = "txtR" & iRuns & "I2T" Or sInpArt = "txtT" & iRuns & "I2T" Then

                ' Splits 2 and 3 repeat the split 1 steps with their own fields, their own
                ' reference (dFstInt2 or dFstInt3) and their own split tag.
                If iRuns > 1 Then
                    If blnTT = True Then
                        '*** total time - calc diff time
                        sNumTime = clsConvertTime.TTN(sTime, 100)
                        rw(0)("txtT" & iRuns & "I2T") = sTime
                        rw(0)("numT" & iRuns & "I2T") = sNumTime
                        sNumTime = sNumTime - rw(0)("numT" & iRuns - 1 & "T")
                        sTime = clsConvertTime.TTS(sNumTime, 100, False)
                        rw(0)("txtR" & iRuns & "I2T") = sTime
                        rw(0)("numR" & iRuns & "I2T") = sNumTime
                    Else
                        '*** diff time - calc total time
                        sNumTime = clsConvertTime.TTN(sTime, 100)
                        rw(0)("txtR" & iRuns & "I2T") = sTime
                        rw(0)("numR" & iRuns & "I2T") = sNumTime
                        sNumTime = sNumTime + rw(0)("numT" & iRuns - 1 & "T")
                        dFstLap = sNumTime
                        sTime = clsConvertTime.TTS(sNumTime, 100, False)
                        rw(0)("txtT" & iRuns & "I2T") = sTime
                        rw(0)("numT" & iRuns & "I2T") = sNumTime
                    End If
                Else
                    '*** total time and diff time
                    sNumTime = clsConvertTime.TTN(sTime, 100)
                    rw(0)("txtR" & iRuns & "I2T") = sTime
                    rw(0)("numR" & iRuns & "I2T") = sNumTime
                    rw(0)("txtT" & iRuns & "I2T") = sTime
                    rw(0)("numT" & iRuns & "I2T") = sNumTime
                End If

                clsGeneral.MainStatusInfo("Intermediate 2: BIB " & sBIB)

                rw(0).EndEdit()

                SetDiffRankInt(iRuns, 2)
                SetDiffRankIntTotal(iRuns, 2)

                sDiff = SplitDiff(dFstLap, dFstInt2)

                If Not tcpFIS Is Nothing Then
                    Dim xwsXmlSection As XmlTextWriter = GetLivetimingSection()

                    With xwsXmlSection
                        .WriteStartElement("raceevent")
                        .WriteStartElement("inter")
                        .WriteAttributeString("i", 2)
                        .WriteAttributeString("bib", sBIB)
                        .WriteElementString("time", rw(0)("txtT" & iRuns & "I2T"))
                        .WriteElementString("diff", sDiff)
                        .WriteElementString("rank", rw(0)("numT" & iRuns & "I2R"))
                        .WriteEndElement()
                        .WriteEndElement()
                        .Close()
                    End With

                    SendToFIS(sXmlFile)
                End If

                If bSrvOn = True Then
                    ' Same info-system message as for split 1, tagged I2.
                    InfoSystemServer.SendCommandToAll("\IT;" & sBIB & ";" & rw(0)("txtT" & iRuns & "I2T") & ";" & sDiff & ";" & rw(0)("numT" & iRuns & "I2R") & ";" & "I2")
                End If

            ElseIf sInpArt = "txtR" & iRuns & "I3T" Or sInpArt = "txtT" & iRuns & "I3T" Then

                If iRuns > 1 Then
                    If blnTT = True Then
                        '*** total time - calc diff time
                        sNumTime = clsConvertTime.TTN(sTime, 100)
                        rw(0)("txtT" & iRuns & "I3T") = sTime
                        rw(0)("numT" & iRuns & "I3T") = sNumTime
                        sNumTime = sNumTime - rw(0)("numT" & iRuns - 1 & "T")
                        sTime = clsConvertTime.TTS(sNumTime, 100, False)
                        rw(0)("txtR" & iRuns & "I3T") = sTime
                        rw(0)("numR" & iRuns & "I3T") = sNumTime
                    Else
                        '*** diff time - calc total time
                        sNumTime = clsConvertTime.TTN(sTime, 100)
                        rw(0)("txtR" & iRuns & "I3T") = sTime
                        rw(0)("numR" & iRuns & "I3T") = sNumTime
                        sNumTime = sNumTime + rw(0)("numT" & iRuns - 1 & "T")
                        dFstLap = sNumTime
                        sTime = clsConvertTime.TTS(sNumTime, 100, False)
                        rw(0)("txtT" & iRuns & "I3T") = sTime
                        rw(0)("numT" & iRuns & "I3T") = sNumTime
                    End If
                Else
                    '*** total time and diff time
                    sNumTime = clsConvertTime.TTN(sTime, 100)
                    rw(0)("txtR" & iRuns & "I3T") = sTime
                    rw(0)("numR" & iRuns & "I3T") = sNumTime
                    rw(0)("txtT" & iRuns & "I3T") = sTime
                    rw(0)("numT" & iRuns & "I3T") = sNumTime
                End If

                clsGeneral.MainStatusInfo("Intermediate 3: BIB " & sBIB)

                rw(0).EndEdit()

                SetDiffRankInt(iRuns, 3)
                SetDiffRankIntTotal(iRuns, 3)

                sDiff = SplitDiff(dFstLap, dFstInt3)

                If Not tcpFIS Is Nothing Then
                    Dim xwsXmlSection As XmlTextWriter = GetLivetimingSection()

                    With xwsXmlSection
                        .WriteStartElement("raceevent")
                        .WriteStartElement("inter")
                        .WriteAttributeString("i", 3)
                        .WriteAttributeString("bib", sBIB)
                        .WriteElementString("time", rw(0)("txtT" & iRuns & "I3T"))
                        .WriteElementString("diff", sDiff)
                        .WriteElementString("rank", rw(0)("numT" & iRuns & "I3R"))
                        .WriteEndElement()
                        .WriteEndElement()
                        .Close()
                    End With

                    SendToFIS(sXmlFile)
                End If

                If bSrvOn = True Then
                    ' Same info-system message, tagged I3.
                    InfoSystemServer.SendCommandToAll("\IT;" & sBIB & ";" & rw(0)("txtT" & iRuns & "I3T") & ";" & sDiff & ";" & rw(0)("numT" & iRuns & "I3R") & ";" & "I3")
                End If

            ElseIf sInpArt = "txtR" & iRuns & "FT" Then
                '*** total time
                rw(0)("txtR" & iRuns & "FT") = sTime
                ' Only the run field leads to the finish branch. sNumTime is the typed time
                ' converted at the top, or 0 when the entry was cleared.
                rw(0)("numR" & iRuns & "FT") = sNumTime

                '*** Status
                If sTime = "" Then
                    '*** laufende Startzeit
                    rw(0)("txtStatus" & iRuns) = "Start" & iRuns
                    ' txtStatusT mirrors the status of the run. SetDiffRankRun ranks only rows
                    ' whose status starts with OK, so clearing the time takes the competitor out
                    ' of the run ranking.
                    rw(0)("txtStatusT") = "Start" & iRuns
                    rw(0)("numR" & iRuns & "Sort") = 1
                Else
                    '*** Laufzeit
                    rw(0)("txtStatus" & iRuns) = "OK" & iRuns
                    rw(0)("txtStatusT") = "OK" & iRuns
                    rw(0)("numR" & iRuns & "Sort") = 1
                End If

                clsGeneral.MainStatusInfo("Run" & iRuns & " finished: BIB " & sBIB)

                rw(0).EndEdit()

                ' Run ranks are set before the totals below are rebuilt.
                SetDiffRankRun(iRuns)
                Select Case iRuns
                    Case 1
                        ' Run 1's total is its own time. Re-entering run 1 also rebuilds any later
                        ' totals, e.g. runs of 50 and 51 give numT2T 101, and a third run of 52
                        ' gives numT3T 153.
                        rw(0)("numT1T") = sNumTime
                        rw(0)("txtT1T") = sTime
                        If IsDBNull(rw(0)("numR2FT")) = False Then
                            dNumTime = sNumTime + rw(0)("numR2FT")
                            sTime = clsConvertTime.TTS(dNumTime, 100, False)
                            rw(0)("numT2T") = dNumTime
                            rw(0)("txtT2T") = sTime

                            If IsDBNull(rw(0)("numR3FT")) = False Then
                                dPrevTime1 = sNumTime + rw(0)("numR2FT") + rw(0)("numR3FT")
                                sDiff = clsConvertTime.TTS(dPrevTime1, 100, False)
                                rw(0)("numT3T") = dPrevTime1
                                rw(0)("txtT3T") = sDiff

                            End If
                        End If
                    Case 2
                        ' Needs run 1's finish time. dFstLap becomes the two-run total so the
                        ' reference comparison below works on totals, and a stored run 3 total is
                        ' rebuilt from the new run 2 time.
                        dNumTime = rw(0)("numR1FT") + sNumTime
                        dFstLap = dNumTime
                        sTime = clsConvertTime.TTS(dNumTime, 100, False)
                        rw(0)("numT2T") = dNumTime
                        rw(0)("txtT2T") = sTime

                        If IsDBNull(rw(0)("numR3FT")) = False Then
                            dPrevTime1 = rw(0)("numR1FT") + sNumTime + rw(0)("numR3FT")
                            sDiff = clsConvertTime.TTS(dPrevTime1, 100, False)
                            rw(0)("numT3T") = dPrevTime1
                            rw(0)("txtT3T") = sDiff
                        End If
                    Case 3
                        ' The three-run total, also taken as dFstLap.
                        dPrevTime1 = rw(0)("numR1FT") + rw(0)("numR2FT") + sNumTime
                        dFstLap = dPrevTime1
                        sDiff = clsConvertTime.TTS(dPrevTime1, 100, False)
                        rw(0)("numT3T") = dPrevTime1
                        rw(0)("txtT3T") = sDiff
                End Select
                rw(0).EndEdit()

                ' The finish message below reads its rank from numT of the current run.
                SetDiffRankTotal()

                ' The first finisher finds dFstTime at 0, so the diff is 0 and that competitor
                ' becomes the reference, with or without a live-timing connection. A later
                ' finisher with an equal or lower total gets a minus diff and becomes the new
                ' reference. Its splits become the new split references, and a missing split
                ' stores 0, which turns off that split's diff.
                If dFstTime = 0 Then
                    dNumTime = 0
                Else
                    ' e.g. a total of 101.5 against a reference of 100.0 gives a diff of 1.5; a
                    ' total of 99.0 gives -1.0 and makes this competitor the reference.
                    dNumTime = dFstLap - dFstTime
                End If
                If dNumTime <= 0 Then
                    '*** first lap
                    dFstTime = rw(0)("numT" & iRuns & "T")
                    If IsDBNull(rw(0)("numT" & iRuns & "I1T")) = True Then
                        dFstInt1 = 0
                    Else
                        dFstInt1 = rw(0)("numT" & iRuns & "I1T")
                    End If
                    If IsDBNull(rw(0)("numT" & iRuns & "I2T")) = True Then
                        dFstInt2 = 0
                    Else
                        dFstInt2 = rw(0)("numT" & iRuns & "I2T")
                    End If
                    If IsDBNull(rw(0)("numT" & iRuns & "I3T")) = True Then
                        dFstInt3 = 0
                    Else
                        dFstInt3 = rw(0)("numT" & iRuns & "I3T")
                    End If
                End If

                If Not tcpFIS Is Nothing Then
                    Dim xwsXmlSection As XmlTextWriter = GetLivetimingSection()

                    With xwsXmlSection
                        .WriteStartElement("raceevent")
                        .WriteStartElement("finish")
                        .WriteAttributeString("bib", sBIB)
                        .WriteElementString("time", rw(0)("txtT" & iRuns & "T"))
                        ' Only a positive diff takes this branch. A diff of 0, as for a new
                        ' reference, goes to the else branch, which writes the absolute value
                        ' after a minus sign.
                        If dNumTime > 0 Then
                            sDiff = clsConvertTime.TTS(dNumTime, 100, False)
                            .WriteElementString("diff", sDiff)
                        Else
                            dNumTime = dNumTime * (-1)
                            sDiff = clsConvertTime.TTS(dNumTime, 100, False)
                            .WriteElementString("diff", "-" & sDiff)
                        End If
                        .WriteElementString("rank", rw(0)("numT" & iRuns & "R"))
                        .WriteEndElement()
                        .WriteEndElement()
                        .Close()
                    End With

                    SendToFIS(sXmlFile)

                End If

            End If

        Catch ex As Exception
            ' Any failure in the steps above is shown in a message box. Row values written before
            ' the failure stay in place.
            MessageBox.Show("CalcTiming:" & vbNewLine & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The diff of a split time to the reference split. A zero reference means no finisher has set
    ''' split references yet, so the diff is 0. A negative diff is written as a minus sign before
    ''' the absolute value.
    ''' </summary>
    Private Function SplitDiff(ByVal dSplit As Double, ByVal dReference As Double) As String
        If dReference = 0 Then Return clsConvertTime.TTS(0, 100, False)
        ' e.g. a split of 61.2 against a reference of 60.0 returns TTS of 1.2; a split of 59.5
        ' returns a minus sign before TTS of 0.5.
        If dSplit >= dReference Then Return clsConvertTime.TTS(dSplit - dReference, 100, False)
        Return "-" & clsConvertTime.TTS(dReference - dSplit, 100, False)
    End Function

    ''' <summary>
    ''' Ranks every competitor in tabCom with a positive run time at split iInt of run iRun. The gap
    ''' to the fastest time is written into both the run diff and the total diff text fields.
    ''' </summary>
    Private Sub SetDiffRankInt(iRun As Integer, iInt As Integer)
        '*** set diff time and rank
        Dim dPrevTime As Double
        Dim dActTime As Double
        Dim dTime As Double
        Dim dNumTime As Double
        Dim iRank As Integer
        Dim iLastRank As Integer
        Dim iRows(-1) As DataRow

        iRank = 1
        iLastRank = 0
        Dim dt As DataTable = ds.Tables("tabCom")
        ' Fastest first. Equal times are ordered by bib descending, which changes only the row
        ' order, since tied times share a rank.
        iRows = dt.Select("numR" & iRun & "I" & iInt & "T IS NOT NULL AND " &
                    "numR" & iRun & "I" & iInt & "T > 0", "numR" & iRun & "I" & iInt & "T, numBIB DESC")
        If iRows.Count = 0 Then
            Return
        End If

        dPrevTime = iRows(0)("numR" & iRun & "I" & iInt & "T")
        dActTime = 0
        ' Ties take the rank of the first tied row and the next distinct time skips ahead, e.g.
        ' 30.0, 30.5, 30.5, 31.0 get ranks 1, 2, 2, 4 and diffs 0, 0.5, 0.5, 1.0. dActTime starts
        ' at 0, which no selected time can equal because only positive times are selected.
        For i = 0 To iRows.GetUpperBound(0)
            dTime = iRows(i)("numR" & iRun & "I" & iInt & "T")
            dNumTime = dTime - dPrevTime
            iRows(i)("txtR" & iRun & "I" & iInt & "D") = clsConvertTime.TTS(dNumTime, 100, False)
            iRows(i)("txtT" & iRun & "I" & iInt & "D") = clsConvertTime.TTS(dNumTime, 100, False)

            If dTime = dActTime Then
                iRows(i)("numR" & iRun & "I" & iInt & "R") = iLastRank
            Else
                iRows(i)("numR" & iRun & "I" & iInt & "R") = iRank
                iLastRank = iRank
            End If
            dActTime = dTime
            iRank = iRank + 1
        Next
    End Sub


    ''' <summary>
    ''' Applies the same ranking to the finish times of run iRun. Only rows whose status starts with
    ''' OK are ranked, and only the run diff field is written.
    ''' </summary>
    Private Sub SetDiffRankRun(ByVal iRun As Integer)
        '*** set diff time and rank running
        Dim dPrevTime As Double
        Dim dActTime As Double
        Dim dTime As Double
        Dim dNumTime As Double
        Dim iRank As Integer
        Dim iLastRank As Integer
        Dim iRows(-1) As DataRow

        iRank = 1
        iLastRank = 0
        Dim dt As DataTable = ds.Tables("tabCom")

        ' Rows with a Start status or any other status are left out and keep the rank and diff
        ' they already had.
        iRows = dt.Select("txtStatus" & iRun & " LIKE 'OK*'", "numR" & iRun & "FT, numBIB DESC")
        If iRows.Count = 0 Then
            Return
        End If

        dPrevTime = iRows(0)("numR" & iRun & "FT")
        dActTime = 0
        For i = 0 To iRows.GetUpperBound(0)
            dTime = iRows(i)("numR" & iRun & "FT")
            dNumTime = dTime - dPrevTime
            iRows(i)("txtR" & iRun & "D") = clsConvertTime.TTS(dNumTime, 100, False)

            If dTime = dActTime Then
                iRows(i)("numR" & iRun & "R") = iLastRank
            Else
                iRows(i)("numR" & iRun & "R") = iRank
                iLastRank = iRank
            End If
            dActTime = dTime
            iRank = iRank + 1
            ' Each row's edit is committed as soon as it is ranked.
            iRows(i).EndEdit()
        Next
    End Sub
End Class
