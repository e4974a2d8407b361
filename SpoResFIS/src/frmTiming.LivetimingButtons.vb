' Builds live-timing XML messages from the local SpoRes.accdb race database and sends them to the
' FIS host through three button handlers. Each message follows the same pattern:
' GetLivetimingSection supplies a writer, elements are written and the writer is closed, then
' SendToFIS is awaited with sXmlFile. Initializing a run sends up to four messages in a fixed
' order: an optional clear, raceinfo, the activerun command, and the startlist. The shared field
' iRuns selects the run number for both the database queries and the XML attributes.
Imports System.Data.OleDb
Imports System.Math

Imports System.Windows


Partial Public Class frmTiming
    Inherits System.Windows.Forms.Form


#Region "FIS-Livetiming Buttons"

    'Event: Before Initial Running
    Private Async Sub btnInitialRun_Click(sender As System.Object, e As System.EventArgs) Handles btnRunInitial.Click
        ' Every handler checks tcpFIS first, so nothing is read or written while the host is not
        ' connected.
        If tcpFIS Is Nothing Then
            MessageBox.Show("The FIS-Host is not connected!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' The current settings are shown for confirmation, and choosing Cancel leaves before any
        ' database access or sending.
        If MessageBox.Show("Parameter-Settings:" & vbCrLf & vbCrLf _
                           & "Host:" & vbTab & vbTab & vbTab & My.Settings.strFisLivetimingHost & vbCrLf _
                           & "Password:" & vbTab & vbTab & My.Settings.strFisLivetimingPW & vbCrLf _
                           & "Port:" & vbTab & vbTab & vbTab & My.Settings.strFisLivetimingPort & vbCrLf _
                           & "1st Line:" & vbTab & vbTab & vbTab & My.Settings.strFisLivetiming1Line & vbCrLf _
                           & "Competition Code:" & vbTab & My.Settings.strCompCodex _
                           , "FIS-Competition-Parameter", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.Cancel Then Exit Sub
        'OLE-DB Query
        Dim cDB As OleDb.OleDbConnection = New OleDbConnection
        cDB = clsDB.getConn(Application.StartupPath & "\SpoRes.accdb")

        Dim drDiscipline As OleDb.OleDbDataReader = clsDB.getRD("SELECT * FROM tabRac", cDB, True)
        Dim drRaceNr As OleDb.OleDbDataReader = clsDB.getRD("SELECT * FROM tabRns WHERE RunID = " & iRuns, cDB, True)
        ' The run number is built into the column name, so with iRuns = 2 only competitors with a
        ' value in numR2N are read, in numR2N order.
        Dim drCompetitors As OleDb.OleDbDataReader = clsDB.getRD("SELECT * FROM tabCom WHERE numR" & iRuns & "N IS NOT NULL ORDER BY numR" & iRuns & "N", cDB, False)

        'Initialize Timing
        'This command clears all settings and activates teh livetiming.
        If iRuns = 1 Then
            ' The clear command is sent only when iRuns = 1, so initializing a later run does not
            ' clear the settings already sent for earlier runs.
            With GetLivetimingSection()
                .WriteStartElement("command")

                .WriteElementString("clear", "")

                .WriteEndElement()
                .Close()
            End With

            Await SendToFIS(sXmlFile)  'Send file to FIS
        End If


        ' Write raceinfo
        With GetLivetimingSection()
            .WriteStartElement("raceinfo")

            .WriteElementString("event", My.Settings.strFisLivetiming1Line)
            .WriteElementString("name", "")
            'Check if slope is set, otherwise send empty line
            If Nz(drRaceNr("txtSloapName"), "") <> "" Then .WriteElementString("slope", drRaceNr("txtSloapName")) Else .WriteElementString("slope", "")
            .WriteElementString("discipline", drDiscipline("txtDiscID"))
            .WriteElementString("gender", drDiscipline("txtRaceGen"))
            .WriteElementString("category", drDiscipline("txtRacCat"))
            .WriteElementString("place", drDiscipline("txtPlace") & " (" & drDiscipline("txtArea") & ")")
            .WriteElementString("tempunit", "c")
            .WriteElementString("lonunit", "m")
            .WriteElementString("speedunit", "kmh")

            'Write Raceinfo of actual Race - Attention:  Race number must fit
            .WriteStartElement("run")
            ' This run number must match the runno of the startlist and the activerun number sent
            ' later, since all three come from iRuns.
            .WriteAttributeString("no", iRuns)

            .WriteElementString("discipline", "")

            'Start Elevation
            If Nz(drRaceNr("txtStaElev"), "") <> "" Then .WriteElementString("start", drRaceNr("txtStaElev")) Else .WriteElementString("start", "")

            'Finish Elevation
            If Nz(drRaceNr("txtFinElev"), "") <> "" Then .WriteElementString("finish", drRaceNr("txtFinElev")) Else .WriteElementString("finish", "")

            'Vertical Drop
            If Nz(drRaceNr("txtVertDrop"), "") <> "" Then .WriteElementString("height", drRaceNr("txtVertDrop")) Else .WriteElementString("height", "")

            'Course Length
            If Nz(drRaceNr("txtLengthRun"), "") <> "" Then .WriteElementString("length", drRaceNr("txtLengthRun")) Else .WriteElementString("length", "")

            'Gates
            If Nz(drRaceNr("txtRGates"), "") <> "" Then .WriteElementString("gates", drRaceNr("txtRGates"))

            'Turning Gates (Difference between BIB and Gate-No.)
            If Nz(drRaceNr("txtRDirChanges"), "") <> "" Then .WriteElementString("turninggates", drRaceNr("txtRDirChanges"))

            'Race-Definitions
            .WriteStartElement("racedef")

            Dim drDB_Sys As OleDb.OleDbDataReader = clsDB.getRD("SELECT * FROM tabSysPara WHERE SysParaID = 'intIntermediate'", cDB, True)
            ' The setting is stored as text and implicitly converted to Integer, so a value that
            ' is not numeric throws here.
            Dim iNumbIntermediate As Integer = drDB_Sys("txtSysParaValue")
            drDB_Sys.Close()
            ' For example, a value of 3 writes inter elements with i = 1, 2 and 3, while 0 or less
            ' leaves racedef empty.
            If iNumbIntermediate > 0 Then
                For i = 1 To iNumbIntermediate
                    .WriteStartElement("inter")
                    .WriteAttributeString("i", i)
                    .WriteEndElement()
                Next
            End If
            ' These three ends close racedef, run and raceinfo in that order; the fourth closes
            ' one further level that this method did not open.
            .WriteEndElement()
            .WriteEndElement()


            .WriteEndElement()
            .WriteEndElement()
            .Close()
        End With

        ' raceinfo is sent before activerun so the host already knows the run when it is made
        ' active.
        Await SendToFIS(sXmlFile)  'Send file to FIS

        'Set active race
        With GetLivetimingSection()
            .WriteStartElement("command")
            .WriteStartElement("activerun")
            .WriteAttributeString("no", iRuns)
            .WriteEndElement()
            .WriteEndElement()
            .Close()
        End With

        Await SendToFIS(sXmlFile)  'Send file to FIS

        'Competitors
        With GetLivetimingSection()

            .WriteStartElement("startlist")
            ' A racer's order comes from the same numR{iRuns}N column that filtered and sorted the
            ' query.
            .WriteAttributeString("runno", iRuns)

            Do While drCompetitors.Read
                .WriteStartElement("racer")
                .WriteAttributeString("order", drCompetitors("numR" & iRuns & "N"))

                ' A competitor without a bib stops the initialization: the writer, reader and
                ' connection are closed and nothing is sent for the startlist. The raceinfo and
                ' activerun messages have already been sent by this point.
                If IsDBNull(drCompetitors("numBIB")) = False Then .WriteElementString("bib", drCompetitors("numBIB")) Else MessageBox.Show("ATTENTION!" & vbCrLf & vbCrLf & "Not all Competitors were drawn!" & vbCrLf & "It's not possible to initialize the race.", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation) : .Close() : drCompetitors.Close() : cDB.Close() : Exit Sub
                .WriteElementString("lastname", drCompetitors("txtLstName"))
                .WriteElementString("firstname", drCompetitors("txtFstName"))
                .WriteElementString("nat", drCompetitors("txtNat"))
                .WriteElementString("fiscode", drCompetitors("txtCode"))
                .WriteEndElement() 'RACER
            Loop

            .WriteEndElement() 'STARTLIST
            .Close()
        End With

        Await SendToFIS(sXmlFile)  'Send file to FIS


        ' The connection is closed only after the last send, because drCompetitors is read while
        ' the startlist is written.
        cDB.Close()


    End Sub

    ''' <summary>
    ''' Sends the same clear command as the first-run initialization, but without the settings
    ''' confirmation and regardless of iRuns.
    ''' </summary>
    Private Async Sub btnClear_Click(sender As System.Object, e As System.EventArgs) Handles btnRunClear.Click
        If tcpFIS Is Nothing Then
            MessageBox.Show("The FIS-Host is not connected!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        'Initialize Timing
        'This command clears all settings and activates the livetiming.
        With GetLivetimingSection()
            .WriteStartElement("command")

            .WriteElementString("clear", "")

            .WriteEndElement()
            .Close()
        End With

        Await SendToFIS(sXmlFile)  'Send file to FIS

    End Sub

    Private Async Sub btnSendWeather_Click(sender As System.Object, e As System.EventArgs) Handles btnSendWeather.Click
        If tcpFIS Is Nothing Then
            MessageBox.Show("The FIS-Host is not connected!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim cDB As OleDb.OleDbConnection = New OleDbConnection
        cDB = clsDB.getConn(Application.StartupPath & "\SpoRes.accdb")

        Dim drDiscipline As OleDb.OleDbDataReader = clsDB.getRD("SELECT * FROM tabRac", cDB, True)


        'Write Weather Info
        With GetLivetimingSection()

            .WriteStartElement("meteo")

            ' Weather, snow condition and both temperatures are read from the same tabRac row;
            ' temperature uses txtTempSt and snowtemperature uses txtTempFin.
            .WriteElementString("weather", drDiscipline("txtWeatherValue"))
            .WriteElementString("snowcondition", drDiscipline("txtSnowValue"))
            .WriteElementString("temperature", drDiscipline("txtTempSt"))
            .WriteElementString("snowtemperature", drDiscipline("txtTempFin"))

            .WriteEndElement()
            .Close()
        End With

        ' The reader and connection are closed before the await, so the database is released while
        ' the message is sent.
        drDiscipline.Close()
        cDB.Close()

        Await SendToFIS(sXmlFile)  'Send file to FIS

    End Sub

#End Region

End Class
