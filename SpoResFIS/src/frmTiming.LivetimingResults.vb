' Sends live timing data for the current run to the FIS host from the results form. Each button
' handler checks that tcpFIS exists, opens the local SpoRes.accdb, reads the tabCom rows whose
' status column for run iRuns holds one status, and writes one element per row under a raceevent
' element into the writer from GetLivetimingSection. After the writer is closed, SendToFIS reads
' sXmlFile back, records the text as a FisPacket in fisPackets and writes it as UTF-8 to
' fisStream. SendFisMessage follows the same order of writing, closing and sending for a free-text
' message.
Imports System.IO
Imports System.Net.Sockets
Imports System.Net
Imports System.Threading.Timer
Imports System.Text
Imports System.Data.OleDb
Imports System.Xml

Partial Public Class frmTiming
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Resends intermediate and finish results for every competitor whose status for the current
    ''' run is OK. The Finally block closes the database connection even when the query, the XML
    ''' writing or the send throws.
    ''' </summary>
    Private Async Sub btnSendResultAgain_Click(sender As Object, e As EventArgs) Handles btnSendResult.Click
        Dim oAccessConnectionSendResultAgain As OleDbConnection
        Dim oDataReaderSendResultAgain As OleDbDataReader

        If Not (Me.tcpFIS Is Nothing) Then
            oAccessConnectionSendResultAgain = clsDB.getConn(Application.StartupPath & "\SpoRes.accdb")
            Dim w As XmlTextWriter = Nothing
            Try

            ' Column and status names carry the run number, so with iRuns = 2 the filter reads
            ' txtStatus2 = 'OK2'.
            oDataReaderSendResultAgain = clsDB.getRD("SELECT * FROM tabCom WHERE txtStatus" & Me.iRuns & " = 'OK" & Me.iRuns & "'", oAccessConnectionSendResultAgain, False)

            w = Me.GetLivetimingSection
            With w
                .WriteStartElement("raceevent")
                Do While oDataReaderSendResultAgain.Read()
                    ' An intermediate element is written only when its rank column is not null. A
                    ' row with ranks at splits 1 and 3 but not 2 gives two inter elements followed
                    ' by one finish element.
                    If Not IsDBNull(oDataReaderSendResultAgain.Item("numT" & Me.iRuns & "I1R")) Then
                        .WriteStartElement("inter")
                        .WriteAttributeString("i", 1)
                        .WriteAttributeString("bib", oDataReaderSendResultAgain.Item("numBIB"))
                        .WriteElementString("time", oDataReaderSendResultAgain.Item("txtT" & Me.iRuns & "I1T"))
                        .WriteElementString("diff", oDataReaderSendResultAgain.Item("txtT" & Me.iRuns & "I1D"))
                        .WriteElementString("rank", oDataReaderSendResultAgain.Item("numT" & Me.iRuns & "I1R"))
                        .WriteEndElement()
                    End If
                    If Not IsDBNull(oDataReaderSendResultAgain.Item("numT" & Me.iRuns & "I2R")) Then
                        .WriteStartElement("inter")
                        .WriteAttributeString("i", 2)
                        .WriteAttributeString("bib", oDataReaderSendResultAgain.Item("numBIB"))
                        .WriteElementString("time", oDataReaderSendResultAgain.Item("txtT" & Me.iRuns & "I2T"))
                        .WriteElementString("diff", oDataReaderSendResultAgain.Item("txtT" & Me.iRuns & "I2D"))
                        .WriteElementString("rank", oDataReaderSendResultAgain.Item("numT" & Me.iRuns & "I2R"))
                        .WriteEndElement()
                    End If
                    If Not IsDBNull(oDataReaderSendResultAgain.Item("numT" & Me.iRuns & "I3R")) Then
                        .WriteStartElement("inter")
                        .WriteAttributeString("i", 3)
                        .WriteAttributeString("bib", oDataReaderSendResultAgain.Item("numBIB"))
                        .WriteElementString("time", oDataReaderSendResultAgain.Item("txtT" & Me.iRuns & "I3T"))
                        .WriteElementString("diff", oDataReaderSendResultAgain.Item("txtT" & Me.iRuns & "I3D"))
                        .WriteElementString("rank", oDataReaderSendResultAgain.Item("numT" & Me.iRuns & "I3R"))
                        .WriteEndElement()
                    End If
                    ' The finish element is written for each row without a null check, using the
                    ' run-level columns, for example txtT2T, txtT2D and numT2R for run 2.
                    .WriteStartElement("finish")
                    .WriteAttributeString("bib", oDataReaderSendResultAgain.Item("numBIB"))
                    .WriteElementString("time", oDataReaderSendResultAgain.Item("txtT" & Me.iRuns & "T"))
                    .WriteElementString("diff", oDataReaderSendResultAgain.Item("txtT" & Me.iRuns & "D"))
                    .WriteElementString("rank", oDataReaderSendResultAgain.Item("numT" & Me.iRuns & "R"))
                    .WriteEndElement()
                Loop
                ' The second end call closes an element that was opened before raceevent. Since no
                ' such element is opened in this method, it must come from GetLivetimingSection.
                .WriteEndElement()
                .WriteEndElement()
                .Close()
            End With
            ' The writer is closed before the send so that SendToFIS reads finished XML from
            ' sXmlFile.
            Await SendToFIS(Me.sXmlFile)

            Finally
                If w IsNot Nothing Then w.Close()
                oAccessConnectionSendResultAgain.Close()
            End Try
        Else
            MessageBox.Show("The FIS-Host is not connected!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub


    ''' <summary>
    ''' Sends a dns element carrying only the bib for each row whose run status is DNS plus the run
    ''' number, such as 'DNS1' for run 1.
    ''' </summary>
    Private Async Sub btnSendDns_Click(sender As Object, e As EventArgs) Handles btnSendDns.Click
        Dim oAccessConnectionSendDns As OleDbConnection
        Dim oDataReaderSendDns As OleDbDataReader

        If Not (Me.tcpFIS Is Nothing) Then
            oAccessConnectionSendDns = clsDB.getConn(Application.StartupPath & "\SpoRes.accdb")

            oDataReaderSendDns = clsDB.getRD("SELECT * FROM tabCom WHERE txtStatus" & Me.iRuns & " = 'DNS" & Me.iRuns & "'", oAccessConnectionSendDns, False)

            Dim w As XmlTextWriter = Me.GetLivetimingSection
            With w
                .WriteStartElement("raceevent")
                Do While oDataReaderSendDns.Read()
                    .WriteStartElement("dns")
                    .WriteAttributeString("bib", oDataReaderSendDns.Item("numBIB"))
                    .WriteEndElement()
                Loop
                .WriteEndElement()
                .Close()
            End With
            Await Me.SendToFIS(Me.sXmlFile)

            oAccessConnectionSendDns.Close()
        Else
            MessageBox.Show("The FIS-Host is not connected!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub


    ''' <summary>
    ''' Sends a dnf element with the bib for each row whose run status is DNF plus the run number,
    ''' such as 'DNF2' for run 2.
    ''' </summary>
    Private Async Sub btnSendDnf_Click(sender As Object, e As EventArgs) Handles btnSendDnf.Click
        Dim oAccessConnectionSendDnf As OleDbConnection
        Dim oDataReaderSendDnf As OleDbDataReader

        If Not (Me.tcpFIS Is Nothing) Then
            oAccessConnectionSendDnf = clsDB.getConn(Application.StartupPath & "\SpoRes.accdb")

            oDataReaderSendDnf = clsDB.getRD("SELECT * FROM tabCom WHERE txtStatus" & Me.iRuns & " = 'DNF" & Me.iRuns & "'", oAccessConnectionSendDnf, False)

            Dim w As XmlTextWriter = Me.GetLivetimingSection
            With w
                .WriteStartElement("raceevent")
                Do While oDataReaderSendDnf.Read()
                    .WriteStartElement("dnf")
                    .WriteAttributeString("bib", oDataReaderSendDnf.Item("numBIB"))
                    .WriteEndElement()
                Loop
                .WriteEndElement()
                .Close()
            End With
            Await Me.SendToFIS(Me.sXmlFile)

            oAccessConnectionSendDnf.Close()
        Else
            MessageBox.Show("The FIS-Host is not connected!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub


    ''' <summary>
    ''' Rows whose run status is DSQ plus the run number are sent as dq elements, each holding only
    ''' the bib.
    ''' </summary>
    Private Async Sub btnSendDsq_Click(sender As Object, e As EventArgs) Handles btnSendDsq.Click
        Dim oAccessConnectionSendDsq As OleDbConnection
        Dim oDataReaderSendDsq As OleDbDataReader

        If Not (Me.tcpFIS Is Nothing) Then
            oAccessConnectionSendDsq = clsDB.getConn(Application.StartupPath & "\SpoRes.accdb")

            oDataReaderSendDsq = clsDB.getRD("SELECT * FROM tabCom WHERE txtStatus" & Me.iRuns & " = 'DSQ" & Me.iRuns & "'", oAccessConnectionSendDsq, False)

            Dim w As XmlTextWriter = Me.GetLivetimingSection
            With w
                .WriteStartElement("raceevent")
                Do While oDataReaderSendDsq.Read()
                    .WriteStartElement("dq")
                    .WriteAttributeString("bib", oDataReaderSendDsq.Item("numBIB"))
                    .WriteEndElement()
                Loop
                .WriteEndElement()
                .Close()
            End With
            Await Me.SendToFIS(Me.sXmlFile)

            oAccessConnectionSendDsq.Close()
        Else
            MessageBox.Show("The FIS-Host is not connected!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Wraps a free-text message in a message element with a text child and sends it through the
    ''' same file-based path as the result handlers.
    ''' </summary>
    Private Async Sub SendFisMessage(sMessage As String)

        Dim w As XmlTextWriter = Me.GetLivetimingSection
        With w
            .WriteStartElement("message")
            .WriteElementString("text", sMessage)
            .WriteEndElement()
            .Close()
        End With
        Await Me.SendToFIS(Me.sXmlFile)

    End Sub

    ''' <summary>
    ''' Records the file's XML as a packet and sends it to the open stream. Any failure while
    ''' reading the file, writing or flushing stops the connection.
    ''' </summary>
    Private Async Function SendToFIS(sFileToSend As String) As Task

        Try
            Dim sXml As String = ""

            ' The whole file is read as text, so the same characters the XML writer produced are
            ' both stored in the packet and sent.
            Using sr As New StreamReader(sFileToSend)
                sXml = Await sr.ReadToEndAsync
            End Using

            ' -1 marks an unknown sequence. It stays when the text does not parse, when the first
            ' node is not an element, or when the sequence attribute is missing and its integer
            ' conversion throws.
            Dim iSequence As Integer = -1
            ' Errors in reading the sequence are swallowed here so they never close the
            ' connection or keep the packet from being sent.
            Try
                Dim doc As XDocument = XDocument.Parse(sXml)
                ' The root's sequence attribute is converted through XAttribute's integer
                ' conversion, so sequence="17" gives 17.
                iSequence = CInt(CType(doc.FirstNode, XElement).Attribute("sequence"))
            Catch

            End Try
            Dim p As New FisPacket

            p.SequenceNumber = iSequence
            p.XmlText = sXml

            ' The packet is recorded before it is written, so that the host's answer, which can
            ' be read at once, finds it.
            Me.fisPackets.Add(p)
            ' UpdateFisPacketStatus is called after the add so that it sees the new packet.
            Me.UpdateFisPacketStatus()

            ' The text goes out as raw UTF-8 bytes. No length prefix or delimiter is added here.
            Dim sendBuffer As Byte() = encoding.UTF8.GetBytes(sXml)
            Await Me.fisStream.WriteAsync(sendBuffer, 0, sendBuffer.Length)
            ' Flushing pushes the packet out at once instead of leaving it buffered in the stream.
            Await Me.fisStream.FlushAsync()

        Catch ex As Exception
            ' StopConnection runs before the message box, so the connection is already down while
            ' the user reads the message. A packet added to fisPackets before the failing write
            ' stays in the list.
            Me.StopConnection()
            MessageBox.Show("Fehler beim Senden an FIS Server, Verbindung wird geschlossen " & ex.Message)
        End Try

    End Function

End Class
