' Handles the second-run start order and the FIS live-timing link for the bib form. Picking the
' second tab binds a filtered, sorted live view of the `tabCom` table in `ds` to a grid. The
' prepare button rewrites the run-2 number and status columns of that same table, so the grid
' shows the result. Other handlers open the FIS connection, the settings dialog or a web page
' built from the race codex in the local database. The communication region tears down the TCP
' client and stream, starts a numbered live-timing XML file, and refreshes the UI on the form's
' thread.
Imports System.Data

Imports System.Text
Imports System.Xml

Imports SpoResFIS.clsDB
Imports System.Net.Sockets

Partial Public Class frmBIBs
    Inherits System.Windows.Forms.Form

#Region "Events - Form"


    Private Sub tbcBIBs_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tbcBIBs.SelectedIndexChanged


        ' Only index 1 does any work; selecting index 0 or 2 leaves the grids untouched.
        Select Case tbcBIBs.SelectedIndex

            Case 0
            Case 1
                Dim dvCom As New DataView(ds.Tables("tabCom"))
                ' Only competitors with a first-run status of OK1 appear. Because `txtStatus2` is
                ' sorted as text descending, "PRE2" rows come before "DNQ2" rows, and each group
                ' is then ordered by `numR2N` and first-run time.
                dvCom.RowFilter = "txtStatus1 = 'OK1'"
                dvCom.Sort = "txtStatus2 DESC, numR2N, numT1T"
                With dgvStartOrder2
                    ' A DataView tracks its table, so edits made by the prepare button appear here
                    ' without rebinding.
                    .DataSource = dvCom
                    .ColumnHeadersHeight = 25
                    .Columns("CompID").Visible = False
                    .Columns("numBIB").HeaderText = "BIB"
                    .Columns("numBIB").Width = 50
                    .Columns("numBIB").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("numBIB").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("Name").HeaderText = "Name"
                    .Columns("Name").Width = 200
                    .Columns("Name").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .Columns("Name").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .Columns("Name").ReadOnly = True
                    .Columns("txtNat").HeaderText = "Nation"
                    .Columns("txtNat").Width = 75
                    .Columns("txtNat").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("txtNat").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("txtNat").ReadOnly = True
                    .Columns("numPtsAct").Visible = False
                    .Columns("numR1N").Visible = False
                    .Columns("numR2N").HeaderText = "#"
                    .Columns("numR2N").Width = 50
                    .Columns("numR2N").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("numR2N").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("numR2N").DisplayIndex = 1
                    .Columns("numR3N").Visible = False
                    .Columns("numR1N").Visible = False
                    .Columns("txtStatus2").HeaderText = "Status"
                    .Columns("txtStatus2").Width = 75
                    .Columns("txtStatus2").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .Columns("txtStatus2").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ' Display index 16 pushes the status column towards the right end of the
                    ' visible columns.
                    .Columns("txtStatus2").DisplayIndex = 16
                    .Columns("txtT1T").HeaderText = "Time 1"
                    .Columns("txtT1T").Width = 75
                    .Columns("txtT1T").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Columns("txtT1T").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    .Columns("numT1T").Visible = False
                    .Columns("numT2T").Visible = False
                    .Columns("txtT2T").Visible = False
                    .Columns("numT1R").Visible = False
                    .Columns("numT2R").Visible = False
                    .Columns("txtStatus1").Visible = False
                    .Columns("txtStatus3").Visible = False
                    .Columns("txtStatusT").Visible = False
                    .Columns("numR1Sort").Visible = False
                    .Columns("numR2Sort").Visible = False
                    .Columns("numR3Sort").Visible = False
                    .Columns("txtR1SToD").Visible = False
                    .AlternatingRowsDefaultCellStyle.BackColor = Color.LightBlue
                    .AllowUserToAddRows = False
                End With
            Case 2
        End Select

    End Sub

    Private Sub btnPrepareRun2_Click(sender As Object, e As EventArgs) Handles btnPrepareRun2.Click

        Dim dtCom As DataTable = ds.Tables("tabCom")
        Dim drcCom() As DataRow

        ' CInt throws if either text box holds non-numeric text, and nothing has been changed at
        ' that point.
        Dim intLimit As Integer = CInt(txtCompLimit2.Text)
        Dim intReverse As Integer = CInt(txtCompReverse2.Text)
        Dim n As Integer = 1

        ' Any row with a run-2 number counts as an existing order; answering No leaves the table
        ' untouched.
        drcCom = dtCom.Select("numR2N IS NOT NULL")
        If drcCom.Count > 0 Then
            If MessageBox.Show("Attention:" & vbCrLf & vbCrLf _
                               & "A starting order for 2nd run already exists!" & vbCrLf _
                               & "Do you want to prepare an new starting order?", _
                               "SpoResFIS", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
        End If

        ' Every run-2 number is cleared, and earlier DNQ2 marks are undone, so a repeated
        ' preparation starts clean. Other `txtStatus3` values are kept.
        For Each drCO As DataRow In dtCom.Rows
            drCO("numR2N") = DBNull.Value
            If CStr(Nz(drCO("txtStatus3"))) = "DNQ2" Then
                drCO("txtStatus3") = DBNull.Value
                drCO("numR2Sort") = DBNull.Value
            End If
        Next

        ' Competitors who did not finish run 1 with OK1 carry their run-1 status into the run-2
        ' status.
        drcCom = dtCom.Select("txtStatus1 <> 'OK1'")
        For I As Integer = 0 To drcCom.GetUpperBound(0)
            drcCom(I)("txtStatus2") = drcCom(I)("txtStatus1")
        Next

        ' The best `intReverse` ranks start in reverse order, with ties by ascending bib. With a
        ' reverse of 15, rank 15 gets number 1 and rank 1 gets number 15. This loop numbers the
        ' whole group without checking `intLimit`.
        drcCom = dtCom.Select("txtStatus1 = 'OK1' AND numT1R <= " & intReverse, "numT1R DESC, numBIB")
        For I As Integer = 0 To drcCom.GetUpperBound(0)
            drcCom(I)("numR2N") = n
            drcCom(I)("txtStatus2") = "PRE2"
            drcCom(I)("txtStatusT") = "PRE2"
            n = n + 1
        Next

        ' The remaining finishers follow in ascending rank, with ties by descending bib, until `n`
        ' passes the limit. With a limit of 30 and 15 reversed, ranks 16 to 30 get numbers 16 to
        ' 30, and then `n` = 31 stops the loop.
        drcCom = dtCom.Select("txtStatus1 = 'OK1' AND numT1R > " & intReverse, "numT1R, numBIB DESC")
        For I As Integer = 0 To drcCom.GetUpperBound(0)
            If n > intLimit Then Exit For
            drcCom(I)("numR2N") = n
            drcCom(I)("txtStatus2") = "PRE2"
            drcCom(I)("txtStatusT") = "PRE2"
            n = n + 1
        Next

        ' Finishers left without a number did not qualify; `numR2Sort` 3 and the DNQ2 status mark
        ' them for the later sort.
        drcCom = dtCom.Select(" txtStatus1 = 'OK1' AND numR2N  IS NULL")
        For I As Integer = 0 To drcCom.GetUpperBound(0)
            drcCom(I)("txtStatus2") = "DNQ2"
            drcCom(I)("numR2Sort") = 3
            drcCom(I)("txtStatus3") = "DNQ2"
            drcCom(I)("txtStatusT") = "DNQ2"
        Next

        ' These settings record that run 2 was prepared and with which reverse count.
        My.Settings.blnPreRun2 = True
        My.Settings.intRun2Reverse = intReverse

    End Sub

    Private Sub btnFisConnOpen_Click(sender As Object, e As EventArgs) Handles btnFisConnOpen.Click
        FisConnOpen()
    End Sub

    Private Sub btnLivetimingSettings_Click(sender As Object, e As EventArgs) Handles btnLivetimingSettings.Click
        frmSettingsLivetiming.ShowDialog()
    End Sub

    Private Sub btnLivelinkOpen_Click(sender As Object, e As EventArgs) Handles btnLivelinkOpen.Click

        Dim conData As New OleDb.OleDbConnection
        Dim drData As OleDb.OleDbDataReader
        Dim sCodex As String

        ' The race codex is read from the `tabRac` table of the local database and appended to the
        ' FIS live page address.
        conData = clsDB.getConn(Application.StartupPath & "\SpoRes.accdb")
        drData = clsDB.getRD("SELECT * FROM tabRac", conData, True)
        sCodex = drData.Item("txtCodex")
        Process.Start("http://live.fis-ski.com/liveal" & sCodex & ".htm")
        ' The connection is closed only after the browser has been launched.
        conData.Close()

    End Sub

    Private Sub btnSendDrawSelection_Enter(sender As Object, e As EventArgs) Handles btnSendDrawSelection.Enter
        ' The button is highlighted while it has focus, and the Leave handler restores its
        ' colours.
        btnSendDrawSelection.BackColor = Color.Blue
        btnSendDrawSelection.ForeColor = Color.White
    End Sub

    Private Sub btnSendDrawSelection_Leave(sender As Object, e As EventArgs) Handles btnSendDrawSelection.Leave
        btnSendDrawSelection.BackColor = Color.White
        btnSendDrawSelection.ForeColor = Color.Black
    End Sub

    Private Sub btnSendMessage_Click(sender As Object, e As EventArgs) Handles btnSendMessage.Click

        ' `tcpFIS` being Nothing means no connection exists, so nothing is sent.
        If tcpFIS Is Nothing Then
            MessageBox.Show("The FIS-Host is not connected!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        SendFisMessage(txtMessage.Text)

    End Sub


#End Region

#Region "FIS Communication"


    Private Sub StopConnection()

        ' Each object is released in its own Try block, so an exception on the client, including a
        ' NullReferenceException when it is already Nothing, does not skip releasing the stream.
        ' Errors are ignored and the UI is refreshed either way.
        Try
            tcpFIS.Close()
            tcpFIS.Dispose()
            tcpFIS = Nothing
        Catch ex As Exception

        End Try

        Try
            fisStream.Dispose()
            fisStream = Nothing
        Catch ex As Exception

        End Try

        UpdateFisStatusUI()

    End Sub

    ''' <summary>
    ''' Returns an open writer that has only the document start and the root element written. The
    ''' caller must write the content, end the elements and close the writer. The FisLiveTiming
    ''' folder must exist, or the constructor throws.
    ''' </summary>
    Private Function GetLivetimingSection() As XmlTextWriter

        Dim conSQL As New OleDb.OleDbConnection
        Dim drdSQL As OleDb.OleDbDataReader
        Dim sCodex As String
        Dim xWriter As XmlTextWriter

        conSQL = clsDB.getConn(Application.StartupPath & "\SpoRes.accdb")
        drdSQL = clsDB.getRD("SELECT * FROM tabRac", conSQL, True)
        sCodex = drdSQL.Item("txtCodex")
        conSQL.Close()
        drdSQL = Nothing

        ' The file name uses the raw sequence number while the attribute pads it. Sequence 7 gives
        ' `Live<codex>_7.xml` with `sequence="00007"`.
        sXmlFile = Application.StartupPath & "\FisLiveTiming\" _
                & "Live" & sCodex & "_" & iFisSequence & ".xml"
        xWriter = New XmlTextWriter(sXmlFile, Encoding.UTF8)

        With xWriter
            .Formatting = Formatting.Indented
            .WriteStartDocument()
            .WriteStartElement("livetiming")
            .WriteAttributeString("timesamp", Format(Now, "HH:mm:ss"))
            .WriteAttributeString("sequence", Format(iFisSequence, "00000"))
            .WriteAttributeString("passwd", My.Settings.strFisLivetimingPW)
            .WriteAttributeString("codex", sCodex)
        End With

        ' The counter advances after use, so each call writes a new file. Storing it in the
        ' settings lets the numbering continue from that value.
        iFisSequence += 1
        My.Settings.intFisSequence = iFisSequence

        Return xWriter

    End Function

    Private Sub UpdateFisStatusUI()

        Dim blnConnected As Boolean = tcpFIS IsNot Nothing
        ' Invoke runs UpdateUI on the thread that owns the form's handle and waits for it, so
        ' callers on other threads can refresh the status.
        Invoke(Sub()
                   UpdateUI()
               End Sub)

    End Sub

    ''' <summary>
    ''' DBNull is replaced by `ValueIfNull` (an empty string by default), and any other value,
    ''' including Nothing, is returned unchanged. The prepare button relies on this so CStr does not
    ''' fail on a database null.
    ''' </summary>
    Private Function Nz(ByVal Value As Object, Optional ByVal ValueIfNull As Object = "") As Object

        If Value Is DBNull.Value Then
            Return ValueIfNull
        End If

        Return Value

    End Function

#End Region

End Class
