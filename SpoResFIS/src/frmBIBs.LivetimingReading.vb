' Keeps a TCP stream connection to a FIS host. Outgoing XML files are read, recorded in fisPackets
' under their sequence attribute, then written as UTF-8. A reading loop gathers incoming bytes
' into a text buffer, takes whole replies out of it, and marks the packet with the matching
' sequence number as acknowledged. Any exception while reading or sending, or the remote side
' closing the stream, ends in StopConnection. UpdateUI enables the sending controls only while
' tcpFIS is set.
Option Explicit On
Imports System.IO
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Authentication
Imports System.Security.Cryptography.X509Certificates
Imports System.Xml
Imports System.Xml.Linq
Partial Public Class frmBIBs
    Inherits System.Windows.Forms.Form


    Private Async Sub StartReading()
        ' A Visual Basic array bound is the last index, so a ReceiveBufferSize of 8192 gives 8193
        ' bytes.
        Dim buffer(tcpFIS.ReceiveBufferSize) As Byte
        Dim iBytesRead As Integer
        Dim sRecvd As String = ""
        Try
            While fisStream.CanRead
                iBytesRead = Await fisStream.ReadAsync(buffer, 0, buffer.Length)
                ' A read of zero bytes means the remote side closed the stream, so the loop ends.
                If iBytesRead = 0 Then
                    StopConnection()
                    Exit While
                End If
                ' Text is appended rather than replaced, so a reply split across several reads can
                ' be completed by later bytes.
                sRecvd &= System.Text.Encoding.UTF8.GetString(buffer, 0, iBytesRead)

                ' Each whole reply read so far is taken in turn. A reply that has no sequence
                ' attribute is ignored here, and reading goes on.
                Dim doc As XDocument = FisPacket.TakeReply(sRecvd)
                While doc IsNot Nothing
                    Try
                        Dim iSequence As Int32 = DirectCast(doc.FirstNode, XElement).Attribute("sequence")
                        ' Only the first packet with an equal sequence number is marked; any later
                        ' duplicate stays unacknowledged.
                        For Each pack In fisPackets
                            If pack.SequenceNumber = iSequence Then
                                pack.Acknowledged = True
                                Exit For
                            End If
                        Next

                    Catch ex As Exception

                    End Try
                    doc = FisPacket.TakeReply(sRecvd)
                End While

            End While
        Catch ex As Exception
            StopConnection()

        End Try
    End Sub

    Private Async Function SendToFIS(sFileToSend As String) As Task
        Try
            Dim sXMLDoc As String = ""
            Using sr As New StreamReader(sFileToSend)
                sXMLDoc = Await sr.ReadToEndAsync()
            End Using

            ' The value stays -1 when the file is not XML or has no sequence attribute, and the
            ' packet is still recorded and sent.
            Dim iSquence As Int32 = -1
            Try
                Dim docOut As XDocument = XDocument.Parse(sXMLDoc)
                iSquence = DirectCast(docOut.FirstNode, XElement).Attribute("sequence")


            Catch

            End Try
            ' The packet is recorded before it is written, so that the host's answer, which can be
            ' read at once, finds it.
            Dim pack As New FisPacket
            pack.SequenceNumber = iSquence
            pack.XmlText = sXMLDoc
            fisPackets.Add(pack)

            Dim themessage() As Byte = System.Text.Encoding.UTF8.GetBytes(sXMLDoc)
            ' The whole document goes out in one write, and the flush pushes it to the host before
            ' the method returns.
            Await fisStream.WriteAsync(themessage, 0, themessage.Length)
            Await fisStream.FlushAsync()

        Catch ex As Exception
            StopConnection()
            MessageBox.Show("Fehler beim Senden an FIS Server, Verbindung wird geschlossen " & ex.Message)
        End Try


    End Function

    Private Sub UpdateUI()
        ' Connection state is judged only by whether tcpFIS is set.
        Dim bDoEnable As Boolean = (tcpFIS IsNot Nothing)
        btnInitialDraw.Enabled = bDoEnable
        btnSendDrawAuto.Enabled = bDoEnable
        btnSendDrawSelection.Enabled = bDoEnable
        btnDrawConfirmed.Enabled = bDoEnable
        txtMessage.Enabled = bDoEnable
        btnSendMessage.Enabled = bDoEnable
        btnSendDrawAvailable.Enabled = bDoEnable
        btnSendScheduled.Enabled = bDoEnable
        If bDoEnable Then
            btnFisConnOpen.Text = "close connection"
            btnFisConnOpen.BackColor = Color.PaleGreen
        Else
            btnFisConnOpen.Text = "open connection"

            btnFisConnOpen.BackColor = Color.IndianRed
        End If
    End Sub

End Class
