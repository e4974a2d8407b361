' Handles one text record read from a timing port and branches on its content. A first character
' of s, c, n or ? marks a command from a bib box, and port "2" ignores those. Any other record is
' read by position: the bib in characters 2–5, a channel code in 7–8 and time text in 11–21. Each
' branch finds the bib's rows in the "tabCom" table and writes run-specific columns whose names
' are built from iRuns and per-port settings, then commits them with EndEdit. A branch may also
' broadcast to InfoSystemServer clients, send XML to FIS, drive the scoreboard or call SaveTiming.
' Any exception ends the call silently through the outer Catch, so a malformed record is simply
' dropped.
Imports System.Xml

Partial Public Class frmTiming
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' sPort is compared as the text "1" or "2" to pick the release-time setting, and through Val
    ''' when blocking box commands, so "2" counts as port 2 in both places.
    ''' </summary>
    Private Sub ProcessPort(ByVal sInput As String, ByVal sPort As String)
        Try

            ' Only the c2–c9 intermediate branches pass this flag on to CalcTiming; a port other
            ' than 1 or 2 leaves it False.
            Dim blnEnterReleaseTime As Boolean = False
            Dim strBoxType As String = ""
            Dim strBIB As String = ""
            Dim strTime As String = ""
            Dim strChannel As String = ""
            ' Despite its prefix this is a Double, and only the C0 branch uses it, to hold the
            ' converted start time.
            Dim sngPreTime As Double = 0
            ' Every branch reads and writes competitor rows in this table, and most filter it by
            ' numBIB.
            Dim ODoc As DataTable = ds.Tables("tabCom")

            If sPort = "1" Then
                blnEnterReleaseTime = My.Settings.blnPort1TT
            End If
            If sPort = "2" Then
                blnEnterReleaseTime = My.Settings.blnPort2TT
            End If

            ' Dispatch is on the first character only. For "s0042…", Mid(sInput, 2, 4) gives
            ' "0042" and trimming zeros leaves "42"; "s0000" leaves "", which the s branch later
            ' ignores.
            If Strings.Left(sInput, 1) = "s" Then

                ' Box commands arriving on port 2 are dropped before any state is touched.
                If Val(sPort) = 2 Then Exit Sub
                strBoxType = "s"
                strBIB = Mid(sInput, 2, 4)
                strBIB = strBIB.TrimStart(New Char() {"0"c})

            ElseIf Strings.Left(sInput, 1) = "c" Then

                If Val(sPort) = 2 Then Exit Sub
                strBoxType = "c"
                strBIB = Mid(sInput, 2, 4)
                strBIB = strBIB.TrimStart(New Char() {"0"c})

            ElseIf Strings.Left(sInput, 1) = "n" Then

                If Val(sPort) = 2 Then Exit Sub
                strBoxType = "n"
                strBIB = Mid(sInput, 2, 4)
                strBIB = strBIB.TrimStart(New Char() {"0"c})

            ElseIf Strings.Left(sInput, 1) = "?" Then

                ' A "?" record carries no bib and is ignored further down.
                If Val(sPort) = 2 Then Exit Sub
                strBoxType = "?"

            Else
                ' Timing records use 1-based Mid positions: code in 7–8, bib in 2–5, time text in
                ' 11–21. Codes are case-sensitive: "C0", "C1", "RT" and "MT" in upper case, "c2"
                ' to "c9" in lower case. Any other code matches no branch and the record has no
                ' effect.
                strBoxType = Mid(sInput, 7, 2)
                strBIB = Mid(sInput, 2, 4)
                strBIB = strBIB.TrimStart(New Char() {"0"c})
                strChannel = Mid(sInput, 11, 11)

            End If


            ' ========================================================================================================
            ' =========================== BIB Code entry from external reader ========================================
            If strBoxType = "n" And strBIB <> "" Then
                ' A bib typed on the external reader is only forwarded to info clients as
                ' "\Curr;bib" when the server is on; no row is changed.
                If bSrvOn Then InfoSystemServer.SendCommandToAll("\Curr;" & strBIB)
                Exit Sub
            ElseIf strBoxType = "?" Then
                Exit Sub
            ElseIf strBoxType = "s" Then
                If strBIB = "" Then
                    Exit Sub
                Else ' Next Start selected
                    ' CInt throws on a non-numeric bib, which the outer Catch absorbs. A
                    ' next-start selection is only accepted while the bib's status for the current
                    ' run still starts with "PRE".
                    Dim ODR As DataRow() = ODoc.Select("numBIB = " & CInt(strBIB))
                    If Not ODR(0).Item("txtStatus" & iRuns) Like "PRE*" Then
                        Exit Sub
                    End If
                    Try
                        ' Marks the selected bib yellow in the start list by comparing column 1
                        ' with the trimmed bib text, and resets any other yellow row so only one
                        ' row stays marked.
                        With dgvStartlist
                            For i As Integer = 0 To .RowCount - 1
                                If .Rows(i).Cells(1).Value = strBIB Then
                                    .Rows(i).DefaultCellStyle.BackColor = Color.Yellow
                                Else
                                    If .Rows(i).DefaultCellStyle.BackColor = Color.Yellow Then
                                        .Rows(i).DefaultCellStyle.BackColor = .RowsDefaultCellStyle.BackColor
                                    End If
                                End If
                            Next
                        End With
                        ' Info clients are told which bib is staged next as "\Stage;bib".
                        If bSrvOn Then InfoSystemServer.SendCommandToAll("\Stage;" & strBIB)

                        ' FIS is only fed when a FIS connection object exists. A raceevent element
                        ' with a nested nextstart element carrying the bib is written, and the
                        ' writer is closed before SendToFIS(sXmlFile) is called.
                        If Not tcpFIS Is Nothing Then
                            Dim xwl As XmlTextWriter = GetLivetimingSection()
                            With xwl
                                .WriteStartElement("raceevent")
                                .WriteStartElement("nextstart")
                                .WriteAttributeString("bib", strBIB)
                                .WriteEndElement()
                                .WriteEndElement()
                                .Close()
                            End With
                            SendToFIS(sXmlFile)
                        End If
                    Catch ex As Exception
                    End Try
                End If
            ElseIf strBoxType = "c" Then
                ' Clear bib from start or finish
                Try
                    ' Clear commands look up every row for the bib regardless of run start; an
                    ' unknown bib ends the call with no broadcast.
                    Dim ODR As DataRow() = ODoc.Select("numBIB = " & CInt(strBIB))
                    If ODR.Count = 0 Then
                        Exit Sub
                    End If
                    ' If any row for the bib is disqualified in the current run, nothing is
                    ' cleared and only the status label is updated.
                    For Each r As DataRow In ODR
                        Dim txtTmp As String = r.Item("txtStatus" & iRuns)
                        If txtTmp Like "DSQ*" Then
                            frmMain.lblStatusInfo.Text = "[RT]: BIB " & strBIB & " is eliminated!"
                            Exit Sub
                        End If
                    Next
                    ' == Clear START ==
                    If Mid(sInput, 7, 2) = "C0" Then
                        ' Positions 7–8 of the clear record pick what to clear. "C0" undoes a
                        ' start: the run status goes back to "PRE" plus the run number, both start
                        ' time-of-day columns are emptied, and the overall status returns to
                        ' "PRE".
                        ODR(0).Item("txtStatus" & iRuns) = "PRE" & iRuns
                        ODR(0).Item("txtR" & iRuns & "SToD") = ""
                        ODR(0).Item("numR" & iRuns & "SToD") = DBNull.Value
                        ODR(0).Item("txtStatusT") = "PRE"
                        Try
                            With dgvStartlist
                                For i As Integer = 0 To .RowCount - 1
                                    If .Rows(i).Cells(1).Value = strBIB Then
                                        .Rows(i).DefaultCellStyle.BackColor = Color.Yellow
                                    Else
                                        If .Rows(i).DefaultCellStyle.BackColor = Color.Yellow Then
                                            .Rows(i).DefaultCellStyle.BackColor = .RowsDefaultCellStyle.BackColor
                                        End If
                                    End If
                                Next
                            End With
                        Catch ex As Exception
                        End Try
                        ' Commits the edits made to the first matching row only.
                        ODR(0).EndEdit()

                    ElseIf Mid(sInput, 7, 2) = "C1" Then
                        ' == Clear FINISH ==

                        ODR(0).Item("txtR" & iRuns & "I1ToD") = ""
                        ' "C1" undoes a finish. The same four kinds of columns (time of day,
                        ' numeric time, time text, diff text, plus the rank number) are cleared
                        ' for intermediates I1, I2 and I3 in turn, then the finish and run result
                        ' columns.
                        ODR(0).Item("numR" & iRuns & "I1T") = DBNull.Value
                        ODR(0).Item("txtR" & iRuns & "I1T") = ""
                        ODR(0).Item("txtR" & iRuns & "I1D") = ""
                        ODR(0).Item("numR" & iRuns & "I1R") = DBNull.Value

                        ODR(0).Item("txtR" & iRuns & "I2ToD") = ""
                        ODR(0).Item("numR" & iRuns & "I2T") = DBNull.Value
                        ODR(0).Item("txtR" & iRuns & "I2T") = ""
                        ODR(0).Item("txtR" & iRuns & "I2D") = ""
                        ODR(0).Item("numR" & iRuns & "I2R") = DBNull.Value

                        ODR(0).Item("txtR" & iRuns & "I3ToD") = ""
                        ODR(0).Item("numR" & iRuns & "I3T") = DBNull.Value
                        ODR(0).Item("txtR" & iRuns & "I3T") = ""
                        ODR(0).Item("txtR" & iRuns & "I3D") = ""
                        ODR(0).Item("numR" & iRuns & "I3R") = DBNull.Value

                        ODR(0).Item("txtR" & iRuns & "FToD") = ""
                        ODR(0).Item("numR" & iRuns & "FT") = DBNull.Value
                        ODR(0).Item("txtR" & iRuns & "FT") = ""

                        ODR(0).Item("txtR" & iRuns & "D") = ""
                        ODR(0).Item("numR" & iRuns & "R") = DBNull.Value

                        ' The run sort key is reset to 0 rather than DBNull.
                        ODR(0).Item("numR" & iRuns & "Sort") = 0

                        ' Status goes back to "START" plus the run number and the total-time
                        ' columns are emptied, so the bib counts as on course again and can take a
                        ' new finish.
                        ODR(0).Item("txtStatus" & iRuns) = "START" & iRuns
                        ODR(0).Item("numT" & iRuns & "T") = DBNull.Value
                        ODR(0).Item("txtT" & iRuns & "T") = ""
                        ODR(0).Item("txtT" & iRuns & "D") = ""
                        ODR(0).Item("numT" & iRuns & "R") = DBNull.Value
                        ODR(0).Item("txtStatusT") = "START"
                        ODR(0).Item("txtStatusR") = ""
                        ODR(0).EndEdit()
                    End If
                    ' "\Clear;bib" is broadcast for every clear record that found a
                    ' non-disqualified bib, including one whose code is neither C0 nor C1.
                    If bSrvOn Then InfoSystemServer.SendCommandToAll("\Clear;" & strBIB)
                Catch ex As Exception
                End Try
            ElseIf strBoxType = "C0" Then
                ' Start time stamp
                If My.Settings("strT" & sPort & "C0") = "" Then Exit Sub
                ' A port whose C0 setting is empty ignores start impulses. The first 11 characters
                ' of the time text are converted with clsConvertTime.TTN, with 100 passed as its
                ' second argument.
                sngPreTime = clsConvertTime.TTN(Strings.Left(strChannel, 11), 100)
                Try
                    ' The extra numR<run>N IS NOT NULL condition limits the match to bibs entered
                    ' for the current run. For iRuns = 2 and bib 42 the filter reads "numBIB = 42
                    ' AND numR2N IS NOT NULL".
                    Dim ODR As DataRow() = ODoc.Select("numBIB = " & CInt(strBIB) & " AND numR" & iRuns & "N IS NOT NULL")
                    If ODR.Count = 0 Then
                        frmMain.lblStatusInfo.Text = "[C0]: BIB " & strBIB & " not on start " & iRuns & " run"
                        Exit Sub
                    End If
                    ' Keeps both the raw time text and its converted number, then marks the bib as
                    ' started in this run.
                    ODR(0).Item("txtR" & iRuns & "SToD") = strChannel
                    ODR(0).Item("numR" & iRuns & "SToD") = sngPreTime
                    ODR(0).Item("txtStatus" & iRuns) = "START" & iRuns
                    ODR(0).EndEdit()
                    ' Info clients get "\Start;bib" after the row has been committed.
                    If bSrvOn Then InfoSystemServer.SendCommandToAll("\Start;" & strBIB)

                    ' The start is reported to FIS as a raceevent element with a nested start
                    ' element carrying the bib, using the same write, close and send order as next
                    ' start.
                    If Not tcpFIS Is Nothing Then
                        Dim xwl As XmlTextWriter = GetLivetimingSection()
                        With xwl
                            .WriteStartElement("raceevent")
                            .WriteStartElement("start")
                            .WriteAttributeString("bib", strBIB)
                            .WriteEndElement()
                            .WriteEndElement()
                            .Close()
                        End With
                        SendToFIS(sXmlFile)
                    End If
                Catch ex As Exception
                End Try
            ElseIf strBoxType = "C1" Then
                ' Finish time of day
                If My.Settings("strT" & sPort & "C1") = "" Then Exit Sub
                ' Finish time of day is only stored as text; no time is calculated and nothing is
                ' broadcast or saved.
                Try
                    Dim ODR As DataRow() = ODoc.Select("numBIB = " & CInt(strBIB) & " AND numR" & iRuns & "N IS NOT NULL")
                    If ODR.Count = 0 Then
                        frmMain.lblStatusInfo.Text = "[C1]: BIB " & strBIB & " not on start " & iRuns & " run"
                        Exit Sub
                    End If
                    ODR(0).Item("txtR" & iRuns & "FToD") = strChannel
                    ODR(0).EndEdit()
                Catch ex As Exception
                End Try
            ElseIf strBoxType = "RT" Then
                ' Running time for finish events
                If My.Settings("strT" & sPort & "C1") = "" Then Exit Sub
                ' The port's C1 setting names where running times go. "FIN" means the finish of
                ' the current run; any other value is inserted into the column name, so a setting
                ' "I2" with iRuns = 1 targets "txtR1I2T".
                If My.Settings("strT" & sPort & "C1") = "FIN" Then

                    Try
                        Dim ODR As DataRow() = ODoc.Select("numBIB = " & CInt(strBIB))
                        Dim sngTime As Single
                        For Each r As DataRow In ODR
                            Dim txtTmp As String = r.Item("txtStatus" & iRuns)
                            ' Before a finish is taken, every row for the bib is checked. A
                            ' current-run status starting with DNF, DNS, DSQ, NPS or DNQ rejects
                            ' the time and only updates the label.
                            If txtTmp Like "DNF*" Or txtTmp Like "DNS*" Or txtTmp Like "DSQ*" Or txtTmp Like "NPS*" Or txtTmp Like "DNQ*" Then
                                frmMain.lblStatusInfo.Text = "[RT]: BIB " & strBIB & " is eliminated!"
                                Exit Sub
                            End If
                        Next

                        ' The second query adds the started-in-this-run filter, so an eliminated
                        ' bib is reported as such even when it has no start in this run.
                        ODR = ODoc.Select("numBIB = " & CInt(strBIB) & " AND numR" & iRuns & "N IS NOT NULL")
                        If ODR.Count = 0 Then
                            frmMain.lblStatusInfo.Text = "[RT]: BIB " & strBIB & " not on start " & iRuns & " run"
                            Exit Sub
                        End If
                        ' CalcTiming writes the finish into the row. The numT<run>R value it
                        ' leaves there is read back as a Single; if that value is DBNull, CSng
                        ' throws, and the scoreboard, broadcast, save and EndEdit below are all
                        ' skipped.
                        CalcTiming(ODR, "txtR" & iRuns & "FT", CInt(strBIB), strChannel, False)
                        sngTime = CSng(ODR(0).Item("numT" & iRuns & "R"))
                        'Send to scoreboard if open
                        If frmMain.spSB.IsOpen And My.Settings.strSBMode <> "SCR" Then SetScoreboard(CInt(sngTime))
                        ' Sends "\RT;bib;time text" with the raw channel text rather than a
                        ' calculated time.
                        If bSrvOn Then InfoSystemServer.SendCommandToAll("\RT;" & strBIB & ";" & strChannel)

                        ' ProcessPort can run off the UI thread, so SaveTiming is marshalled
                        ' through Invoke when needed. Here the save happens before EndEdit.
                        If Me.InvokeRequired Then
                            Me.Invoke(New MethodInvoker(Sub() SaveTiming()))
                        Else
                            SaveTiming()
                        End If
                        ODR(0).EndEdit()

                    Catch ex As Exception
                    End Try
                Else
                    Try
                        Dim ODR As DataRow() = ODoc.Select("numBIB = " & CInt(strBIB) & " AND numR" & iRuns & "N IS NOT NULL")
                        If ODR.Count = 0 Then
                            frmMain.lblStatusInfo.Text = "[RT]: BIB " & strBIB & " not on start" & iRuns & " run"
                            Exit Sub
                        End If
                        ' A non-finish running time is treated as an intermediate with the
                        ' release-time flag forced off, and nothing is saved or broadcast.
                        CalcTiming(ODR, "txtR" & iRuns & My.Settings("strT" & sPort & "C1") & "T", CInt(strBIB), strChannel, False)
                        ODR(0).EndEdit()
                    Catch ex As Exception
                    End Try
                End If
                ' For both RT paths the finished grid scrolls to the bib's row and marks it lime,
                ' clearing the previous lime row. This also runs when the timing step above failed
                ' inside its own Try, but not after an Exit Sub.
                Try
                    With dgvFinished
                        For i As Integer = 0 To .RowCount - 1
                            If .Rows(i).Cells(1).Value = strBIB Then
                                .FirstDisplayedScrollingRowIndex = i
                                .Rows(i).DefaultCellStyle.BackColor = Color.Lime
                            Else
                                If .Rows(i).DefaultCellStyle.BackColor = Color.Lime Then
                                    .Rows(i).DefaultCellStyle.BackColor = .RowsDefaultCellStyle.BackColor
                                End If
                            End If
                        Next
                    End With
                Catch ex As Exception
                End Try
            ElseIf strBoxType = "MT" Then
                'Manual Timing
                Try
                    Dim ODR As DataRow() = ODoc.Select("numBIB = " & CInt(strBIB) & " AND numR" & iRuns & "N IS NOT NULL")
                    If ODR.Count = 0 Then
                        frmMain.lblStatusInfo.Text = "[RT]: BIB " & strBIB & " not on start " & iRuns & " run"
                        Exit Sub
                    End If
                    ' Manual timing has no port-mapping check and no elimination check, and it
                    ' writes to the finish time of the current run.
                    CalcTiming(ODR, "txtR" & iRuns & "FT", CInt(strBIB), strChannel, False)
                    ' Unlike the RT finish path, no scoreboard update or broadcast follows; the
                    ' result is only saved and committed.
                    If Me.InvokeRequired Then
                        Me.Invoke(New MethodInvoker(Sub() SaveTiming()))
                    Else
                        SaveTiming()
                    End If
                    ODR(0).EndEdit()
                Catch ex As Exception
                End Try
            ElseIf strBoxType = "c2" Then
                ' Intermediate time stamp
                If My.Settings("strT" & sPort & "C2") = "" Then Exit Sub
                ' Each of c2 to c9 needs its own per-port setting, whose value becomes part of the
                ' target column name. None of these branches has its own Try, so any error ends
                ' the call through the outer Catch.
                Dim ODR As DataRow() = ODoc.Select("numBIB = " & CInt(strBIB) & " AND numR" & iRuns & "N IS NOT NULL")
                If ODR.Count = 0 Then
                    frmMain.lblStatusInfo.Text = "[c2]: BIB " & strBIB & " not on start " & iRuns & " run"
                    Exit Sub
                End If
                ' Only the intermediate branches pass the port's release-time flag to CalcTiming.
                CalcTiming(ODR, "txtR" & iRuns & My.Settings("strT" & sPort & "C2") & "T", CInt(strBIB), strChannel, blnEnterReleaseTime)
                ODR(0).EndEdit()
            ElseIf strBoxType = "c3" Then
                ' Intermediate time stamp
                If My.Settings("strT" & sPort & "C3") = "" Then Exit Sub
                Dim ODR As DataRow() = ODoc.Select("numBIB = " & CInt(strBIB) & " AND numR" & iRuns & "N IS NOT NULL")
                If ODR.Count = 0 Then
                    frmMain.lblStatusInfo.Text = "[c3]: BIB " & strBIB & " not on start " & iRuns & " run"
                    Exit Sub
                End If
                CalcTiming(ODR, "txtR" & iRuns & My.Settings("strT" & sPort & "C3") & "T", CInt(strBIB), strChannel, blnEnterReleaseTime)
                ODR(0).EndEdit()
            ElseIf strBoxType = "c4" Then
                ' Intermediate time stamp
                If My.Settings("strT" & sPort & "C4") = "" Then Exit Sub
                Dim ODR As DataRow() = ODoc.Select("numBIB = " & CInt(strBIB) & " AND numR" & iRuns & "N IS NOT NULL")
                If ODR.Count = 0 Then
                    frmMain.lblStatusInfo.Text = "[c4]: BIB " & strBIB & " not on start " & iRuns & " run"
                    Exit Sub
                End If
                CalcTiming(ODR, "txtR" & iRuns & My.Settings("strT" & sPort & "C4") & "T", CInt(strBIB), strChannel, blnEnterReleaseTime)
                ODR(0).EndEdit()
            ElseIf strBoxType = "c5" Then
                ' Intermediate time stamp
                If My.Settings("strT" & sPort & "C5") = "" Then Exit Sub
                Dim ODR As DataRow() = ODoc.Select("numBIB = " & CInt(strBIB) & " AND numR" & iRuns & "N IS NOT NULL")
                If ODR.Count = 0 Then
                    frmMain.lblStatusInfo.Text = "[c5]: BIB " & strBIB & " not on start " & iRuns & " run"
                    Exit Sub
                End If
                CalcTiming(ODR, "txtR" & iRuns & My.Settings("strT" & sPort & "C5") & "T", CInt(strBIB), strChannel, blnEnterReleaseTime)
                ODR(0).EndEdit()
                ' From c5 upward an "\IT;" message follows the commit. It carries the bib, the
                ' time text, diff text and rank number that CalcTiming produced for that
                ' intermediate, and the setting's value itself; c2 to c4 send nothing.
                If bSrvOn Then InfoSystemServer.SendCommandToAll("\IT;" & strBIB & ";" & ODR(0).Item("txtT" & iRuns & My.Settings("strT" & sPort & "C5") & "T") & ";" & ODR(0).Item("txtT" & iRuns & My.Settings("strT" & sPort & "C5") & "D") & ";" & ODR(0).Item("numT" & iRuns & My.Settings("strT" & sPort & "C5") & "R") & ";" & My.Settings("strT" & sPort & "C5").ToString)
            ElseIf strBoxType = "c6" Then
                ' Intermediate time stamp
                If My.Settings("strT" & sPort & "C6") = "" Then Exit Sub
                Dim ODR As DataRow() = ODoc.Select("numBIB = " & CInt(strBIB) & " AND numR" & iRuns & "N IS NOT NULL")
                If ODR.Count = 0 Then
                    frmMain.lblStatusInfo.Text = "[c6]: BIB " & strBIB & " not on start " & iRuns & " run"
                    Exit Sub
                End If
                CalcTiming(ODR, "txtR" & iRuns & My.Settings("strT" & sPort & "C6") & "T", CInt(strBIB), strChannel, blnEnterReleaseTime)
                ODR(0).EndEdit()
                ' Same "\IT;" broadcast as c5, built from the columns named by the port's C6
                ' setting.
                If bSrvOn Then InfoSystemServer.SendCommandToAll("\IT;" & strBIB & ";" & ODR(0).Item("txtT" & iRuns & My.Settings("strT" & sPort & "C6") & "T") & ";" & ODR(0).Item("txtT" & iRuns & My.Settings("strT" & sPort & "C6") & "D") & ";" & ODR(0).Item("numT" & iRuns & My.Settings("strT" & sPort & "C6") & "R") & ";" & My.Settings("strT" & sPort & "C6").ToString)
            ElseIf strBoxType = "c7" Then
                ' Intermediate time stamp
                If My.Settings("strT" & sPort & "C7") = "" Then Exit Sub
                Dim ODR As DataRow() = ODoc.Select("numBIB = " & CInt(strBIB) & " AND numR" & iRuns & "N IS NOT NULL")
                If ODR.Count = 0 Then
                    frmMain.lblStatusInfo.Text = "[c7]: BIB " & strBIB & " not on start " & iRuns & " run"
                    Exit Sub
                End If
                CalcTiming(ODR, "txtR" & iRuns & My.Settings("strT" & sPort & "C7") & "T", CInt(strBIB), strChannel, blnEnterReleaseTime)
                ODR(0).EndEdit()
                ' Same "\IT;" broadcast, built from the columns named by the C7 setting.
                If bSrvOn Then InfoSystemServer.SendCommandToAll("\IT;" & strBIB & ";" & ODR(0).Item("txtT" & iRuns & My.Settings("strT" & sPort & "C7") & "T") & ";" & ODR(0).Item("txtT" & iRuns & My.Settings("strT" & sPort & "C7") & "D") & ";" & ODR(0).Item("numT" & iRuns & My.Settings("strT" & sPort & "C7") & "R") & ";" & My.Settings("strT" & sPort & "C7").ToString)
            ElseIf strBoxType = "c8" Then
                ' Intermediate time stamp
                If My.Settings("strT" & sPort & "C8") = "" Then Exit Sub
                Dim ODR As DataRow() = ODoc.Select("numBIB = " & CInt(strBIB) & " AND numR" & iRuns & "N IS NOT NULL")
                If ODR.Count = 0 Then
                    frmMain.lblStatusInfo.Text = "[c8]: BIB " & strBIB & " not on start " & iRuns & " run"
                    Exit Sub
                End If
                CalcTiming(ODR, "txtR" & iRuns & My.Settings("strT" & sPort & "C8") & "T", CInt(strBIB), strChannel, blnEnterReleaseTime)
                ODR(0).EndEdit()
                ' Same "\IT;" broadcast, built from the columns named by the C8 setting.
                If bSrvOn Then InfoSystemServer.SendCommandToAll("\IT;" & strBIB & ";" & ODR(0).Item("txtT" & iRuns & My.Settings("strT" & sPort & "C8") & "T") & ";" & ODR(0).Item("txtT" & iRuns & My.Settings("strT" & sPort & "C8") & "D") & ";" & ODR(0).Item("numT" & iRuns & My.Settings("strT" & sPort & "C8") & "R") & ";" & My.Settings("strT" & sPort & "C8").ToString)
            ElseIf strBoxType = "c9" Then
                ' Intermediate time stamp
                If My.Settings("strT" & sPort & "C9") = "" Then Exit Sub
                Dim ODR As DataRow() = ODoc.Select("numBIB = " & CInt(strBIB) & " AND numR" & iRuns & "N IS NOT NULL")
                If ODR.Count = 0 Then
                    frmMain.lblStatusInfo.Text = "[c9]: BIB " & strBIB & " not on start " & iRuns & " run"
                    Exit Sub
                End If
                CalcTiming(ODR, "txtR" & iRuns & My.Settings("strT" & sPort & "C9") & "T", CInt(strBIB), strChannel, blnEnterReleaseTime)
                ODR(0).EndEdit()
                ' Same "\IT;" broadcast, built from the columns named by the C9 setting; a code
                ' beyond c9 falls through every branch untouched.
                If bSrvOn Then InfoSystemServer.SendCommandToAll("\IT;" & strBIB & ";" & ODR(0).Item("txtT" & iRuns & My.Settings("strT" & sPort & "C9") & "T") & ";" & ODR(0).Item("txtT" & iRuns & My.Settings("strT" & sPort & "C9") & "D") & ";" & ODR(0).Item("numT" & iRuns & My.Settings("strT" & sPort & "C9") & "R") & ";" & My.Settings("strT" & sPort & "C9").ToString)
            End If

        Catch ex As Exception

        End Try

    End Sub
End Class
