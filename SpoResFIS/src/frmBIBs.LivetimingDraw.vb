' Sends a competition's draw to the FIS live-timing host as a series of XML messages built from
' the local Access database. The initial-draw handler opens SpoRes.accdb and reads the race
' settings, the first run's data and the competitors in draw order. It then builds and sends five
' messages in turn: a clear command, race info for phase D, an active command for that phase, the
' start list with standings JSON for each racer, and draw-status entries for every competitor. The
' confirm handler repeats only the last message, with a different status code. Each message comes
' from a fresh writer from GetLivetimingSection and is closed, and SendToFIS is awaited with
' sXmlFile before the next one starts, so the messages go out in order.
Imports SpoResFIS.clsDB
Imports System.Net.Sockets
Imports System.Xml
Imports ICSharpCode.SharpZipLib.Zip



Partial Public Class frmBIBs

    ''' <summary>
    ''' Runs only when tcpFIS is set and the user accepts the shown parameters, and nothing is sent
    ''' on Cancel. The Finally closes the database connection even when a read or a send throws, but
    ''' messages already sent stay sent.
    ''' </summary>
    Private Async Sub btnInitialDraw_Click(sender As Object, e As EventArgs) Handles btnInitialDraw.Click
        Dim sSQL As String = ""
        If tcpFIS Is Nothing Then
            MessageBox.Show("The FIS-Host is not connected!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Shows the stored live-timing settings so the operator can check them before anything
        ' goes out. Cancel ends the handler before the database is opened.
        If MessageBox.Show("Parameter-Settings:" & vbCrLf & vbCrLf &
           "Host:" & vbTab & vbTab & vbTab & My.Settings.strFisLivetimingHost & vbCrLf &
           "Password:" & vbTab & vbTab & My.Settings.strFisLivetimingPW & vbCrLf &
           "Port:" & vbTab & vbTab & vbTab & My.Settings.strFisLivetimingPort & vbCrLf &
           "1st Line:" & vbTab & vbTab & vbTab & My.Settings.strFisLivetiming1Line & vbCrLf &
           "Competition Code:" & vbTab & My.Settings.strCompCodex,
           "FIS-Competition-Parameter", MessageBoxButtons.OKCancel) = DialogResult.Cancel Then
            Exit Sub
        End If

        Dim conSoft As New OleDb.OleDbConnection
        Dim rdSettings As OleDb.OleDbDataReader
        Dim rdRnsData As OleDb.OleDbDataReader
        Dim rdCom As OleDb.OleDbDataReader

        Dim writer As XmlTextWriter

        conSoft = getConn(Application.StartupPath & "\SpoRes.accdb")
        Try
        ' rdSettings and rdRnsData are used only through Item, with no Read call here, so their
        ' values come from whatever row getRD leaves them on. RunID 1 selects the first run's row.
        rdSettings = getRD("SELECT * FROM tabRac", conSoft, True)
        rdRnsData = getRD("SELECT * FROM tabRns WHERE RunID = " & 1, conSoft, True)
        ' Ordering by numDrawOrder makes the start list below follow the draw order.
        rdCom = getRD("SELECT * FROM tabCom ORDER BY numDrawOrder", conSoft, False)

        '#####################################################
        '## clear
        '#####################################################
        writer = GetLivetimingSection()
        With writer
            ' A clear command goes first, so the host has dropped earlier data before the new race
            ' info arrives.
            .WriteStartElement("command")
            .WriteElementString("clear", "")
            .WriteEndElement() 'command
            .Close()
        End With
        Await SendToFIS(sXmlFile)

        '#####################################################
        '## raceinfoDraw
        '#####################################################
        writer = GetLivetimingSection()
        With writer
            .WriteStartElement("raceinfo")
            .WriteElementString("event", My.Settings.strFisLivetiming1Line)
            .WriteElementString("name", "")
            ' An empty slope name still produces an empty slope element, so the element is written
            ' in both cases.
            If Not (Nz(rdRnsData.Item("txtSloapName"), "") = "") Then
                .WriteElementString("slope", rdRnsData.Item("txtSloapName"))
            Else
                .WriteElementString("slope", "")
            End If
            .WriteElementString("discipline", rdSettings.Item("txtDiscID"))
            .WriteElementString("gender", rdSettings.Item("txtRaceGen"))
            .WriteElementString("category", rdSettings.Item("txtRacCat"))
            .WriteElementString("place", rdSettings.Item("txtPlace") & " (" & rdSettings.Item("txtArea") & ")")
            .WriteElementString("tempunit", "c")
            .WriteElementString("longunit", "m")
            .WriteElementString("speedunit", "kmh")
            .WriteStartElement("phase")
            ' Phase "D" here must match the phase attribute of the active command and the start
            ' list, which both refer to this phase.
            .WriteAttributeString("no", "D")
            .WriteElementString("discipline", rdSettings.Item("txtDiscID"))
            .WriteElementString("year", "")
            .WriteElementString("month", "")
            .WriteElementString("day", "")
            .WriteElementString("hour", "")
            .WriteElementString("minute", "")
            .WriteElementString("gatesnumber", 15)
            .WriteStartElement("racedef")
            .WriteElementString("draworder", "")
            .WriteElementString("drawgroup", "")
            .WriteElementString("drawstatus", "")
            .WriteElementString("drawbib", "")
            .WriteEndElement() 'racedef			
            .WriteEndElement() 'phase
            .WriteStartElement("racerinfoJSON")
            .WriteCData("{""legend"":{""abbreviation"":[{""title"":""+500"",""desdription"":""At least 500 points on WCSL-Object after 15th place or after 30th place""}]}")
            .WriteEndElement() 'racerinfoJSON
            .WriteEndElement()
            .WriteEndElement()
            .Close()
        End With
        Await SendToFIS(sXmlFile)

        '#####################################################
        '## active
        '#####################################################
        writer = GetLivetimingSection()
        With writer
            .WriteStartElement("command")
            ' Marks phase D as the active phase on the host, after its race info has been sent.
            .WriteStartElement("active")
            .WriteAttributeString("phase", "D")
            .WriteEndElement() 'active
            .WriteEndElement() 'command
            .Close()
        End With
        Await SendToFIS(sXmlFile)

        '#####################################################
        '## startlist
        '#####################################################
        writer = GetLivetimingSection()
        With writer
            .WriteStartElement("startlist")
            .WriteAttributeString("phase", "D")
            ' Writes one racer element per competitor row. With no competitors, the startlist
            ' element is sent empty.
            Do While rdCom.Read
                .WriteStartElement("racer")
                .WriteElementString("lastname", rdCom.Item("txtLstName"))
                .WriteElementString("firstname", rdCom.Item("txtFstName"))
                .WriteElementString("nat", rdCom.Item("txtNat"))
                .WriteElementString("fiscode", rdCom.Item("txtCode"))
                .WriteStartElement("racerinfoJSON")
                ' Four standings entries per racer: ECSL for the race discipline, ECSL overall,
                ' WCSL and FIS for the race discipline. Points and
                ' rank are quoted, so they arrive as JSON strings, e.g. "points": "12.5".
                .WriteCData("{
  ""standings"": [
  {
    ""category"": ""ECSL"",
    ""event"": """ & rdSettings.Item("txtDiscID") & """," &
    vbCrLf & "    ""points"": """ & rdCom.Item("numPtsECDisc") & """," &
    vbCrLf & "    ""rank"": """ & rdCom.Item("numPtsECDiscPos") & """" &
    vbCrLf & "  }," &
    vbCrLf & "  {" &
    vbCrLf & "    ""category"": ""ECSL""," &
    vbCrLf & "    ""event"": ""ALL""," &
    vbCrLf & "    ""points"": """ & rdCom.Item("numPtsECOA") & """," &
    vbCrLf & "    ""rank"": """ & rdCom.Item("numPtsECOAPos") & """" &
    vbCrLf & "  }," &
    vbCrLf & "  {" &
    vbCrLf & "    ""category"": ""WCSL""," &
    vbCrLf & "    ""event"": """ & rdSettings.Item("txtDiscID") & """," &
    vbCrLf & "    ""points"": """ & rdCom.Item("numPtsWCSL") & """," &
    vbCrLf & "    ""rank"": """ & rdCom.Item("numPtsWCSLPos") & """" &
    vbCrLf & "  }," &
    vbCrLf & "  {" &
    vbCrLf & "    ""category"": ""FIS""," &
    vbCrLf & "    ""event"": """ & rdSettings.Item("txtDiscID") & """," &
    vbCrLf & "    ""points"": """ & rdCom.Item("numPtsAct") & """," &
    vbCrLf & "    ""rank"": """ & rdCom.Item("numPtsActPos") & """" &
    vbCrLf & "  }" &
    vbCrLf & " ]" &
    vbCrLf & "}")

                .WriteEndElement() 'racerinfoJSON
                .WriteEndElement() 'racer
            Loop
            .WriteEndElement() 'startlist
            .Close()
        End With
        Await SendToFIS(sXmlFile)

        '#####################################################
        '## statusUpdate
        '#####################################################
        rdCom = getRD("SELECT * FROM tabCom ORDER BY numDrawOrder", conSoft, False)

        writer = GetLivetimingSection()
        With writer
            .WriteStartElement("raceevent")
            ' Each competitor gets three elements, each carrying its fiscode as an attribute:
            ' status UF, the group from numDrawGrp and the order from numDrawOrder. All of them go
            ' in one raceevent message.
            Do While rdCom.Read
                .WriteStartElement("drawstatus")
                .WriteAttributeString("fiscode", "" & rdCom.Item("txtCode") & "")
                .WriteElementString("status", "UF")
                .WriteEndElement() 'drawstatus
                .WriteStartElement("drawgroup")
                .WriteAttributeString("fiscode", rdCom.Item("txtCode"))
                ' Concatenating with empty strings turns the numeric field into text for
                ' WriteElementString.
                .WriteElementString("group", "" & rdCom.Item("numDrawGrp") & "")
                .WriteEndElement()
                .WriteStartElement("draworder")
                .WriteAttributeString("fiscode", rdCom.Item("txtCode"))
                .WriteElementString("order", "" & rdCom.Item("numDrawOrder") & "")
                .WriteEndElement()
            Loop

            .WriteEndElement() 'raceevent
            .Close()
        End With
        Await SendToFIS(sXmlFile)

        Finally
        conSoft.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sends the same drawstatus, drawgroup and draworder elements as the initial draw, but with
    ''' status CF, so it follows on from the phase D set up by the initial draw. Without tcpFIS it
    ''' warns and stops before opening the database.
    ''' </summary>
    Private Async Sub btnDrawConfirmed_Click(sender As Object, e As EventArgs) Handles btnDrawConfirmed.Click
        Dim conSoft As New OleDb.OleDbConnection
        Dim rdCom As OleDb.OleDbDataReader

        Dim writer As XmlTextWriter

        If tcpFIS Is Nothing Then
            MessageBox.Show("The FIS-Host is not connected!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        conSoft = getConn(Application.StartupPath & "\SpoRes.accdb")
        rdCom = getRD("SELECT * FROM tabCom ORDER BY numDrawOrder", conSoft, False)
        ' This unordered query replaces the reader from the line above and is the one the loop
        ' reads, so entries are written in table order. Each entry carries its own fiscode and
        ' numDrawOrder value, so the position in the message does not carry the draw order.
        rdCom = getRD("SELECT * FROM tabCom", conSoft, False)

        writer = GetLivetimingSection()
        With writer
            .WriteStartElement("raceevent")
            Do While rdCom.Read
                .WriteStartElement("drawstatus")
                .WriteAttributeString("fiscode", "" & rdCom.Item("txtCode") & "")
                .WriteElementString("status", "CF")
                .WriteEndElement() 'drawstatus
                .WriteStartElement("drawgroup")
                .WriteAttributeString("fiscode", rdCom.Item("txtCode"))
                .WriteElementString("group", "" & rdCom.Item("numDrawGrp") & "")
                .WriteEndElement()
                .WriteStartElement("draworder")
                .WriteAttributeString("fiscode", rdCom.Item("txtCode"))
                .WriteElementString("order", "" & rdCom.Item("numDrawOrder") & "")
                .WriteEndElement()
            Loop

            .WriteEndElement() 'raceevent
            .Close()
        End With
        Await SendToFIS(sXmlFile)

        ' Closes the connection only after the send has been awaited. An exception before this
        ' point leaves it open, because there is no Try here.
        conSoft.Close()
    End Sub


End Class
