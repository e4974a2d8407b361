Imports System.Net.Sockets
Imports System.Threading
Imports System.Xml

Partial Public Class frmBIBs
    Inherits Form

#Region "Send Functions"

    Private Async Sub btnSendDrawAuto_Click(sender As Object, e As EventArgs) Handles btnSendDrawAuto.Click
        ' Ensure the TCP connection exists and is active before proceeding

        If Me.tcpFIS Is Nothing Then
            MessageBox.Show("The FIS-Host is not connected!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            ' get all rows
            Dim connDraw As New OleDb.OleDbConnection
            connDraw = clsDB.getConn(Application.StartupPath & "\SpoRes.accdb")
            Dim ordDraw As OleDb.OleDbDataReader
            ordDraw = clsDB.getRD("SELECT * FROM tabCom ORDER BY numDrawOrder", connDraw, False)
            ordDraw = clsDB.getRD("SELECT * FROM tabCom", connDraw, False)

            ' Start a new XML object
            Dim xmlWBIBs As XmlTextWriter = GetLivetimingSection()
            xmlWBIBs.WriteStartElement("raceevent")

            ' Insert XML nodes with command parameters based on the BIB table
            While ordDraw.Read()
                ' Competitors without a bib are skipped, so no empty drawbib node is sent.
                If Not IsDBNull(ordDraw("numBIB")) Then
                    xmlWBIBs.WriteStartElement("drawbib")
                    ' Concatenating with an empty string turns a DBNull code into an empty
                    ' attribute instead of throwing.
                    xmlWBIBs.WriteAttributeString("fiscode", "" & ordDraw("txtCode") & "")
                    xmlWBIBs.WriteElementString("bib", "" & ordDraw("numBIB") & "")
                    xmlWBIBs.WriteEndElement()
                End If
            End While

            ' Close the XML object
            xmlWBIBs.WriteEndElement()
            ' Close ends any elements still open and flushes the writer, so all output is written
            ' before the send.
            xmlWBIBs.Close()
            xmlWBIBs = Nothing

            ' Send the XML string to the FIS-Livetiming host
            Await SendToFIS(sXmlFile)

            ' The database connection stays open until the send has finished.
            connDraw.Close()

        End If

    End Sub

    Private Async Sub btnSendDrawSelection_Click(sender As Object, e As EventArgs) Handles btnSendDrawSelection.Click

        If dgvBIBs.CurrentRow Is Nothing Then Exit Sub

        ' Ensure the TCP connection exists and is active before proceeding
        If Me.tcpFIS Is Nothing Then
            MessageBox.Show("The FIS-Host is not connected!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            ' get all rows
            Dim connDraw As New OleDb.OleDbConnection
            connDraw = clsDB.getConn(Application.StartupPath & "\SpoRes.accdb")
            Dim ordDraw As OleDb.OleDbDataReader
            ordDraw = clsDB.getRD("SELECT * FROM tabCom ORDER BY numDrawOrder", connDraw, False)
            ordDraw = clsDB.getRD("SELECT * FROM tabCom", connDraw, False)

            ' Start a new XML object
            Dim xmlWBIBs As XmlTextWriter = GetLivetimingSection()
            xmlWBIBs.WriteStartElement("raceevent")

            ' Adds the current row to the selection, so the current row is sent even when no rows
            ' were selected.
            Dim selectedRowIndex As Integer = dgvBIBs.CurrentRow.Index
            dgvBIBs.CurrentRow.Selected = True

            For Each row As DataGridViewRow In dgvBIBs.SelectedRows
                ' Insert XML nodes with command parameters based on the selected rows
                xmlWBIBs.WriteStartElement("drawbib")
                xmlWBIBs.WriteAttributeString("fiscode", "" & row.Cells("txtCode").Value & "")
                xmlWBIBs.WriteElementString("bib", "" & row.Cells("numBIB").Value & "")
                xmlWBIBs.WriteEndElement()
            Next

            ' Close the XML object
            xmlWBIBs.WriteEndElement()
            xmlWBIBs.Close()
            xmlWBIBs = Nothing

            ' Send the XML string to the FIS-Livetiming host
            Await SendToFIS(sXmlFile)

            connDraw.Close()

            ' set focus to next row after action
            If selectedRowIndex + 1 < dgvBIBs.Rows.Count Then
                dgvBIBs.CurrentCell = dgvBIBs.Rows(selectedRowIndex + 1).Cells("numBIB")
            End If
            If Me.ckbActiveTable.Checked Then
                ' set focus
                dgvBIBs.Select()
            End If

        End If

    End Sub

    Private Async Sub btnSendDrawAvailable_Click(sender As Object, e As EventArgs) Handles btnSendDrawAvailable.Click

        ' Start a new XML object
        Dim xmlWBIBs As XmlTextWriter = GetLivetimingSection()
        xmlWBIBs.WriteStartElement("command")

        ' Insert XML node with the command
        xmlWBIBs.WriteElementString("drawavailable", "")
        xmlWBIBs.WriteEndElement()
        xmlWBIBs.Close()
        xmlWBIBs = Nothing

        ' Send the XML string to the FIS-Livetiming host
        Await SendToFIS(sXmlFile)

    End Sub

    Private Async Sub btnSendScheduled_Click(sender As Object, e As EventArgs) Handles btnSendScheduled.Click

        ' get the current run
        Dim connDraw As New OleDb.OleDbConnection
        connDraw = clsDB.getConn(Application.StartupPath & "\SpoRes.accdb")
        Dim ordDraw As OleDb.OleDbDataReader
        ordDraw = clsDB.getRD("SELECT * FROM tabRns WHERE RunID = " & My.Settings.intRun & "", connDraw, True)

        Dim sTime As String = ordDraw("txtRStT")
        ordDraw.Close()
        connDraw.Close()
        Dim sDate As Date = My.Settings.datDate

        ' Start a new XML object
        Dim xmlWBIBs As XmlTextWriter = GetLivetimingSection()
        xmlWBIBs.WriteStartElement("scheduled")
        xmlWBIBs.WriteAttributeString("runno", "" & My.Settings.intRun & "")
        ' Date parts are written without padding: 5 March gives month 3 and day 5.
        xmlWBIBs.WriteElementString("year", "" & Year(sDate) & "")
        xmlWBIBs.WriteElementString("month", "" & Month(sDate) & "")
        xmlWBIBs.WriteElementString("day", "" & DateAndTime.Day(sDate) & "")
        ' The same start time goes into both cettime and loctime, unchanged.
        xmlWBIBs.WriteElementString("cettime", sTime)
        xmlWBIBs.WriteElementString("loctime", sTime)
        xmlWBIBs.WriteEndElement()
        xmlWBIBs.Close()
        xmlWBIBs = Nothing

        ' Send the XML string to the FIS-Livetiming host
        Await SendToFIS(sXmlFile)

    End Sub

#End Region

#Region "FIS-Connection"
    Private Async Sub SendFisMessage(ByVal sMessage As String)

        ' Start a new XML object
        Dim xmlWBIBs As XmlTextWriter = GetLivetimingSection()
        xmlWBIBs.WriteStartElement("message")
        ' The message is written as element text, so the writer escapes characters such as < and
        ' &.
        xmlWBIBs.WriteElementString("text", sMessage)
        xmlWBIBs.WriteEndElement()
        xmlWBIBs.Close()
        xmlWBIBs = Nothing

        ' Send the XML string to the FIS-Livetiming host
        Await SendToFIS(sXmlFile)

    End Sub

    Private Async Sub FisConnOpen()

        ' Acts as a toggle: with no client a connection is started, otherwise the existing one is
        ' stopped.
        If Me.tcpFIS Is Nothing Then
            ' Attempt to start the connection asynchronously
            Await StartConnection()
            My.Settings.blnFisLiveConn = True
        Else
            StopConnection()
            My.Settings.blnFisLiveConn = False
        End If

    End Sub

    Private Async Function StartConnection() As Task

        Try
            ' tcpFIS is assigned before connecting, and the Catch sets it back to Nothing, so the
            ' send handlers see "not connected" after a failed attempt.
            Me.tcpFIS = New TcpClient()
            ' Connect asynchronously
            Await Me.tcpFIS.ConnectAsync(Net.Dns.GetHostEntry(My.Settings.strFisLivetimingHost).AddressList(0), CInt(My.Settings.strFisLivetimingPort))
            ' Retrieve the network stream for reading and writing  
            Me.fisStream = Me.tcpFIS.GetStream()
            ' Start reading messages from the server in the background
            StartReading()
        Catch ex As Exception
            ' Handle connection errors
            tcpFIS = Nothing
            ' Retry after a delay
            Task.Run(Async Function()
                         RetryConnection()
                     End Function)
        End Try

        ' Call the update UI method (this can also run synchronously)
        UpdateFisStatusUI()

    End Function

    Private Async Sub RetryConnection()
        ' Retries repeat every five seconds with no limit, because a failed StartConnection
        ' schedules the next RetryConnection in turn.
        Thread.Sleep(5000) ' Wait for 5 seconds before retrying
        Await StartConnection()
    End Sub

#End Region

End Class
