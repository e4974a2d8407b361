' Handles the timing form's status menu and some view helpers. Each status click writes a
' run-specific status into the first row of rwStatus, and most also clear that run's timing
' columns and re-run the ranking routines. Column names are built from iRuns, so the same code
' edits run 1, 2 or 3 columns. A status set in an earlier run is copied forward into the later
' runs' status and sort columns. DNS, DNF and DSQ also notify InfoSystemServer clients when bSrvOn
' is set, and send a live-timing XML event through SendToFIS when tcpFIS exists.
Option Explicit On
Imports System.Xml

Partial Public Class frmTiming
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Blanks the scoreboard over the spSB port by sending one space-padded line for each of the
    ''' line letters A to F.
    ''' </summary>
    Private Sub EraseToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Checking first means no write is tried on a closed port; the user gets a message
        ' instead.
        If frmMain.spSB.IsOpen = False Then
            MessageBox.Show("Scoreboard-Port is closed!")
            Exit Sub
        End If
        ' Each line is a letter, then trailing spaces, then a carriage return. Sending only the
        ' letter and spaces overwrites whatever that line showed.
        frmMain.spSB.Write("A                   " & vbCr)
        frmMain.spSB.Write("B                   " & vbCr)
        frmMain.spSB.Write("C                   " & vbCr)
        frmMain.spSB.Write("D                   " & vbCr)
        frmMain.spSB.Write("E                   " & vbCr)
        frmMain.spSB.Write("F                   " & vbCr)
    End Sub

    ''' <summary>
    ''' Filters and sorts the finished view dvFin for the current run. Index 0 shows rows whose run
    ''' status starts with OK; index 1 shows rows with one of the listed non-finish statuses.
    ''' </summary>
    Private Sub cboFinCompFilter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboFinCompFilter.SelectedIndexChanged
        Select Case cboFinCompFilter.SelectedIndex
            Case 0
                ' With iRuns = 2 the filter is "txtStatus2 LIKE 'OK*'", which matches OK2.
                dvFin.RowFilter = "txtStatus" & CStr(iRuns) & " LIKE 'OK*'"
                Try
                    ' With iRuns = 2 the sort is "numT2R, numBIB DESC". The empty Catch means a
                    ' failed sort still leaves the row filter in place.
                    dvFin.Sort = "numT" & CStr(iRuns) & "R" & ", numBIB DESC"
                Catch ex As Exception
                End Try
            Case 1
                ' Only statuses ending in the current run number match. With iRuns = 2 a row
                ' holding DNS2 is shown, but a DNS1 copied into txtStatus2 is not.
                dvFin.RowFilter = "txtStatus" & CStr(iRuns) & " = 'DNS" & CStr(iRuns) & "'" & _
                                  " OR txtStatus" & CStr(iRuns) & " = 'DNF" & CStr(iRuns) & "'" & _
                                  " OR txtStatus" & CStr(iRuns) & " = 'DSQ" & CStr(iRuns) & "'" & _
                                  " OR txtStatus" & CStr(iRuns) & " = 'DNQ" & CStr(iRuns) & "'" & _
                                  " OR txtStatus" & CStr(iRuns) & " = 'NPS" & CStr(iRuns) & "'"
                dvFin.Sort = "txtStatus" & CStr(iRuns) & ", numBIB"
        End Select
    End Sub

    ''' <summary>
    ''' Builds a one-column table "Stati" holding the 15 status strings, in the order they are
    ''' assigned below.
    ''' </summary>
    Private Function setStatusTbl() As DataTable
        Dim tbl As New DataTable("Status")
        tbl.Columns.Add("Stati", GetType(String))
        Dim row(14) As String
        Dim r As Integer = 0

        row(0) = "PRE"
        row(1) = "START"
        row(2) = "OK"
        row(3) = "DNS1"
        row(4) = "DNS2"
        row(5) = "DNS3"
        row(6) = "DNF1"
        row(7) = "DNF2"
        row(8) = "DNF3"
        row(9) = "DSQ1"
        row(10) = "DSQ2"
        row(11) = "DSQ3"
        row(12) = "NPS1"
        row(13) = "NPS2"
        row(14) = "NPS3"

        ' Each pass adds an empty row and then fills column 0 of that same row: pass r writes
        ' row(r - 1) into table row r - 1, so r = 1 stores "PRE" at index 0.
        For r = 1 To 15
            tbl.Rows.Add(tbl.NewRow)
            tbl.Rows(r - 1)(0) = row(r - 1)
        Next
        Return tbl
    End Function

    ''' <summary>
    ''' Row 0 holds "ranked Comp." with Nr 1 and row 1 holds "Not ranked Comp." with Nr 2. This is
    ''' the same order as cases 0 and 1 in cboFinCompFilter_SelectedIndexChanged.
    ''' </summary>
    Private Function setFinCompFilterTbl() As DataTable
        'Combobox with view(ranked/not-ranked-competitors) filter values
        Dim tbl As New DataTable("FinCompView")
        tbl.Columns.Add("Nr", GetType(Byte))
        tbl.Columns.Add("Value", GetType(String))
        Dim row(1) As String
        Dim r As Integer = 0

        row(0) = "ranked Comp."
        row(1) = "Not ranked Comp."

        For r = 1 To 2
            tbl.Rows.Add(tbl.NewRow)
            tbl.Rows(r - 1)(1) = row(r - 1)
        Next
        ' The Nr values are written after the loop because both rows only exist once it has run.
        tbl.Rows(0)(0) = CInt(1)
        tbl.Rows(1)(0) = CInt(2)
        Return tbl
    End Function

    ''' <summary>
    ''' Returns a message for the caller to show instead of throwing. GetChanges yields Nothing when
    ''' ds has no pending edits, which leads to "Nothing to save!".
    ''' </summary>
    Private Function SaveTiming() As String
        Dim dsChanged As DataSet = ds.GetChanges

        If dsChanged IsNot Nothing Then
            Try
                ' The whole DataSet goes to setComp, not just dsChanged. ds is then replaced with
                ' a fresh getComp result.
                setComp(ds)
                ds = getComp()
                Return "Dataset(s) saved!"
            Catch ex As Exception
                ' If the save fails, the pending edits in ds are discarded and the exception text
                ' is returned with the method name in front.
                ds.RejectChanges()
                Return "SaveTiming: " & ex.Message
            End Try
        End If

        Return "Nothing to save!"
    End Function

#Region "Local status setting"
    ''' <summary>
    ''' Resets the row to PRE for the current run. With iRuns = 1 both txtStatusT and txtStatus1
    ''' become "PRE1".
    ''' </summary>
    Private Sub tsmiPRE_Click(sender As Object, e As EventArgs) Handles tsmiPRE.Click
        rwStatus(0)("txtStatusT") = "PRE" & CStr(iRuns)
        rwStatus(0)("txtStatus" & CStr(iRuns)) = "PRE" & CStr(iRuns)
        ' The run's diff and rank and the total diff and rank are emptied before the ranking
        ' routines are called, so those routines see this row without them.
        rwStatus(0)("txtR" & CStr(iRuns) & "D") = DBNull.Value
        rwStatus(0)("numR" & CStr(iRuns) & "R") = DBNull.Value
        rwStatus(0)("txtT" & CStr(iRuns) & "D") = DBNull.Value
        rwStatus(0)("numT" & CStr(iRuns) & "R") = DBNull.Value
        Call SetDiffRankRun(iRuns)
        Call SetDiffRankTotal()
    End Sub

    ''' <summary>
    ''' Clears every timing column of the current run: the start time of day, intermediates I1 to
    ''' I3, the finish, the run diff and rank, and the total time, diff and rank. Text columns get
    ''' "" and numeric columns get DBNull.
    ''' </summary>
    Private Sub tsmiNPS_Click(sender As Object, e As EventArgs) Handles tsmiNPS.Click
        rwStatus(0)("txtR" & CStr(iRuns) & "SToD") = ""
        rwStatus(0)("numR" & CStr(iRuns) & "SToD") = DBNull.Value
        rwStatus(0)("txtR" & CStr(iRuns) & "I1ToD") = ""
        rwStatus(0)("numR" & CStr(iRuns) & "I1T") = DBNull.Value
        rwStatus(0)("txtR" & CStr(iRuns) & "I1T") = ""
        rwStatus(0)("txtR" & CStr(iRuns) & "I1D") = ""
        rwStatus(0)("numR" & CStr(iRuns) & "I1R") = DBNull.Value
        rwStatus(0)("txtR" & CStr(iRuns) & "I2ToD") = ""
        rwStatus(0)("numR" & CStr(iRuns) & "I2T") = DBNull.Value
        rwStatus(0)("txtR" & CStr(iRuns) & "I2T") = ""
        rwStatus(0)("txtR" & CStr(iRuns) & "I2D") = ""
        rwStatus(0)("numR" & CStr(iRuns) & "I2R") = DBNull.Value
        rwStatus(0)("txtR" & CStr(iRuns) & "I3ToD") = ""
        rwStatus(0)("numR" & CStr(iRuns) & "I3T") = DBNull.Value
        rwStatus(0)("txtR" & CStr(iRuns) & "I3T") = ""
        rwStatus(0)("txtR" & CStr(iRuns) & "I3D") = ""
        rwStatus(0)("numR" & CStr(iRuns) & "I3R") = DBNull.Value
        rwStatus(0)("txtR" & CStr(iRuns) & "FToD") = ""
        rwStatus(0)("numR" & CStr(iRuns) & "FT") = DBNull.Value
        rwStatus(0)("txtR" & CStr(iRuns) & "FT") = ""
        rwStatus(0)("txtR" & CStr(iRuns) & "D") = ""
        rwStatus(0)("numR" & CStr(iRuns) & "R") = DBNull.Value
        rwStatus(0)("numT" & CStr(iRuns) & "T") = DBNull.Value
        rwStatus(0)("txtT" & CStr(iRuns) & "T") = ""
        rwStatus(0)("txtT" & CStr(iRuns) & "D") = ""
        rwStatus(0)("numT" & CStr(iRuns) & "R") = DBNull.Value
        rwStatus(0)("txtStatusR") = ""
        ' The status is written into the current run and every later run. For example, NPS in run
        ' 1 marks runs 1, 2 and 3, while NPS in run 3 touches only run 3.
        Select Case iRuns
            Case 1
                rwStatus(0)("txtStatusT") = "NPS1"
                rwStatus(0)("txtStatus1") = "NPS1"
                ' NPS sort values are 6 for run 1, 10 for run 2 and 14 for run 3. The same value
                ' is copied into the later runs' sort columns.
                rwStatus(0)("numR1Sort") = 6
                rwStatus(0)("txtStatus2") = "NPS1"
                rwStatus(0)("numR2Sort") = 6
                rwStatus(0)("txtStatus3") = "NPS1"
                rwStatus(0)("numR3Sort") = 6
            Case 2
                rwStatus(0)("txtStatusT") = "NPS2"
                rwStatus(0)("txtStatus2") = "NPS2"
                rwStatus(0)("numR2Sort") = 10
                rwStatus(0)("txtStatus3") = "NPS2"
                rwStatus(0)("numR3Sort") = 10
            Case 3
                rwStatus(0)("txtStatusT") = "NPS3"
                rwStatus(0)("txtStatus3") = "NPS3"
                rwStatus(0)("numR3Sort") = 14
        End Select

        ' The BIB number is concatenated straight from the row value into the main form's status
        ' label.
        frmMain.lblStatusInfo.Text = "BIB " & rwStatus(0)("numBIB") & " run " & CStr(iRuns) & ": NPS"
    End Sub

    ''' <summary>
    ''' DNQ is refused for run 1 with a message, and nothing is changed. For runs 2 and 3 only
    ''' status and sort columns are set: no timing is cleared and no ranking routine runs.
    ''' </summary>
    Private Sub tsmiDNQ_Click(sender As Object, e As EventArgs) Handles tsmiDNQ.Click
        Select Case iRuns
            Case 1
                MessageBox.Show("DNQ1 not possible!", "SpoResFIS",
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            Case 2
                rwStatus(0)("txtStatusT") = "DNQ2"
                rwStatus(0)("txtStatus2") = "DNQ2"
                ' DNQ2 uses sort value 3 in runs 2 and 3, while DNQ3 uses 2.
                rwStatus(0)("numR2Sort") = 3
                rwStatus(0)("txtStatus3") = "DNQ2"
                rwStatus(0)("numR3Sort") = 3
            Case 3
                rwStatus(0)("txtStatusT") = "DNQ3"
                rwStatus(0)("txtStatus3") = "DNQ3"
                rwStatus(0)("numR3Sort") = 2
        End Select

        frmMain.lblStatusInfo.Text = "BIB " & rwStatus(0)("numBIB") & " run " & CStr(iRuns) & ": DNQ"
    End Sub

    ''' <summary>
    ''' Clears the current run's timing columns the same way as tsmiNPS_Click, then sets the DNS
    ''' status and sort values forward from that run.
    ''' </summary>
    Private Sub tsmiDNS_Click(sender As Object, e As EventArgs) Handles tsmiDNS.Click
        rwStatus(0)("txtR" & CStr(iRuns) & "SToD") = ""
        rwStatus(0)("numR" & CStr(iRuns) & "SToD") = DBNull.Value
        rwStatus(0)("txtR" & CStr(iRuns) & "I1ToD") = ""
        rwStatus(0)("numR" & CStr(iRuns) & "I1T") = DBNull.Value
        rwStatus(0)("txtR" & CStr(iRuns) & "I1T") = ""
        rwStatus(0)("txtR" & CStr(iRuns) & "I1D") = ""
        rwStatus(0)("numR" & CStr(iRuns) & "I1R") = DBNull.Value
        rwStatus(0)("txtR" & CStr(iRuns) & "I2ToD") = ""
        rwStatus(0)("numR" & CStr(iRuns) & "I2T") = DBNull.Value
        rwStatus(0)("txtR" & CStr(iRuns) & "I2T") = ""
        rwStatus(0)("txtR" & CStr(iRuns) & "I2D") = ""
        rwStatus(0)("numR" & CStr(iRuns) & "I2R") = DBNull.Value
        rwStatus(0)("txtR" & CStr(iRuns) & "I3ToD") = ""
        rwStatus(0)("numR" & CStr(iRuns) & "I3T") = DBNull.Value
        rwStatus(0)("txtR" & CStr(iRuns) & "I3T") = ""
        rwStatus(0)("txtR" & CStr(iRuns) & "I3D") = ""
        rwStatus(0)("numR" & CStr(iRuns) & "I3R") = DBNull.Value
        rwStatus(0)("txtR" & CStr(iRuns) & "FToD") = ""
        rwStatus(0)("numR" & CStr(iRuns) & "FT") = DBNull.Value
        rwStatus(0)("txtR" & CStr(iRuns) & "FT") = ""
        rwStatus(0)("txtR" & CStr(iRuns) & "D") = ""
        rwStatus(0)("numR" & CStr(iRuns) & "R") = DBNull.Value
        rwStatus(0)("numT" & CStr(iRuns) & "T") = DBNull.Value
        rwStatus(0)("txtT" & CStr(iRuns) & "T") = ""
        rwStatus(0)("txtT" & CStr(iRuns) & "D") = ""
        rwStatus(0)("numT" & CStr(iRuns) & "R") = DBNull.Value
        rwStatus(0)("txtStatusR") = ""
        Select Case iRuns
            Case 1
                rwStatus(0)("txtStatusT") = "DNS1"
                rwStatus(0)("txtStatus1") = "DNS1"
                ' DNS sort values are 7 for run 1, 11 for run 2 and 15 for run 3.
                rwStatus(0)("numR1Sort") = 7
                rwStatus(0)("txtStatus2") = "DNS1"
                rwStatus(0)("numR2Sort") = 7
                rwStatus(0)("txtStatus3") = "DNS1"
                rwStatus(0)("numR3Sort") = 7
            Case 2
                rwStatus(0)("txtStatusT") = "DNS2"
                rwStatus(0)("txtStatus2") = "DNS2"
                rwStatus(0)("numR2Sort") = 11
                rwStatus(0)("txtStatus3") = "DNS2"
                rwStatus(0)("numR3Sort") = 11
            Case 3
                rwStatus(0)("txtStatusT") = "DNS3"
                rwStatus(0)("txtStatus3") = "DNS3"
                rwStatus(0)("numR3Sort") = 15
        End Select

        frmMain.lblStatusInfo.Text = "BIB " & rwStatus(0)("numBIB") & " run " & CStr(iRuns) & ": DNS"
        ' Clients get a text command of the form "\DNS;" followed by the BIB, for example
        ' "\DNS;42".
        If bSrvOn = True Then
            InfoSystemServer.SendCommandToAll("\DNS;" & rwStatus(0)("numBIB"))
        End If
        ' Writes a raceevent element with a dns child whose bib attribute is the BIB. Close
        ' flushes and ends the writer before SendToFIS(sXmlFile) is called.
        If tcpFIS IsNot Nothing Then
            Dim srXmlWr As XmlTextWriter = GetLivetimingSection()
            With srXmlWr
                .WriteStartElement("raceevent")
                .WriteStartElement("dns")
                .WriteAttributeString("bib", CStr(rwStatus(0)("numBIB")))
                .WriteEndElement()    'dns
                .WriteEndElement()    'raceevent
                .Close()
            End With
            Call SendToFIS(sXmlFile)
        End If
    End Sub

    ''' <summary>
    ''' Marks the current run as started, for example "START2", and writes "MAN" into the run's
    ''' start time-of-day text. No sort value, timing or ranking is touched.
    ''' </summary>
    Private Sub tsmiSTART_Click(sender As Object, e As EventArgs) Handles tsmiSTART.Click
        rwStatus(0)("txtStatusT") = "START" & CStr(iRuns)
        rwStatus(0)("txtStatus" & CStr(iRuns)) = "START" & CStr(iRuns)
        rwStatus(0)("txtR" & CStr(iRuns) & "SToD") = "MAN"

        frmMain.lblStatusInfo.Text = "BIB " & rwStatus(0)("numBIB") & " run " & CStr(iRuns) & ": START"
    End Sub

    ''' <summary>
    ''' Sets DNF from the current run forward, empties the run and total diff and rank, and then
    ''' re-runs both ranking routines. After that it notifies InfoSystemServer and the live-timing
    ''' XML the same way DNS does.
    ''' </summary>
    Private Sub tsmiDNF_Click(sender As Object, e As EventArgs) Handles tsmiDNF.Click
        Select Case iRuns
            Case 1
                rwStatus(0)("txtStatusT") = "DNF1"
                rwStatus(0)("txtStatus1") = "DNF1"
                ' DNF sort values are 4 for run 1, 8 for run 2 and 12 for run 3.
                rwStatus(0)("numR1Sort") = 4
                rwStatus(0)("txtStatus2") = "DNF1"
                rwStatus(0)("numR2Sort") = 4
                rwStatus(0)("txtStatus3") = "DNF1"
                rwStatus(0)("numR3Sort") = 4
            Case 2
                rwStatus(0)("txtStatusT") = "DNF2"
                rwStatus(0)("txtStatus2") = "DNF2"
                rwStatus(0)("numR2Sort") = 8
                rwStatus(0)("txtStatus3") = "DNF2"
                rwStatus(0)("numR3Sort") = 8
            Case 3
                rwStatus(0)("txtStatusT") = "DNF3"
                rwStatus(0)("txtStatus3") = "DNF3"
                rwStatus(0)("numR3Sort") = 12
        End Select
        ' These diff and rank columns get DBNull here, while the NPS and DNS handlers set the text
        ' ones to "".
        rwStatus(0)("txtR" & CStr(iRuns) & "D") = DBNull.Value
        rwStatus(0)("numR" & CStr(iRuns) & "R") = DBNull.Value
        rwStatus(0)("txtT" & CStr(iRuns) & "D") = DBNull.Value
        rwStatus(0)("numT" & CStr(iRuns) & "R") = DBNull.Value
        rwStatus(0)("txtStatusR") = ""
        Call SetDiffRankRun(iRuns)
        Call SetDiffRankTotal()

        frmMain.lblStatusInfo.Text = "BIB " & rwStatus(0)("numBIB") & " run " & CStr(iRuns) & ": DNF"
        If bSrvOn = True Then
            InfoSystemServer.SendCommandToAll("\DNF;" & rwStatus(0)("numBIB"))
        End If
        If tcpFIS IsNot Nothing Then
            Dim srXmlWr As XmlTextWriter = GetLivetimingSection()
            With srXmlWr
                .WriteStartElement("raceevent")
                .WriteStartElement("dnf")
                .WriteAttributeString("bib", CStr(rwStatus(0)("numBIB")))
                .WriteEndElement()    'dnf
                .WriteEndElement()    'raceevent
                .Close()
            End With
            Call SendToFIS(sXmlFile)
        End If
    End Sub

    ''' <summary>
    ''' Follows the DNF sequence with DSQ statuses. Sort values are 5 for run 1, 9 for run 2 and 13
    ''' for run 3.
    ''' </summary>
    Private Sub tsmiDSQ_Click(sender As Object, e As EventArgs) Handles tsmiDSQ.Click
        Select Case iRuns
            Case 1
                rwStatus(0)("txtStatusT") = "DSQ1"
                rwStatus(0)("txtStatus1") = "DSQ1"
                rwStatus(0)("numR1Sort") = 5
                rwStatus(0)("txtStatus2") = "DSQ1"
                rwStatus(0)("numR2Sort") = 5
                rwStatus(0)("txtStatus3") = "DSQ1"
                rwStatus(0)("numR3Sort") = 5
            Case 2
                rwStatus(0)("txtStatusT") = "DSQ2"
                rwStatus(0)("txtStatus2") = "DSQ2"
                rwStatus(0)("numR2Sort") = 9
                rwStatus(0)("txtStatus3") = "DSQ2"
                rwStatus(0)("numR3Sort") = 9
            Case 3
                rwStatus(0)("txtStatusT") = "DSQ3"
                rwStatus(0)("txtStatus3") = "DSQ3"
                rwStatus(0)("numR3Sort") = 13
        End Select
        rwStatus(0)("txtR" & CStr(iRuns) & "D") = DBNull.Value
        rwStatus(0)("numR" & CStr(iRuns) & "R") = DBNull.Value
        rwStatus(0)("txtT" & CStr(iRuns) & "D") = DBNull.Value
        rwStatus(0)("numT" & CStr(iRuns) & "R") = DBNull.Value
        Call SetDiffRankRun(iRuns)
        Call SetDiffRankTotal()

        frmMain.lblStatusInfo.Text = "BIB " & rwStatus(0)("numBIB") & " run " & CStr(iRuns) & ": DSQ"
        If bSrvOn = True Then
            InfoSystemServer.SendCommandToAll("\DSQ;" & rwStatus(0)("numBIB"))
        End If
        If tcpFIS IsNot Nothing Then
            Dim srXmlWr As XmlTextWriter = GetLivetimingSection()
            With srXmlWr
                .WriteStartElement("raceevent")
                ' The XML child element for DSQ is named "dq", while the text command sent to
                ' clients uses "\DSQ;".
                .WriteStartElement("dq")
                .WriteAttributeString("bib", CStr(rwStatus(0)("numBIB")))
                .WriteEndElement()    'dq
                .WriteEndElement()    'raceevent
                .Close()
            End With
            Call SendToFIS(sXmlFile)
        End If
    End Sub

    ''' <summary>
    ''' Sets OK only for the current run: it writes "OK" plus the run number and sort value 1, then
    ''' re-runs both ranking routines.
    ''' </summary>
    Private Sub tsmiOK_Click(sender As Object, e As EventArgs) Handles tsmiOK.Click
        ' A row without a numeric finish time for this run cannot be set to OK; only a status
        ' message is shown and the row is not changed.
        If rwStatus(0)("numR" & CStr(iRuns) & "FT") Is DBNull.Value Then
            clsGeneral.MainStatusInfo("Competitor has no finish-time!")
            Exit Sub
        End If
        rwStatus(0)("txtStatusT") = "OK" & CStr(iRuns)
        rwStatus(0)("txtStatusR") = ""
        rwStatus(0)("txtStatus" & CStr(iRuns)) = "OK" & CStr(iRuns)
        ' Only the current run's sort column is set. Later runs keep whatever status and sort
        ' values they already had.
        rwStatus(0)("numR" & CStr(iRuns) & "Sort") = 1
        Call SetDiffRankRun(iRuns)
        Call SetDiffRankTotal()

        clsGeneral.MainStatusInfo("BIB " & rwStatus(0)("numBIB") & " run " & CStr(iRuns) & ": OK")
    End Sub
#End Region 'Local status setting 

    ''' <summary>
    ''' Highlights the row under the mouse in navy with white text. RowIndex -1 is the column header
    ''' row, which is skipped.
    ''' </summary>
    Private Sub dgvStartlist_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvStartlist.CellMouseMove
        If e.RowIndex > -1 Then
            dgvStartlist.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Navy
            dgvStartlist.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.White
        End If
    End Sub

    Private Sub dgvStartlist_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles dgvStartlist.CellMouseLeave
        If e.RowIndex > -1 Then
            ' Setting the colours to Nothing clears the row's own colours, so the grid's inherited
            ' style shows again when the mouse leaves.
            dgvStartlist.Rows(e.RowIndex).DefaultCellStyle.BackColor = Nothing
            dgvStartlist.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same hover highlight as the start list, applied to dgvCurrent.
    ''' </summary>
    Private Sub dgvCurrent_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvCurrent.CellMouseMove
        If e.RowIndex > -1 Then
            dgvCurrent.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Navy
            dgvCurrent.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.White
        End If
    End Sub

    Private Sub dgvCurrent_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCurrent.CellMouseLeave
        If e.RowIndex > -1 Then
            dgvCurrent.Rows(e.RowIndex).DefaultCellStyle.BackColor = Nothing
            dgvCurrent.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same hover highlight applied to dgvFinished.
    ''' </summary>
    Private Sub dgvFinished_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgvFinished.CellMouseMove
        If e.RowIndex > -1 Then
            dgvFinished.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.Navy
            dgvFinished.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.White
        End If
    End Sub

End Class
