' Implements the timing window's menu commands, serial-port and USB-timer toggles, scoreboard
' display modes and close-time cleanup. The status menu commands rewrite rows of the dataset table
' "tabCom", building column names from the current run number iRuns, such as "txtStatus" & iRuns.
' The run and intermediate choices store a value in My.Settings, persist it through
' frmMain.SaveSysPara and then redisplay the window through frmMain.ShowWindow. Scoreboard modes
' share iCountSB and timTiming: scroll mode starts the timer, and each tick advances iCountSB.
' Port labels act as switches, and their colour shows whether the port is open.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Net.NetworkInformation
Imports System.Net.Sockets
Imports System.Threading
Imports System.IO
Imports System.IO.Ports
Imports System.Xml
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.BZip2

Partial Public Class frmTiming
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

#Region "Properties"

#End Region

#Region "Functions/Sub"
    ''' <summary>
    ''' Row index -1 is the column header, where Rows(-1) would throw. Setting the colours to
    ''' Nothing lets the row fall back to the grid's default styles.
    ''' </summary>
    Private Sub dgvFinished_CellMouseLeave(sender As Object, e As DataGridViewCellEventArgs) Handles dgvFinished.CellMouseLeave
        If e.RowIndex > -1 Then
            dgvFinished.Rows(e.RowIndex).DefaultCellStyle.BackColor = Nothing
            dgvFinished.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Nothing
        End If
    End Sub
#End Region

#Region "Menu"
    Private Sub mnuSave_Click(sender As Object, e As EventArgs) Handles mnuSave.Click
        ' SaveTiming returns the status text shown in the main window, and the timing window is
        ' then shown again.
        frmMain.lblStatusInfo.Text = SaveTiming()
        frmMain.ShowWindow(frmMain.enumWindows.Timing)
    End Sub

    Private Sub mnuPreStart_Click(sender As Object, e As EventArgs) Handles mnuPreStart.Click
        Dim tabCom As DataTable = ds.Tables("tabCom")

        ' Promotes every competitor still marked PRE in the current run to started, in both the
        ' run status and the total status. For example, with iRuns = 2, "PRE2" becomes "START2"
        ' and txtR2SToD is set to "MAN".
        For Each dRow1 As DataRow In tabCom.Rows
            If dRow1("txtStatus" & iRuns) Like "PRE*" Then
                dRow1("txtStatusT") = "START" & iRuns
                dRow1("txtStatus" & iRuns) = "START" & iRuns
                dRow1("txtR" & iRuns & "SToD") = "MAN"
            End If
        Next
    End Sub

    Private Sub mnuPreDns_Click(sender As Object, e As EventArgs) Handles mnuPreDns.Click
        Dim tabCom As DataTable = ds.Tables("tabCom")
        Dim xwTcWriter As XmlTextWriter = Nothing

        'TCP-Section opening
        If tcpFIS IsNot Nothing Then
            xwTcWriter = GetLivetimingSection()
            xwTcWriter.WriteStartElement("raceevent")
        End If
        For Each dRow As DataRow In tabCom.Rows
            If dRow("txtStatus" & iRuns) Like "PRE*" Then
                ' Marks DNS with sort codes 7, 11 and 15 for runs 1, 2 and 3. A DNS is copied into
                ' every later run, so that run's status is already set when it begins. For
                ' example, with iRuns = 1, txtStatus1 to txtStatus3 become "DNS1" and numR1Sort to
                ' numR3Sort become 7. For any other iRuns no status changes, but the dns element
                ' and "MAN" are still written.
                Select Case iRuns
                    Case 1
                        dRow("txtStatusT") = "DNS1"
                        dRow("txtStatus1") = "DNS1"
                        dRow("numR1Sort") = 7
                        dRow("txtStatus2") = "DNS1"
                        dRow("numR2Sort") = 7
                        dRow("txtStatus3") = "DNS1"
                        dRow("numR3Sort") = 7
                    Case 2
                        dRow("txtStatusT") = "DNS2"
                        dRow("txtStatus2") = "DNS2"
                        dRow("numR2Sort") = 11
                        dRow("txtStatus3") = "DNS2"
                        dRow("numR3Sort") = 11
                    Case 3
                        dRow("txtStatusT") = "DNS3"
                        dRow("txtStatus3") = "DNS3"
                        dRow("numR3Sort") = 15
                End Select
                ' Each affected bib becomes one dns element inside the open raceevent element.
                If xwTcWriter IsNot Nothing Then
                    xwTcWriter.WriteStartElement("dns")
                    xwTcWriter.WriteAttributeString("bib", dRow("numBIB"))
                    xwTcWriter.WriteEndElement()
                End If
                dRow("txtR" & iRuns & "SToD") = "MAN"
            End If
        Next
        ' The end element closes raceevent. Close flushes the writer's output before SendToFIS is
        ' called with sXmlFile.
        If xwTcWriter IsNot Nothing Then
            'TCP-Section closing
            xwTcWriter.WriteEndElement()
            xwTcWriter.Close()
            SendToFIS(sXmlFile)
        End If
    End Sub

    Private Sub mnuStartDnf_Click(sender As Object, e As EventArgs) Handles mnuStartDnf.Click
        Dim tabCom As DataTable = ds.Tables("tabCom")

        ' Only rows already started in this run can become DNF. The sort codes are 4, 8 and 12 for
        ' runs 1, 2 and 3, and the status is copied into later runs as for DNS. For example, with
        ' iRuns = 2, txtStatus2 and txtStatus3 become "DNF2" and numR2Sort and numR3Sort become 8,
        ' while run-1 columns keep their values.
        For Each dRow As DataRow In tabCom.Rows
            If dRow("txtStatus" & iRuns) Like "START*" Then
                Select Case iRuns
                    Case 1
                        dRow("txtStatusT") = "DNF1"
                        dRow("txtStatus1") = "DNF1"
                        dRow("numR1Sort") = 4
                        dRow("txtStatus2") = "DNF1"
                        dRow("numR2Sort") = 4
                        dRow("txtStatus3") = "DNF1"
                        dRow("numR3Sort") = 4
                    Case 2
                        dRow("txtStatusT") = "DNF2"
                        dRow("txtStatus2") = "DNF2"
                        dRow("numR2Sort") = 8
                        dRow("txtStatus3") = "DNF2"
                        dRow("numR3Sort") = 8
                    Case 3
                        dRow("txtStatusT") = "DNF3"
                        dRow("txtStatus3") = "DNF3"
                        dRow("numR3Sort") = 12
                End Select
            End If
        Next
    End Sub
    ''' <summary>
    ''' Resets every row whose current-run status contains the run digit. With iRuns = 2, "START2",
    ''' "DNF2" and "DNS2" match "*2*". A "DNS1" copied into txtStatus2 during run 1 does not match,
    ''' so earlier-run results stay in place.
    ''' </summary>
    Private Sub mnuDelRun_Click(sender As Object, e As EventArgs) Handles mnuDelRun.Click
        Dim tabCom As DataTable = ds.Tables("tabCom")

        Application.UseWaitCursor = True
        ' An exception is swallowed here. Rows processed before it stay cleared, later rows keep
        ' their values, and SaveTiming still runs.
        Try
            For Each dRow As DataRow In tabCom.Rows
                ' Text columns are cleared to "" and numeric columns to DBNull, covering start
                ' time, three intermediates, the finish and the totals after this run.
                If dRow("txtStatus" & iRuns) Like "*" & iRuns & "*" Then
                    dRow("txtR" & iRuns & "SToD") = ""
                    dRow("numR" & iRuns & "SToD") = DBNull.Value
                    '1st Int
                    dRow("numR" & iRuns & "I1T") = DBNull.Value
                    dRow("txtR" & iRuns & "I1T") = ""
                    dRow("txtR" & iRuns & "I1D") = ""
                    dRow("numR" & iRuns & "I1R") = DBNull.Value
                    '2ndInt
                    dRow("numR" & iRuns & "I2T") = DBNull.Value
                    dRow("txtR" & iRuns & "I2T") = ""
                    dRow("txtR" & iRuns & "I2D") = ""
                    dRow("numR" & iRuns & "I2R") = DBNull.Value
                    dRow("numR" & iRuns & "I2PT") = DBNull.Value
                    dRow("txtR" & iRuns & "I2PT") = ""
                    dRow("txtR" & iRuns & "I2PD") = ""
                    dRow("numR" & iRuns & "I2PR") = DBNull.Value
                    '3rdInt
                    dRow("numR" & iRuns & "I3T") = DBNull.Value
                    dRow("txtR" & iRuns & "I3T") = ""
                    dRow("txtR" & iRuns & "I3D") = ""
                    dRow("numR" & iRuns & "I3R") = DBNull.Value
                    dRow("numR" & iRuns & "I3PT") = DBNull.Value
                    dRow("txtR" & iRuns & "I3PT") = ""
                    dRow("txtR" & iRuns & "I3PD") = ""
                    dRow("numR" & iRuns & "I3PR") = DBNull.Value
                    'Run
                    dRow("txtR" & iRuns & "FToD") = ""
                    dRow("numR" & iRuns & "FT") = DBNull.Value
                    dRow("txtR" & iRuns & "FT") = ""
                    dRow("txtR" & iRuns & "D") = ""
                    dRow("numR" & iRuns & "R") = DBNull.Value
                    dRow("numR" & iRuns & "FPT") = DBNull.Value
                    dRow("txtR" & iRuns & "FPT") = ""
                    dRow("txtR" & iRuns & "FPD") = ""
                    dRow("numR" & iRuns & "FPR") = DBNull.Value
                    'Run-Status
                    dRow("txtStatus" & iRuns) = "PRE" & iRuns
                    dRow("numR" & iRuns & "Sort") = 0
                    'Total after run
                    dRow("numT" & iRuns & "T") = DBNull.Value
                    dRow("txtT" & iRuns & "T") = ""
                    dRow("txtT" & iRuns & "D") = ""
                    dRow("numT" & iRuns & "R") = DBNull.Value
                    '1st Int
                    dRow("numT" & iRuns & "I1T") = DBNull.Value
                    dRow("txtT" & iRuns & "I1T") = ""
                    dRow("txtT" & iRuns & "I1D") = ""
                    dRow("numT" & iRuns & "I1R") = DBNull.Value
                    '2ndInt
                    dRow("numT" & iRuns & "I2T") = DBNull.Value
                    dRow("txtT" & iRuns & "I2T") = ""
                    dRow("txtT" & iRuns & "I2D") = ""
                    dRow("numT" & iRuns & "I2R") = DBNull.Value
                    '3rdInt
                    dRow("numT" & iRuns & "I3T") = DBNull.Value
                    dRow("txtT" & iRuns & "I3T") = ""
                    dRow("txtT" & iRuns & "I3D") = ""
                    dRow("numT" & iRuns & "I3R") = DBNull.Value
                    'Totals
                    dRow("txtStatusT") = "PRE"
                    dRow("txtStatusR") = ""
                    dRow("numPtsRace") = DBNull.Value
                    dRow("numPtsECDisc") = DBNull.Value
                End If
            Next
        Catch ex As Exception
        End Try

        ' Saving happens even when the reset loop failed partway.
        SaveTiming()
        Application.UseWaitCursor = False
        frmMain.lblStatusInfo.Text = "Run " & iRuns & " deleted!"
    End Sub

    ''' <summary>
    ''' Loads a spreadsheet through xls2Datatable and adds the first column of each row to the
    ''' message list. The chosen folder is stored as the next starting directory.
    ''' </summary>
    Private Sub mnuLoadFisMessages_Click(sender As Object, e As EventArgs) Handles mnuLoadFisMessages.Click
        Dim objFile As New OpenFileDialog
        Dim strFIsMessage As String
        Dim tabFisMessage As DataTable

        With objFile
            .Title = "Select a FIS-Message-List:"
            .InitialDirectory = My.Settings.strImpFIsMessage
            .DefaultExt = "*.xlsx"
            If .ShowDialog = DialogResult.OK Then
                ' The list is cleared only after a file is chosen, so cancelling keeps the
                ' messages already loaded.
                lsbFisMessages.Items.Clear()
                strFIsMessage = Path.GetDirectoryName(.FileName)
                Cursor.Current = Cursors.WaitCursor
                My.Settings.strImpFIsMessage = strFIsMessage
                tabFisMessage = xls2Datatable(.FileName, "")

                For Each dRow As DataRow In tabFisMessage.Rows
                    lsbFisMessages.Items.Add(dRow(0))
                Next
            Else
                MessageBox.Show("Message-Load aborted!", Application.ProductName)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Run 1 needs no preparation. Runs 2 and 3 first check their blnPreRun flags.
    ''' </summary>
    Private Sub mnuRun1_Click(sender As Object, e As EventArgs) Handles mnuRun1.Click
        My.Settings.intRun = 1
        frmMain.SaveSysPara()
        frmMain.ShowWindow(frmMain.enumWindows.Timing)
    End Sub

    Private Sub mnuRun2_Click(sender As Object, e As EventArgs) Handles mnuRun2.Click
        If My.Settings.blnPreRun2 = False Then
            MessageBox.Show("2nd Run is not prepared!", "SpoResFIS", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' On refusal the menu check mark is cleared and intRun is left unchanged.
            mnuRun2.Checked = False
            Exit Sub
        End If
        My.Settings.intRun = 2
        frmMain.SaveSysPara()
        frmMain.ShowWindow(frmMain.enumWindows.Timing)
    End Sub

    Private Sub mnuRun3_Click(sender As Object, e As EventArgs) Handles mnuRun3.Click
        If My.Settings.blnPreRun3 = False Then
            MessageBox.Show("3rd Run is not prepared!", "SpoResFIS", MessageBoxButtons.OK, MessageBoxIcon.Error)
            mnuRun3.Checked = False
            Exit Sub
        End If
        My.Settings.intRun = 3
        frmMain.SaveSysPara()
        frmMain.ShowWindow(frmMain.enumWindows.Timing)
    End Sub

    ''' <summary>
    ''' Stores how many intermediates, from 0 to 3, are used, then rebuilds the window the same way
    ''' as the run choices.
    ''' </summary>
    Private Sub mnuIntNO_Click(sender As Object, e As EventArgs) Handles mnuIntNO.Click
        My.Settings.intIntermediate = 0
        frmMain.SaveSysPara()
        frmMain.ShowWindow(frmMain.enumWindows.Timing)
    End Sub

    Private Sub mnuInt1_Click(sender As Object, e As EventArgs) Handles mnuInt1.Click
        My.Settings.intIntermediate = 1
        frmMain.SaveSysPara()
        frmMain.ShowWindow(frmMain.enumWindows.Timing)
    End Sub

    Private Sub mnuInt2_Click(sender As Object, e As EventArgs) Handles mnuInt2.Click
        My.Settings.intIntermediate = 2
        frmMain.SaveSysPara()
        frmMain.ShowWindow(frmMain.enumWindows.Timing)
    End Sub

    Private Sub mnuInt3_Click(sender As Object, e As EventArgs) Handles mnuInt3.Click
        My.Settings.intIntermediate = 3
        frmMain.SaveSysPara()
        frmMain.ShowWindow(frmMain.enumWindows.Timing)
    End Sub

    Private Sub mnuR1off_Click(sender As Object, e As EventArgs) Handles mnuR1off.Click

    End Sub

    Private Sub mnuR2off_Click(sender As Object, e As EventArgs) Handles mnuR2off.Click

    End Sub

    ''' <summary>
    ''' TOP and CUR mode stop the scroll timer, reset iCountSB to 1 and call SetScoreboard(2) once,
    ''' so the display does not advance.
    ''' </summary>
    Private Sub mnuSBTop_Click(sender As Object, e As EventArgs) Handles mnuSBTop.Click
        My.Settings.strSBMode = "TOP"
        timTiming.Stop()
        iCountSB = 1
        SetScoreboard(2)
        mnuSBTop.Checked = True
        mnuSBCurrent.Checked = False
        mnuSBScroll.Checked = False
    End Sub

    Private Sub mnuSBCurrent_Click(sender As Object, e As EventArgs) Handles mnuSBCurrent.Click
        My.Settings.strSBMode = "CUR"
        timTiming.Stop()
        iCountSB = 1
        SetScoreboard(2)
        mnuSBTop.Checked = False
        mnuSBCurrent.Checked = True
        mnuSBScroll.Checked = False
    End Sub

    Private Sub mnuSBScroll_Click(sender As Object, e As EventArgs) Handles mnuSBScroll.Click
        My.Settings.strSBMode = "SCR"
        ' intScrollTime is in seconds and is converted to milliseconds for the timer. For example,
        ' 5 gives an interval of 5000.
        timTiming.Interval = My.Settings.intScrollTime * 1000
        timTiming.Start()
        mnuSBTop.Checked = False
        mnuSBCurrent.Checked = False
        mnuSBScroll.Checked = True
        ' Scrolling resumes from 2, the same value the fixed modes send first.
        iCountSB = 2
    End Sub

    ''' <summary>
    ''' The timer is stopped first so a scroll tick cannot write over the blanked display. strSBMode
    ''' and the menu checks are left as they were.
    ''' </summary>
    Private Sub mnuSBErase_Click(sender As Object, e As EventArgs) Handles mnuSBErase.Click
        timTiming.Stop()
        If frmMain.spSB.IsOpen = False Then
            MessageBox.Show("Scoreboard-Port is closed!")
        Else
            ' Each line is addressed by a letter A to F, padded with spaces and ended with a
            ' carriage return.
            frmMain.spSB.Write("A                   " & vbCr)
            frmMain.spSB.Write("B                   " & vbCr)
            frmMain.spSB.Write("C                   " & vbCr)
            frmMain.spSB.Write("D                   " & vbCr)
            frmMain.spSB.Write("E                   " & vbCr)
            frmMain.spSB.Write("F                   " & vbCr)
        End If
    End Sub
#End Region

#Region "Port"
    Private Sub lblPortSB_DoubleClick(sender As Object, e As EventArgs) Handles lblPortSB.DoubleClick
        ' PortOpen toggles the port, so True means it is now open and False means it was closed or
        ' failed to open.
        Select Case PortOpen(frmMain.spSB, "SB")
            Case True
                clsGeneral.MainStatusInfo("Port 'Scoreboard' opened!")
            Case False
                clsGeneral.MainStatusInfo("Port 'Scoreboard' closed!")
        End Select
    End Sub

    Private Sub lblPort1_DoubleClick(sender As Object, e As EventArgs) Handles lblPort1.DoubleClick
        Select Case PortOpen(spPort1, "1")
            Case True
                clsGeneral.MainStatusInfo("Port 1 opened!")
                ' Reading starts only after a successful open.
                BeginReadFromStream1()
            Case False
                clsGeneral.MainStatusInfo("Port 1 closed!")
        End Select
    End Sub

    Private Sub lblPort2_DoubleClick(sender As Object, e As EventArgs) Handles lblPort2.DoubleClick
        Select Case PortOpen(spPort2, "2")
            Case True
                clsGeneral.MainStatusInfo("Port 2 opened!")
                BeginReadFromStream2()
            Case False
                clsGeneral.MainStatusInfo("Port 2 closed!")
        End Select
    End Sub

    ''' <summary>
    ''' Toggles a serial port and returns True only when it has just been opened. sPortName picks
    ''' both the settings and the label. For example, "1" reads strCom1, strBaudRate1 and the other
    ''' settings ending in 1, and colours lblPort1. When an exception occurs, a message is shown,
    ''' the label colour is unchanged and the function returns the default False.
    ''' </summary>
    Private Function PortOpen(spPort As SerialPort, sPortName As String) As Boolean
        Try
            If spPort.IsOpen = True Then
                spPort.Close()
                Me.Controls("lblPort" & sPortName).BackColor = Color.IndianRed
                Return False
            Else
                spPort.PortName = My.Settings("strCom" & sPortName)
                spPort.BaudRate = My.Settings("strBaudRate" & sPortName)
                ' Only the exact strings "vbCr" and "vbCrLf" change NewLine. Any other value
                ' leaves the port's previous NewLine.
                If My.Settings("strNewLine" & sPortName) = "vbCr" Then
                    spPort.NewLine = vbCr
                ElseIf My.Settings("strNewLine" & sPortName) = "vbCrLf" Then
                    spPort.NewLine = vbCrLf
                End If
                ' A handshake or parity value not listed leaves the port's current setting.
                Select Case My.Settings("strHandshake" & sPortName)
                    Case "None"
                        spPort.Handshake = Handshake.None
                    Case "RequestToSend"
                        spPort.Handshake = Handshake.RequestToSend
                    Case "RequestToSendXOnXOff"
                        spPort.Handshake = Handshake.RequestToSendXOnXOff
                    Case "XOnXOff"
                        spPort.Handshake = Handshake.XOnXOff
                End Select
                Select Case My.Settings("strParity" & sPortName)
                    Case "Even"
                        spPort.Parity = Parity.Even
                    Case "Mark"
                        spPort.Parity = Parity.Mark
                    Case "None"
                        spPort.Parity = Parity.None
                    Case "Odd"
                        spPort.Parity = Parity.Odd
                    Case "Space"
                        spPort.Parity = Parity.Space
                End Select
                ' These settings are converted implicitly to the port's numeric and enum types,
                ' and a bad value lands in the Catch block.
                spPort.StopBits = My.Settings("intStopBits" & sPortName)
                spPort.DataBits = My.Settings("intDataBits" & sPortName)
                spPort.ReadTimeout = My.Settings("strReadTimeout" & sPortName)

                ' The label turns green only after Open succeeds.
                spPort.Open()
                Me.Controls("lblPort" & sPortName).BackColor = Color.PaleGreen
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbInformation, "Port" & sPortName & "-Error")
        End Try
    End Function

#End Region

#Region "Alge"
    ''' <summary>
    ''' The label colour is the on/off state. Red creates and starts a new TimyUsb bound to this
    ''' form and subscribes to its lines. Green stops it. Any other colour does nothing.
    ''' </summary>
    Private Sub lblUSB_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUSB.DoubleClick
        If lblUSB.BackColor = Color.IndianRed Then
            lblUSB.BackColor = Color.PaleGreen
            timyUsb = New Alge.TimyUsb(Me)
            timyUsb.Start()
            AddHandler timyUsb.LineReceived, AddressOf timyUsb_LineReceived
        ElseIf lblUSB.BackColor = Color.PaleGreen Then
            lblUSB.BackColor = Color.IndianRed
            timyUsb.Stop()
        End If
    End Sub

#End Region

#Region "Our Events"
    Private Sub frmTiming_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim strLogFile As String
        strLogFile = Application.StartupPath & "\LOG1.txt"

        ' Closes both timing ports and stops the USB timer and the connection before the final
        ' save.
        spPort1.Close()
        spPort2.Close()

        timyUsb.Stop()
        StopConnection()

        ' PortOpen toggles the scoreboard port, which closes it when it is open.
        If My.Settings.strDeviceSB <> "Not Used" Then
            PortOpen(frmMain.spSB, "SB")
        End If

        SaveTiming()

        ' Failures while notifying and stopping the info server are ignored so closing can
        ' continue.
        Try
            InfoSystemServer.SendCommandToAll("\NoSrv")
            InfoSystemServer.Stop()
        Catch

        End Try

        ' Splitter positions are stored in settings for the next time the window opens.
        My.Settings.intSplitTimComp = spcTimComp.SplitterDistance
        My.Settings.intSplitCurrent = spcCurrent.SplitterDistance

    End Sub
#End Region

#Region "Timer"
    ''' <summary>
    ''' Only scroll mode does anything. Each tick shows the block starting at iCountSB and then
    ''' moves on by 3, so from 2 the sequence is 2, 5, 8 and so on.
    ''' </summary>
    Private Sub timTiming_Tick(sender As Object, e As EventArgs) Handles timTiming.Tick
        Select Case My.Settings.strSBMode
            Case "SCR"
                SetScoreboard(iCountSB)
                iCountSB += 3

                ' DoEvents lets the form handle pending messages after the scoreboard is written.
                Application.DoEvents()
            Case Else
                Exit Sub
        End Select
    End Sub

#End Region

    ''' <summary>
    ''' Shows the full exception text for any data error in the start list.
    ''' </summary>
    Private Sub dgvStartlist_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dgvStartlist.DataError
        MessageBox.Show("dgvStartlist:" & vbCrLf & e.Exception.ToString)
    End Sub

    ''' <summary>
    ''' DataError contexts are flags, so one error can show several of these messages in turn.
    ''' </summary>
    Private Sub dgvCurrent_DataError(sender As Object, e As DataGridViewDataErrorEventArgs)
        If e.Context = DataGridViewDataErrorContexts.Commit Then
            MessageBox.Show("Commit error")
        End If
        If e.Context = DataGridViewDataErrorContexts.CurrentCellChange Then
            MessageBox.Show("Cell change")
        End If
        If e.Context = DataGridViewDataErrorContexts.Parsing Then
            MessageBox.Show("parsing error")
        End If
        If e.Context = DataGridViewDataErrorContexts.LeaveControl Then
            MessageBox.Show("leave control error")
        End If

        ' For a ConstraintException, the row and cell are marked with error text and
        ' ThrowException is set to False so the grid does not rethrow.
        If (TypeOf (e.Exception) Is ConstraintException) Then
            Dim dg As DataGridView = CType(sender, DataGridView)
            dg.Rows(e.RowIndex).ErrorText = "an error"
            dg.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = "an error"

            e.ThrowException = False
        End If
    End Sub

End Class
