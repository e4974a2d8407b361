' Connects the timing form to two outside parties: display clients served through
' InfoSystemServer, and a FIS live-timing host over TCP. Display clients get backslash-prefixed,
' semicolon-separated lines built from the rows of the tabCom table, sent either to one client
' when it reports in or to all clients from the menu. On the FIS side, tcpFIS and fisStream are
' the shared connection state: StartConnection sets both and starts StartReading, StopConnection
' clears both, and UpdateFisStatusUI reflects each change on the button. Host replies are matched
' by sequence number to entries in fisPackets to mark them acknowledged, while
' GetLivetimingSection numbers each outgoing XML file. An Excel sheet reader is also included.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Xml

Partial Public Class frmTiming
	Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

	''' <summary>
	''' Handling this event replaces the grid's default error dialog with the full exception text.
	''' </summary>
	Private Sub dgvFinished_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dgvFinished.DataError
		MessageBox.Show("dgvFinished:" & vbNewLine & e.Exception.ToString)
	End Sub

#Region "MelvadexServer"

	Private Sub mnuConnectionOpen_Click(sender As System.Object, e As System.EventArgs) Handles mnuConnectionOpen.Click
		InfoSystemServer.Start()
	End Sub

	''' <summary>
	''' Updates the client count on the UI thread, then sends the start list to this client alone.
	''' The empty Catch lets a failed count display still be followed by the start list.
	''' </summary>
	Private Sub ClientInfoReceived(server As valdaLio, client As valdaLioClient, ByVal clientInfo As String)

		Try
			If Me.InvokeRequired() Then
				Me.Invoke(New System.Windows.Forms.MethodInvoker(Sub() SetMainStatusInfo(server.ConnectedClientsCount)))
			Else
				SetMainStatusInfo(server.ConnectedClientsCount)
			End If
		Catch ex As Exception
		End Try

		' The lambda binds clientInfo, so each line SendStartlist produces goes only to the client
		' that reported.
		SendStartlist(Sub(sLine) server.SendCommandToOne(sLine, clientInfo))

	End Sub

	''' <summary>The start list as a display gets it, handed line by line to send.</summary>
	Private Sub SendStartlist(send As Action(Of String))
		Dim sText As String = ""
		Dim dt = ds.Tables("tabCom")


		' The header line carries race name, run number and intermediate count before any
		' competitor line.
		send("\Ini;" & My.Settings.strRaceName1 & ";" & My.Settings.intRun & ";" & My.Settings.intIntermediate & ";")
		For Each row As DataRow In dt.Rows

			' Run-specific column names come from iRuns. With iRuns = 2 this reads numR2N and
			' numR2I1T to numR2I3T, while all three finish times numR1FT to numR3FT are always
			' sent. DBNull fields become empty text, so each line keeps the same number of fields.
			sText = "\Comp;" & row("numR" & iRuns & "N").ToString & ";" & row("numBIB").ToString & ";" & row("Name").ToString & ";" & row("txtNat").ToString & ";" & row("txtClub").ToString & ";" & row("numR1FT").ToString & ";" & row("numR2FT").ToString & ";" & row("numR3FT").ToString & ";" & row("numR" & iRuns & "I1T").ToString & ";" & row("numR" & iRuns & "I2T").ToString & ";" & row("numR" & iRuns & "I3T").ToString & ";" & row("txtStatusT").ToString & ";"

			Debug.Print(sText)
			send(sText)
		Next
		' The closing marker lets the receiver tell the list is complete.
		send("\CompEnd")

	End Sub

	Private Sub mnuConnectionClose_Click(sender As System.Object, e As System.EventArgs) Handles mnuConnectionClose.Click
		' The notice is broadcast before Stop, while clients are still connected to receive it.
		InfoSystemServer.SendCommandToAll("\NoSrv")
		InfoSystemServer.Stop()
	End Sub

	Private Sub mnuShowIP_Click(sender As System.Object, e As System.EventArgs) Handles mnuShowIP.Click
		' bSrvOn is kept current by server_ServerOn.
		If bSrvOn = True Then
			MessageBox.Show(InfoSystemServer.IPAdress, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
		Else
			MessageBox.Show("Server not started!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
		End If
	End Sub

	Private Sub mnuInfoSystemsConnected_Click(sender As System.Object, e As System.EventArgs) Handles mnuInfoSystemsConnected.Click
		If bSrvOn = True Then
			MessageBox.Show("Current connected Info-Systems:" & vbNewLine & vbNewLine & InfoSystemServer.ConnectedClientsInfo, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
		Else
			MessageBox.Show("Server not started!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
		End If
	End Sub

	Private Sub mnuInfoSystemsInitialize_Click(sender As System.Object, e As System.EventArgs) Handles mnuInfoSystemsInitialize.Click
		If bSrvOn = True Then
			' When the server is off, the click does nothing.
			InfoSystemServer.SendCommandToAll("\IniNew")
		Else
		End If

	End Sub

	Private Sub mnuInfoSystemsSendStartlist_Click(sender As System.Object, e As System.EventArgs) Handles mnuInfoSystemsSendStartlist.Click
		' Produces the same lines as the per-client path but broadcasts each one.
		SendStartlist(AddressOf InfoSystemServer.SendCommandToAll)
	End Sub

	Private Sub mnuInfoSystemsSendTimes_Click(sender As System.Object, e As System.EventArgs) Handles mnuInfoSystemsSendTimes.Click
		Dim sText As String = ""
		' Opens the file relative to the current working directory in append mode, so each send
		' adds to earlier logs.
		Dim LogText As New StreamWriter("LogTimes", True)

		Dim dt = ds.Tables("tabCom")
		For Each row As DataRow In dt.Rows
			iInfoSequence += 1

			' Time lines carry fewer fields than start list lines: finish times of runs 1 and 2
			' and intermediates 1 and 2 only.
			sText = "\Times;" _
				  & row("numR" & iRuns & "N").ToString & ";" _
				  & row("numBIB").ToString & ";" _
				  & row("numR1FT").ToString & ";" _
				  & row("numR2FT").ToString & ";" _
				  & row("numR" & iRuns & "I1T").ToString & ";" _
				  & row("numR" & iRuns & "I2T").ToString & ";" _
				  & row("txtStatusT").ToString & ";"

			InfoSystemServer.SendCommandToAll(sText)
			Debug.Print(sText)
			LogText.WriteLine(sText)

		Next

		LogText.Close()

	End Sub
	Private Sub mnuInfoSystemSendCurrent_Click(sender As System.Object, e As System.EventArgs) Handles mnuInfoSystemSendCurrent.Click
		If bSrvOn = True Then
			InfoSystemServer.SendCommandToAll("\Curr;" & mnuInfoSystemSendCurrentBIB.ToString)
		End If

	End Sub

	''' <summary>
	''' The event may come from a non-UI thread, so only the flag is set directly and the menu is
	''' updated through Invoke.
	''' </summary>
	Private Sub server_ServerOn(ByVal obj As Object, ByVal SrvOn As Boolean) Handles InfoSystemServer.ServerOn
		bSrvOn = SrvOn

		If Me.InvokeRequired() Then
			Me.Invoke(New System.Windows.Forms.MethodInvoker(Sub() ShowSrvStatus(SrvOn)))
		Else
			ShowSrvStatus(SrvOn)
		End If

	End Sub

	Private Sub ShowSrvStatus(ByVal SrvOn As Boolean)
		If SrvOn = True Then
			mnuInfoSystem.BackColor = Color.DarkGreen
			mnuInfoSystem.ForeColor = Color.White
			clsGeneral.MainStatusInfo("Info-Server online!")

		Else
			mnuInfoSystem.BackColor = Color.IndianRed
			mnuInfoSystem.ForeColor = Color.Black
			clsGeneral.MainStatusInfo("Info-Server offline!")
		End If


	End Sub

	Private Sub SetMainStatusInfo(ByVal iCount As Integer)
		' Shows the count in the menu caption, e.g. "Info System (3)".
		mnuInfoSystem.Text = "Info System (" & iCount & ")"

	End Sub

#End Region

	Private Sub btnLivetimingSettings_Click(sender As System.Object, e As System.EventArgs) Handles btnLivetimingSettings.Click
		frmSettingsLivetiming.ShowDialog()


	End Sub

	Private Sub btnFisConnOpen_Click(sender As Object, e As EventArgs) Handles btnFisConnOpen.Click
		FisConnOpen()
	End Sub


	''' <summary>
	''' Each step has its own Try so that a failure closing the client still disposes the stream.
	''' Setting both to Nothing is what the rest of the code reads as "not connected".
	''' </summary>
	Private Sub StopConnection()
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

	Private Sub btnLivelinkOpen_Click(sender As Object, e As EventArgs) Handles btnLivelinkOpen.Click
		Dim strRaceCodex As String = My.Settings.strCompCodex
		' With no codex set, a message is shown and no page is opened.
		If strRaceCodex = "" Or IsDBNull(strRaceCodex) Then
			MessageBox.Show("Can't find the RaceCodex!")
			Return
		End If
		' Opens the codex-specific live page in the default browser through the shell.
		Process.Start("http://live.fis-ski.com/liveal" & strRaceCodex & ".htm")
	End Sub

	''' <summary>
	''' A single click copies the message into the text box for editing; a double click sends it
	''' unchanged.
	''' </summary>
	Private Sub lsbFisMessages_MouseClick(sender As Object, e As MouseEventArgs) Handles lsbFisMessages.MouseClick
		If lsbFisMessages.SelectedItem IsNot Nothing Then
			txtFisMessage.Text = lsbFisMessages.SelectedItem.ToString()
		End If
	End Sub

	Private Sub lsbFISMessages_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles lsbFisMessages.MouseDoubleClick
		If tcpFIS Is Nothing Then
			MessageBox.Show("The FIS-Host is not connected!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
		ElseIf lsbFisMessages.SelectedItem IsNot Nothing Then
			SendFisMessage(lsbFisMessages.SelectedItem.ToString)
		End If
	End Sub

	Private Sub btnSendFisMessage_Click(sender As Object, e As EventArgs) Handles btnSendFisMessage.Click
		If tcpFIS Is Nothing Then
			MessageBox.Show("The FIS-Host is not connected!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
		Else
			SendFisMessage(txtFisMessage.Text)
		End If
	End Sub

	''' <summary>
	''' Builds Live&lt;codex&gt;_&lt;sequence&gt;.xml under the FisLiveTiming folder and returns the
	''' writer with the root element still open, so the caller adds the content and closes it. With
	''' iFisSequence = 7 the file ends in _7, the attribute reads "00007", and 8 is stored for the
	''' next call.
	''' </summary>
	Private Function GetLivetimingSection() As XmlTextWriter
		Dim strRaceCodex As String = My.Settings.strCompCodex
		sXmlFile = (Application.StartupPath & "\FisLiveTiming\Live" & strRaceCodex & "_" & iFisSequence & ".xml")
		Dim xml As New XmlTextWriter(sXmlFile, System.Text.Encoding.UTF8)
		With xml
			.Formatting = System.Xml.Formatting.Indented
			.WriteStartDocument()

			.WriteStartElement("livetiming")
			.WriteAttributeString("timesamp", Format(Now(), "HH:mm:ss"))
			.WriteAttributeString("sequence", Format(iFisSequence, "00000"))
			.WriteAttributeString("passwd", My.Settings.strFisLivetimingPW)
			.WriteAttributeString("codex", strRaceCodex)
		End With
		iFisSequence += 1

		My.Settings.intFisSequence = iFisSequence

		Return xml
	End Function

	''' <summary>
	''' Rebuilds the list from fisPackets and selects the last entry so the newest is visible; with
	''' no packets the index is -1 and nothing is selected.
	''' </summary>
	Private Sub UpdateFisPacketStatus()
		lblFisPackets.Items.Clear()
		For Each fisPacket In fisPackets
			lblFisPackets.Items.Add(fisPacket)
		Next
		lblFisPackets.SelectedIndex = lblFisPackets.Items.Count - 1
	End Sub

	Private Sub UpdateFisStatusUI()
		' The state is read before Invoke, so the lambda shows the state at the time of the call.
		Dim bConnected As Boolean = tcpFIS IsNot Nothing
		' Invoke is always used because this is reached from pool threads. It needs the form's
		' handle to exist: a closed form, whose connection closed with it, shows nothing.
		If IsDisposed Then Exit Sub
		Me.Invoke(Sub()
					  If Not bConnected Then
						  btnFisConnOpen.Text = "open connection"
						  btnFisConnOpen.BackColor = Color.IndianRed
					  Else
						  btnFisConnOpen.Text = "close connection"
						  btnFisConnOpen.BackColor = Color.PaleGreen
					  End If
				  End Sub)
	End Sub

	''' <summary>
	''' Returns the fallback, empty text by default, in place of DBNull.
	''' </summary>
	Private Function Nz(Value As Object, Optional ValueIfNull As Object = "") As Object
		If Value Is DBNull.Value Then Return ValueIfNull
		Return Value
	End Function

	''' <summary>
	''' Returns Nothing for a missing file. Names containing ".xlsx" use the ACE provider and others
	''' use Jet; HDR takes the first row as column names. Only the first table in the schema list is
	''' read.
	''' </summary>
	Function xls2Datatable(Dateiname As String, Blattname As String) As DataTable
		Dim strTabelle As String
		Dim fiExcel As FileInfo
		Dim datTabelle As DataTable

		If File.Exists(Dateiname) = False Then Return Nothing

		fiExcel = New FileInfo(Dateiname)
		datTabelle = New DataTable

		Dim objConnection As New System.Data.OleDb.OleDbConnection
		If Dateiname.Contains(".xlsx") = True Then
			objConnection.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;" & "Data Source=" & Dateiname & ";" & "Extended Properties=""Excel 12.0 Xml;HDR=YES"";"
		Else
			objConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source=" & Dateiname & ";" & "Extended Properties=""Excel 8.0;HDR=Yes;IMEX=1"";"
		End If
		objConnection.Open()

		datTabelle = objConnection.GetOleDbSchemaTable(OleDbSchemaGuid.Tables, Nothing)

		strTabelle = DirectCast(datTabelle.Rows(0)("TABLE_NAME"), String)
		Dim objOleDBDataTable As OleDbCommand = New OleDbCommand("SELECT * FROM [" & strTabelle & "]", objConnection)
		' CloseConnection closes the connection together with the reader; KeyInfo makes the schema
		' report fields such as IsUnique.
		Dim objOleDBDataReader As OleDbDataReader = objOleDBDataTable.ExecuteReader(CommandBehavior.CloseConnection Or CommandBehavior.KeyInfo)

		Dim objSchemaTable As DataTable = objOleDBDataReader.GetSchemaTable()
		' One DataColumn per source column, copying type, nullability, read-only and uniqueness,
		' plus the maximum length for strings.
		Dim objSchemaColumns(objSchemaTable.Rows.Count - 1) As DataColumn
		For intI As Integer = 0 To objSchemaColumns.GetUpperBound(0)
			Dim objColumn As DataColumn = New DataColumn
			With objColumn
				.AllowDBNull = CType(objSchemaTable.Rows(intI)("AllowDBNull"), Boolean)
				.AutoIncrement = CType(objSchemaTable.Rows(intI)("IsAutoIncrement"), Boolean)
				.ColumnName = CType(objSchemaTable.Rows(intI)("ColumnName"), String)
				.DataType = CType(objSchemaTable.Rows(intI)("DataType"), Type)
				If .DataType Is GetType(String) Then
					.MaxLength = CInt(objSchemaTable.Rows(intI)("ColumnSize"))
				End If
				.ReadOnly = CType(objSchemaTable.Rows(intI)("IsReadOnly"), Boolean)
				.Unique = CType(objSchemaTable.Rows(intI)("IsUnique"), Boolean)
			End With
			objSchemaColumns(intI) = objColumn
		Next
		Dim datTable As DataTable = New DataTable
		datTable.Columns.AddRange(objSchemaColumns)

		'	Durch die Daten iterieren
		While objOleDBDataReader.Read

			Dim objDataRow As DataRow = datTable.NewRow
			For intI As Integer = 0 To objSchemaColumns.GetUpperBound(0)
				objDataRow(intI) = objOleDBDataReader(intI)
			Next
			datTable.Rows.Add(objDataRow)
		End While

		objOleDBDataReader.Close()
		objConnection.Close()

		Return datTable
	End Function
	Private Async Sub RetryConnection()
		' Waits on the form's thread, so that the connection it makes is read there too. A form
		' closed meanwhile connects no more.
		Await Task.Delay(5000)
		' Because StartConnection calls this again on failure, an unreachable host is retried
		' every five seconds until it connects or the form closes.
		If Not IsDisposed Then Await StartConnection()
	End Sub

	''' <summary>
	''' Toggles on whether tcpFIS is set. The setting is set to True after the first attempt whether
	''' or not it connected.
	''' </summary>
	Private Async Sub FisConnOpen()
		If tcpFIS Is Nothing Then
			Await StartConnection()
			My.Settings.blnFisLiveConn = True
		Else
			StopConnection()
			My.Settings.blnFisLiveConn = False
		End If
	End Sub

	Private Async Function StartConnection() As Task
		Try
			tcpFIS = New TcpClient()
			' The host name is resolved through DNS and the first address is used. The port is
			' parsed from a text setting, so a non-numeric value throws into the Catch and leads
			' to a retry.
			Await tcpFIS.ConnectAsync(Dns.GetHostEntry(My.Settings.strFisLivetimingHost).AddressList(0), CInt(My.Settings.strFisLivetimingPort))
			fisStream = tcpFIS.GetStream()
			StartReading()
		Catch ex As Exception
			' Clearing the client makes the UI show "disconnected" and lets a later click start
			' again.
			tcpFIS = Nothing
			RetryConnection()
		End Try
		UpdateFisStatusUI()
	End Function

	Private Async Sub StartReading()
		' A Visual Basic array bound gives ReceiveBufferSize + 1 bytes.
		Dim buffer As Byte() = New Byte(tcpFIS.ReceiveBufferSize) {}
		Dim fisAnswer As String = ""
		Try
			While fisStream.CanRead
				Dim read As Integer = Await fisStream.ReadAsync(buffer, 0, buffer.Length)
				' A read of 0 bytes means the host closed the connection.
				If read = 0 Then
					StopConnection()
					Exit While
				End If
				' Each whole XML reply read so far is taken in turn. A reply that lacks a sequence
				' attribute is skipped by the inner Catch and the loop keeps listening.
				fisAnswer &= System.Text.Encoding.UTF8.GetString(buffer, 0, read)

				Dim xml As XDocument = FisPacket.TakeReply(fisAnswer)
				While xml IsNot Nothing
					Try
						Dim sequence = CInt(DirectCast(xml.FirstNode, XElement).Attribute("sequence"))
						' Only the first packet with a matching sequence is marked; an unknown
						' sequence changes nothing, but the list is still refreshed.
						For Each fisPacket In fisPackets
							If fisPacket.SequenceNumber = sequence Then
								fisPacket.Acknowledged = True
								Exit For
							End If
						Next
						UpdateFisPacketStatus()
					Catch ex As Exception
						'keep listening
					End Try
					xml = FisPacket.TakeReply(fisAnswer)
				End While
			End While
		Catch ex As Exception
			' Any read error ends the loop and closes the connection; no retry is started from
			' here.
			StopConnection()
		End Try
	End Sub
End Class
