Imports System.IO
Imports System.Data.OleDb
Imports System.Security
Imports System.Linq
Imports System.Xml
Imports System.Text

''' <summary>
''' Exports the race database to files in the race's data folder, which is held in
''' My.Settings.strDataPath. Four button handlers each query the competitor table into a DataSet and
''' pass the table to the nested Rfc4180Writer, which writes semicolon-separated, fully quoted text.
''' Two handlers build a results XML file with an XmlTextWriter, in two element layouts. Both read
''' one race row, the run rows and two system parameters, then write the classified competitors and
''' the non-classified groups. Every export opens its own connection through clsDB.getConn on the
''' Access file in the program folder. Nz and Quotevalue are the shared helpers for null values and
''' CSV quoting.
''' </summary>
Public Class frmExport

    ''' <summary>
    ''' Left with Len minus 6 removes the last six characters of the stored file name, so
    ''' "Race01.accdb" is shown as "Race01". strFileName must hold at least six characters, because
    ''' Strings.Left throws ArgumentException on a negative length.
    ''' </summary>
    Private Sub frmExport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Formularüberschrift:
        lblTitel.Text = lblTitel.Text + "   " + My.Settings.strDisc

        'WettkampfBez
        lblFileName.Text = Strings.Left(My.Settings.strFileName, Len(My.Settings.strFileName) - 6)

    End Sub

    ''' <summary>
    ''' This start list is the only one written with a header row. Its aliases BIB, Name and Nation
    ''' become the column titles.
    ''' </summary>
    Private Sub btnExportDispStud_Click(sender As Object, e As EventArgs) Handles btnExportDispStud.Click
        ' A new DataSet is built on each click, so rows from an earlier export or another button
        ' never carry over into this file.
        Dim ds As New DataSet
        Dim da As OleDb.OleDbDataAdapter
        Try
            'Bahnen für DispStud & Winlaeufer
            clsDB.objConnRAC = clsDB.getConn(Application.StartupPath + "\SpoRes.accdb")
            ' In Access SQL, & treats Null as an empty string. A competitor with no first name
            ' therefore gets "Lastname " rather than an empty Name.
            da = New OleDb.OleDbDataAdapter("SELECT numBIB As BIB, [txtLstName] & ' ' & [txtFstName] As Name, txtNat As Nation From tabCom", clsDB.objConnRAC)
            ' Fill creates a table named tabComp in the DataSet and loads every row of the query
            ' into it. The same name string is used on the next line to fetch the table back, so
            ' the two must stay equal.
            da.Fill(ds, "tabComp")
            ' Tables returns Nothing for an unknown name. WriteDataTable would then fail on the
            ' null table, and the Catch below would show that error in place of the success
            ' message.
            Dim table As DataTable = ds.Tables("tabComp")
            ' Fill has already copied the rows into a disconnected DataTable, so the connection
            ' can be closed before the file is written.
            clsDB.objConnRAC.Close()

            ' The file is overwritten on each export. The StreamWriter path constructor writes
            ' UTF-8 without a byte-order mark.
            Using writer = New StreamWriter(My.Settings.strDataPath + "\Imp_Display.csv")
                ' The header line is written before any data row and is quoted the same way as the
                ' data, so the first line reads "BIB";"Name";"Nation".
                Rfc4180Writer.WriteDataTable(table, writer, True)
            End Using

            ' Reached only after the Using block has closed the file without an exception. Any
            ' error before this point jumps to the Catch, and no success message appears.
            MessageBox.Show("DisplayStudio - Startlist created!")
        Catch
            ' ErrorToString returns the message of the error just caught by this Catch.
            MessageBox.Show(ErrorToString)
        End Try
    End Sub

    ''' <summary>
    ''' Writes a start list with bib, code, last name, first name and nation for each competitor.
    ''' The query has no ORDER BY, so rows come out in whatever order the database returns them.
    ''' </summary>
    Private Sub btnExportTimeNet_Click(sender As Object, e As EventArgs) Handles btnExportTimeNet.Click
        Dim ds As New DataSet
        Dim da As OleDb.OleDbDataAdapter
        Try
            'Bahnen für Winlaeufer
            clsDB.objConnRAC = clsDB.getConn(Application.StartupPath + "\SpoRes.accdb")
            ' No header row is written, so a reader of this file depends on the column order in
            ' this SELECT.
            da = New OleDb.OleDbDataAdapter("SELECT numBIB, txtCode, txtLstName, txtFstName, txtNat From tabCom", clsDB.objConnRAC)
            ' Unlike the display list, the first and last names stay in separate columns here. A
            ' null first name is therefore written as an empty quoted field "" and is not merged
            ' into the name text.
            da.Fill(ds, "tabComp")
            Dim table As DataTable = ds.Tables("tabComp")
            ' The connection is shared through clsDB.objConnRAC, which every export reassigns with
            ' a new connection before use. Closing it here ends this export's database work before
            ' the output file is opened.
            clsDB.objConnRAC.Close()

            ' The file is written into the race's data folder. If strDataPath names a folder that
            ' does not exist, the StreamWriter constructor throws DirectoryNotFoundException, and
            ' the Catch shows that message.
            Using writer = New StreamWriter(My.Settings.strDataPath + "\Imp_TimeNET.csv")
                ' False writes data rows only, each as five quoted fields joined by semicolons,
                ' for example "12";"ABC";"Berg";"Anna";"AUT".
                Rfc4180Writer.WriteDataTable(table, writer, False)
            End Using
            MessageBox.Show("Time.NET - Startlist created!")
        Catch
            ' Any step inside the Try can end here, from opening the connection to writing the
            ' last row. A file that was already created may then be left with only part of its
            ' rows.
            MessageBox.Show(ErrorToString)
        End Try
    End Sub

    ''' <summary>
    ''' Writes every column of every competitor row into one semicolon file, as a full copy of
    ''' tabCom for use beyond the start-list layouts.
    ''' </summary>
    Private Sub btnExportAll_Click(sender As Object, e As EventArgs) Handles btnExportAll.Click
        Dim ds As New DataSet
        Dim da As OleDb.OleDbDataAdapter
        Try
            'Alle Komimntardaten
            clsDB.objConnRAC = clsDB.getConn(Application.StartupPath + "\SpoRes.accdb")
            ' SELECT * writes the columns in their table order with no header. Any change to
            ' tabCom changes the layout of this file.
            da = New OleDb.OleDbDataAdapter("SELECT * From tabCom", clsDB.objConnRAC)
            ' Fill maps each Access column to a .NET type. A Date/Time column becomes DateTime,
            ' and its ToString includes the time, so a birthday is written as the date followed by
            ' a midnight time in the current culture's format.
            da.Fill(ds, "tabComp")
            Dim table As DataTable = ds.Tables("tabComp")
            clsDB.objConnRAC.Close()

            ' The file goes to the same data folder as the start lists, so this export and the
            ' others all end up side by side there.
            Using writer = New StreamWriter(My.Settings.strDataPath + "\All-Datas.csv")
                Rfc4180Writer.WriteDataTable(table, writer, False)
            End Using

            ' Shown only when the query and the file write both succeeded.
            MessageBox.Show("All data's exported!")
        Catch
            MessageBox.Show(ErrorToString)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a start list with bib, code, combined name, nation and club, written through the same
    ''' CSV writer with no header row.
    ''' </summary>
    Private Sub btnExportSpoResINFO_Click(sender As Object, e As EventArgs) Handles btnExportSpoResINFO.Click
        Dim ds As New DataSet
        Dim da As OleDb.OleDbDataAdapter
        Try
            'Bahnen für SpoResINFO
            clsDB.objConnRAC = clsDB.getConn(Application.StartupPath + "\SpoRes.accdb")
            ' The name is built as "Lastname Firstname" in one column, as in the display start
            ' list. Code and club are added.
            da = New OleDb.OleDbDataAdapter("SELECT numBIB, txtCode, [txtLstName] & ' ' & [txtFstName] As Name, txtNat, txtClub From tabCom", clsDB.objConnRAC)
            ' Because the name is a single aliased column, a reader gets five fields per row: bib,
            ' code, name, nation and club, in that order.
            da.Fill(ds, "tabComp")
            Dim table As DataTable = ds.Tables("tabComp")
            clsDB.objConnRAC.Close()

            ' The file is replaced on each click, like the other start lists, and it is written
            ' into the race's data folder.
            Using writer = New StreamWriter(My.Settings.strDataPath + "\Imp_SpoResINFO.csv")
                ' False leaves out the header, so the first line of the file is already the first
                ' competitor.
                Rfc4180Writer.WriteDataTable(table, writer, False)
            End Using
            MessageBox.Show("SpoResINFO - Startlist created!")
        Catch
            MessageBox.Show(ErrorToString)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the results XML for the current race. The single race row supplies the header, jury,
    ''' forerunners, weather and gender. The tabRns rows with RunID 1 and 2 supply the courses,
    ''' tabSysPara supplies the points list and F-value, and tabCom supplies the competitors. The
    ''' file is written from start to end in one pass, in the order the elements appear.
    ''' </summary>
    Private Sub btnExportFisXml_Click(sender As Object, e As EventArgs) Handles btnExportFisXml.Click
        ' myRD stays on the race row for the whole method and is read again for the forerunners,
        ' weather and gender. myRDSysP and myRDRnd are reassigned for each lookup, and myRDCom is
        ' reassigned once for each status group.
        Dim myRD, myRDRnd, myRDSysP, myRDCom As OleDb.OleDbDataReader
        Dim strTmp As String = ""
        ' Holds the default DateTime until the stored race date is copied into it inside the
        ' Season branch.
        Dim datTmp As New DateTime
        Dim i As Integer
        ' The XmlTextWriter owns the output file from the moment it is created until Close near
        ' the end. Every element is written through it inside the With block.
        Dim xmlWriter As XmlTextWriter
        ' The file name without its extension: area followed by codex. It is reused in the final
        ' success message, so that message names the file that was actually written.
        Dim strStartNumber As String = ""
        ' A single connection carries every query of this export and is closed once, after the
        ' writer.
        Dim myConnXMLErr As New OleDb.OleDbConnection

        ' The heading becomes the first line of the message. Each missing field appends vbCrLf and
        ' a dash entry, so a race missing its gender and the run 1 gates shows three lines: this
        ' heading, "- Race Gender" and "- Run 1 - Gates".
        Dim strErrorMsg As String = "The following Informations are missing:"
        Dim blnErrorMsg As Boolean = False

        ' "NOTHING" in strDataPath marks a race that has never been saved. strDataPath is also the
        ' folder the XML file is written to, so the export cannot go on without it.
        If My.Settings.strDataPath = "NOTHING" Then
            ' This exit comes before any connection is opened, so nothing is left to close.
            MessageBox.Show("The race has not been saved!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'Fehlerbehandlung, bei MysqlImport + Einzellauf Training
        myConnXMLErr = clsDB.getConn(Application.StartupPath + "\SpoRes.accdb")
        ' This single tabRac row supplies the header, jury, forerunners and weather for every run.
        ' Its fields are read right after getRD without a Read call. The getRD calls passed False
        ' below are each followed by a Read loop instead.
        myRD = clsDB.getRD("SELECT * FROM tabRac", myConnXMLErr, True)
        ' The area and codex together form the output file name. They are checked before the file
        ' is created, so a race lacking either one writes no file at all. For example, area "XX"
        ' and codex "0123" give "XX0123.xml" in strDataPath.
        If Nz(myRD("txtCodex"), "") = "" Or Nz(myRD("txtArea"), "") = "" Then
            ' Nz turns a null into "", so the test catches both a null and a stored empty text.
            ' Either field missing stops the export here, before the output file exists.
            MsgBox("No race-codex or nation found!" & vbCrLf & "The FIS-upload of races without race-codex or without nation is not possible.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' & joins the two fields as text. Both were checked as non-empty just above, so the name
        ' always contains both parts.
        strStartNumber = myRD("txtArea") & myRD("txtCodex")
        ' The file is overwritten if it exists. Encoding.UTF8 writes a byte-order mark at the
        ' start of the file.
        xmlWriter = New XmlTextWriter(My.Settings.strDataPath + "\" & strStartNumber & ".xml", System.Text.Encoding.UTF8)

        ' Every writer call below goes through this With block, including Close. The closing
        ' message boxes also sit inside it.
        With xmlWriter
            ' Indented output puts each element on its own line with its children indented. It
            ' changes only the layout, not the content.
            .Formatting = Formatting.Indented
            ' WriteStartDocument writes the XML declaration, which names the writer's UTF-8
            ' encoding. It must be the first call, before any element.
            .WriteStartDocument()

            'Rahmenelement
            .WriteStartElement("Fisresults")

            'Kopfinformationen
            .WriteStartElement("Raceheader")
            ' A missing required field does not stop the export. Its element is left out, a line
            ' is added to strErrorMsg, and the file is still written. The collected list is shown
            ' at the end in place of the success message.
            If Nz(myRD("txtRaceGen"), "") = "" Then
                ' Missing entries are appended in the order the checks run, so the message lists
                ' the header fields first, then the race info, the jury and the runs.
                strErrorMsg = strErrorMsg + vbCrLf + "- Race Gender"
                blnErrorMsg = True
            Else
                ' XmlTextWriter accepts attributes only directly after WriteStartElement. Gender
                ' and Sector must stay ahead of the first child element, or the writer throws
                ' InvalidOperationException. The same rule holds for every Function, no, Order and
                ' Status attribute below.
                .WriteAttributeString("Gender", myRD("txtRaceGen"))
            End If
            ' Sector is fixed text and is written even when Gender was skipped, so Raceheader
            ' always carries at least this attribute.
            .WriteAttributeString("Sector", "AL")


            ' Nz turns a DBNull date into "", and VB's = treats "" as equal to Nothing. A stored
            ' date does not compare equal, so it takes the Else branch.
            If Nz(myRD("datDate"), "") = Nothing Then
                ' A race without a date gets no Season element here and, further down, no Racedate
                ' element either. Both entries come from the same datDate field.
                strErrorMsg = strErrorMsg + vbCrLf + "- Date of race"
                blnErrorMsg = True
            Else
                ' The season runs from 1 July to 30 June and is named after the year in which it
                ' ends. A race on 15 December 2023 is after 1 July 2023 and gives Season 2024. A
                ' race on 10 March 2024 is before 1 July 2024 and gives Season 2024.
                Dim dtShortDate As Date = New Date(Year(myRD("datDate")), 7, 1)
                ' datTmp must be set here. The Racedate block below reads Day, Month and Year from
                ' it.
                datTmp = myRD("datDate")

                'Quick-Fix - 29.06.2012
                ' FIS-Season geht von 1. Juli bis 30. Juni
                If datTmp > dtShortDate Then
                    ' The test uses > on the full date and time. A race stored as 1 July at
                    ' midnight is not after dtShortDate and keeps that year, while a race on 1
                    ' July at 09:00 moves to the next season.
                    .WriteElementString("Season", CStr(Year(myRD("datDate")) + 1))
                Else
                    ' Dates up to and including 1 July at midnight keep their calendar year. For
                    ' example, 30 June 2024 gives Season 2024.
                    .WriteElementString("Season", CStr(Year(myRD("datDate"))))
                End If
            End If
            ' Codex and area were checked as non-empty before the file was opened, so these two
            ' are written with no further test.
            .WriteElementString("Codex", myRD("txtCodex"))
            .WriteElementString("Nation", myRD("txtArea"))
            ' Discipline and Category follow the same rule as Gender: each is left out and listed
            ' as missing when empty.
            If Nz(myRD("txtDiscID"), "") = "" Then
                strErrorMsg = strErrorMsg + vbCrLf + "- Discipline"
                blnErrorMsg = True
            Else
                .WriteElementString("Discipline", myRD("txtDiscID"))
            End If
            If Nz(myRD("txtRacCat"), "") = "" Then
                strErrorMsg = strErrorMsg + vbCrLf + "- Category"
                blnErrorMsg = True
            Else
                .WriteElementString("Category", myRD("txtRacCat"))
            End If
            ' Type is always written as Official. A training race is marked only by the separate
            ' Training element that follows.
            .WriteElementString("Type", "Official")

            'New - epmtiy of training - 09.12.2012
            If chkTraining.Checked = True Then
                ' The training number comes from a control limited to 1 to 5. It is written only
                ' while the checkbox is ticked.
                .WriteElementString("Training", nudTrainingNr.Value)
            End If

            'New - FIS Root-ID Fieldname - 09.12.2012
            If Nz(myRD("txtRacName1"), "") <> "" Then
                ' Eventname and Place are optional. A missing value leaves out the element and
                ' adds nothing to the missing-fields list.
                .WriteElementString("Eventname", myRD("txtRacName1"))
            End If
            If Nz(myRD("txtPlace"), "") <> "" Then
                .WriteElementString("Place", myRD("txtPlace"))
            End If

            ' Racedate is written only when a date exists, so it never reads the default DateTime
            ' that datTmp holds when no date is stored.
            If Nz(myRD("datDate"), "") <> Nothing Then
                .WriteStartElement("Racedate")
                ' Day and Month are written as plain integers without leading zeros, so a race on
                ' 5 March gives Day 5 and Month 3.
                .WriteElementString("Day", DateAndTime.Day(datTmp))
                .WriteElementString("Month", Month(datTmp))
                .WriteElementString("Year", Year(datTmp))
                .WriteEndElement() 'Racedate
            End If

            ' The four unit elements are constant and are written for every race, with or without
            ' missing fields. They close the header.
            .WriteElementString("Tempunit", "C")
            .WriteElementString("Longunit", "m")
            .WriteElementString("Speedunit", "kmh")
            .WriteElementString("Windunit", "ms")
            ' Raceheader ends here. Everything after belongs to AL_race, which stays open until
            ' the competitor lists are complete.
            .WriteEndElement() 'Raceheader

            'ALPIN
            '*****
            .WriteStartElement("AL_race")
            ' AL_raceinfo stays open through the points data, the jury, the runs and the timing
            ' lines. It is closed only just before AL_classified starts.
            .WriteStartElement("AL_raceinfo")

            ' System parameters are looked up by their SysParaID key. A missing or empty value is
            ' reported as a missing field.
            myRDSysP = clsDB.getRD("SELECT * FROM tabSysPara WHERE SysParaID = 'strPtsVers'", myConnXMLErr, True)
            ' The points-list value is written as stored, with no formatting, unlike the two
            ' penalty values that follow.
            If Nz(myRDSysP("txtSysParaValue"), "") = "" Then
                strErrorMsg = strErrorMsg + vbCrLf + "- Usedfislist"
                blnErrorMsg = True
            Else
                .WriteElementString("Usedfislist", myRDSysP("txtSysParaValue"))
            End If

            ' Format uses the current culture, so a German system gives "12,50". Replacing the
            ' comma turns it into "12.50". The "0.00" pattern has no thousands separator, so the
            ' only comma that can appear is the decimal one.
            .WriteElementString("Appliedpenalty", Format(My.Settings.dblPenAppl, "0.00").Replace(",", "."))
            ' Uses the same format and comma replacement as Appliedpenalty. A setting of 0 is
            ' written as "0.00" and is never left out.
            .WriteElementString("Calculatedpenalty", Format(My.Settings.dblPenCalculated, "0.00").Replace(",", "."))
            ' myRDSysP is reassigned for the second parameter, and its value text is written as
            ' stored when present.
            myRDSysP = clsDB.getRD("SELECT * FROM tabSysPara WHERE SysParaID = 'intFValue'", myConnXMLErr, True)
            If Nz(myRDSysP("txtSysParaValue"), "") = "" Then
                strErrorMsg = strErrorMsg + vbCrLf + "- Fvalue"
                blnErrorMsg = True
            Else
                .WriteElementString("Fvalue", myRDSysP("txtSysParaValue"))
            End If

            'Jury
            .WriteStartElement("Jury")
            ' The Function attribute is written before any child, so a Jury element whose fields
            ' are all missing still states its role.
            .WriteAttributeString("Function", "TechnicalDelegate")
            If Nz(myRD("txtTDNr"), "") = "" Then
                strErrorMsg = strErrorMsg + vbCrLf + "- TD-Number"
                blnErrorMsg = True
            Else
                ' The TD number is written as stored. Only whether it is present is checked.
                .WriteElementString("Number", myRD("txtTDNr"))
            End If
            If Nz(myRD("txtTDName"), "") = "" Then
                strErrorMsg = strErrorMsg + vbCrLf + "- TD-Lastname TD-Firstname"
                blnErrorMsg = True
            Else
                ' Text up to the first space becomes the first name and the rest becomes the last
                ' name. For "Anna Maria Berg", InStr gives 5, so the first name is "Anna" and the
                ' last name is "Maria Berg". With no space, InStr gives 0, the first name is empty
                ' and the whole text is the last name. Every name field below is split the same
                ' way, so it must be stored as first name, then last name.
                .WriteElementString("Lastname", Trim(Strings.Right(myRD("txtTDName"), Len(myRD("txtTDName")) - InStr(myRD("txtTDName"), " "))))
                ' For "Anna Maria Berg", Len is 15 and InStr is 5. Right therefore takes 15 − 5 =
                ' 10 characters, giving "Maria Berg", and Left takes 5 characters, "Anna ", which
                ' Trim cuts to "Anna".
                .WriteElementString("Firstname", Trim(Strings.Left(myRD("txtTDName"), InStr(myRD("txtTDName"), " "))))
            End If
            If Nz(myRD("txtTDNat"), "") = "" Then
                strErrorMsg = strErrorMsg + vbCrLf + "- TD-Nation"
                blnErrorMsg = True
            Else
                ' The nation is written as stored, without Trim, unlike the name parts above.
                .WriteElementString("Nation", myRD("txtTDNat"))
            End If
            .WriteEndElement() 'Jury

            .WriteStartElement("Jury")
            ' Chief of race and referee are required roles. Each missing name or nation is listed,
            ' but the Jury element with its Function is still written.
            .WriteAttributeString("Function", "Chiefrace")
            If Nz(myRD("txtCRName"), "") = "" Then
                strErrorMsg = strErrorMsg + vbCrLf + "- CR-Lastname CR-Firstname"
                blnErrorMsg = True
            Else
                ' Uses the same first-space split as the technical delegate.
                .WriteElementString("Lastname", Trim(Strings.Right(myRD("txtCRName"), Len(myRD("txtCRName")) - InStr(myRD("txtCRName"), " "))))
                .WriteElementString("Firstname", Trim(Strings.Left(myRD("txtCRName"), InStr(myRD("txtCRName"), " "))))
            End If
            If Nz(myRD("txtCRNat"), "") = "" Then
                strErrorMsg = strErrorMsg + vbCrLf + "- CR-Nation"
                blnErrorMsg = True
            Else
                .WriteElementString("Nation", IIf(myRD("txtCRNat") Is DBNull.Value, "", myRD("txtCRNat")))
            End If
            .WriteEndElement() 'Jury

            .WriteStartElement("Jury")
            .WriteAttributeString("Function", "Referee")
            If Nz(myRD("txtREName"), "") = "" Then
                strErrorMsg = strErrorMsg + vbCrLf + "- RE-Lastname RE-Firstname"
                blnErrorMsg = True
            Else
                ' Uses the same split again. A single-word referee name becomes the Lastname, with
                ' an empty Firstname element.
                .WriteElementString("Lastname", Trim(Strings.Right(myRD("txtREName"), Len(myRD("txtREName")) - InStr(myRD("txtREName"), " "))))
                .WriteElementString("Firstname", Trim(Strings.Left(myRD("txtREName"), InStr(myRD("txtREName"), " "))))
            End If
            If Nz(myRD("txtRENat"), "") = "" Then
                strErrorMsg = strErrorMsg + vbCrLf + "- RE-Nation"
                blnErrorMsg = True
            Else
                .WriteElementString("Nation", IIf(myRD("txtRENat") Is DBNull.Value, "", myRD("txtRENat")))
            End If
            .WriteEndElement() 'Jury

            ' The optional jury roles are written only when a name is present. A missing name or
            ' nation here adds nothing to the missing-fields list.
            If Nz(myRD("txtARName"), "") <> "" Then
                ' A nation stored for an optional role without its name is never written, because
                ' the whole block depends on the name.
                .WriteStartElement("Jury")
                .WriteAttributeString("Function", "Assistantreferee")
                .WriteElementString("Lastname", Trim(Strings.Right(myRD("txtARName"), Len(myRD("txtARName")) - InStr(myRD("txtARName"), " "))))
                .WriteElementString("Firstname", Trim(Strings.Left(myRD("txtARName"), InStr(myRD("txtARName"), " "))))
                If Nz(myRD("txtARNat"), "") <> "" Then
                    .WriteElementString("Nation", myRD("txtARNat"))
                End If
                .WriteEndElement() 'Jury
            End If

            If Nz(myRD("txtSRName"), "") <> "" Then
                ' The start and finish referees follow the same optional pattern. The order in the
                ' file stays assistant, start, finish, then timing.
                .WriteStartElement("Jury")
                .WriteAttributeString("Function", "Startreferee")
                .WriteElementString("Lastname", Trim(Strings.Right(myRD("txtSRName"), Len(myRD("txtSRName")) - InStr(myRD("txtSRName"), " "))))
                .WriteElementString("Firstname", Trim(Strings.Left(myRD("txtSRName"), InStr(myRD("txtSRName"), " "))))
                If Nz(myRD("txtSRNat"), "") <> "" Then
                    .WriteElementString("Nation", myRD("txtSRNat"))
                End If
                .WriteEndElement() 'Jury
            End If

            If Nz(myRD("txtFRName"), "") <> "" Then
                .WriteStartElement("Jury")
                .WriteAttributeString("Function", "Finishreferee")
                .WriteElementString("Lastname", Trim(Strings.Right(myRD("txtFRName"), Len(myRD("txtFRName")) - InStr(myRD("txtFRName"), " "))))
                .WriteElementString("Firstname", Trim(Strings.Left(myRD("txtFRName"), InStr(myRD("txtFRName"), " "))))
                If Nz(myRD("txtFRNat"), "") <> "" Then
                    .WriteElementString("Nation", myRD("txtFRNat"))
                End If
                .WriteEndElement() 'Jury
            End If

            If Nz(myRD("txtCTName"), "") <> "" Then
                .WriteStartElement("Jury")
                ' The timing chief is the only jury role with contact details. The phone number
                ' and mail address each appear only when stored.
                .WriteAttributeString("Function", "ChiefTiming")
                .WriteElementString("Lastname", Trim(Strings.Right(myRD("txtCTName"), Len(myRD("txtCTName")) - InStr(myRD("txtCTName"), " "))))
                .WriteElementString("Firstname", Trim(Strings.Left(myRD("txtCTName"), InStr(myRD("txtCTName"), " "))))
                If Nz(myRD("txtCTNat"), "") <> "" Then
                    .WriteElementString("Nation", myRD("txtCTNat"))
                End If
                If Nz(myRD("txtCTPhone"), "") <> "" Then
                    .WriteElementString("Phonenbr", myRD("txtCTPhone"))
                End If
                If Nz(myRD("txtCTMail"), "") <> "" Then
                    .WriteElementString("Email", myRD("txtCTMail"))
                End If
                .WriteEndElement() 'Jury
            End If
            'Lauf 1
            '******
            myRDRnd = clsDB.getRD("SELECT * FROM tabRns WHERE RunID = 1", myConnXMLErr, True)
            ' Run 1 is always written. Its course data come from the tabRns row with RunID 1,
            ' while its forerunners and weather come from the race row.
            .WriteStartElement("Runinfo")
            ' The no attribute numbers the run and must be written before the Course child below.
            .WriteAttributeString("no", "1")
            ' Course stays open across the course data, the course setter and all forerunners, and
            ' it is closed before the weather.
            .WriteStartElement("Course")

            ' Name and Length are optional. The homologation number, the gate counts and both
            ' elevations are required and are listed per run when missing.
            If Nz(myRDRnd("txtSloapName"), "") <> "" Then
                .WriteElementString("Name", myRDRnd("txtSloapName"))
            End If
            If Nz(myRDRnd("txtHomologNr"), "") = "" Then
                strErrorMsg = strErrorMsg + vbCrLf + "- Run 1 - Homologation-Nr."
                blnErrorMsg = True
            Else
                .WriteElementString("Homologation", myRDRnd("txtHomologNr"))
            End If
            If Nz(myRDRnd("txtLengthRun"), "") <> "" Then
                .WriteElementString("Length", myRDRnd("txtLengthRun"))
            End If
            ' Gate counts are written as stored text. Nothing checks that they are numbers.
            If Nz(myRDRnd("txtRGates"), "") = "" Then
                strErrorMsg = strErrorMsg + vbCrLf + "- Run 1 - Gates"
                blnErrorMsg = True
            Else
                .WriteElementString("Gates", myRDRnd("txtRGates"))
            End If
            If Nz(myRDRnd("txtRDirChanges"), "") = "" Then
                strErrorMsg = strErrorMsg + vbCrLf + "- Run 1 - Turning Gates"
                blnErrorMsg = True
            Else
                .WriteElementString("Turninggates", myRDRnd("txtRDirChanges"))
            End If
            If Nz(myRDRnd("txtStaElev"), "") = "" Then
                strErrorMsg = strErrorMsg + vbCrLf + "- Run 1 - Start Elevation"
                blnErrorMsg = True
            Else
                .WriteElementString("Startelev", myRDRnd("txtStaElev"))
            End If
            If Nz(myRDRnd("txtFinElev"), "") = "" Then
                strErrorMsg = strErrorMsg + vbCrLf + "- Run 1 - Finish Elevation"
                blnErrorMsg = True
            Else
                .WriteElementString("Finishelev", myRDRnd("txtFinElev"))
            End If

            ' Coursesetter is opened before its fields are tested. If both the name and the nation
            ' are missing, an empty Coursesetter element is written.
            .WriteStartElement("Coursesetter")
            If Nz(myRDRnd("txtRCSName"), "") = "" Then
                strErrorMsg = strErrorMsg + vbCrLf + "- Run 1 - CS-Lastname CS-Firstname"
                blnErrorMsg = True
            Else
                ' The course setter's name is split at its first space, the same way as the jury
                ' names.
                .WriteElementString("Lastname", Trim(Strings.Right(myRDRnd("txtRCSName"), Len(myRDRnd("txtRCSName")) - InStr(myRDRnd("txtRCSName"), " "))))
                .WriteElementString("Firstname", Trim(Strings.Left(myRDRnd("txtRCSName"), InStr(myRDRnd("txtRCSName"), " "))))
            End If
            If Nz(myRDRnd("txtRCSNat"), "") = "" Then
                strErrorMsg = strErrorMsg + vbCrLf + "- Run 1 - CS-Nation"
                blnErrorMsg = True
            Else
                .WriteElementString("Nation", IIf(myRDRnd("txtRCSNat") Is DBNull.Value, "", myRDRnd("txtRCSNat")))
            End If
            .WriteEndElement() 'Coursesetter

            'Forerunner
            If Nz(myRD("txtFRAName"), "") <> "" Then
                .WriteStartElement("Forerunner")
                ' Order is the slot number 1 to 6, fixed to the race fields A to F. Empty slots
                ' are skipped without renumbering, so filled slots A and C give Orders 1 and 3.
                .WriteAttributeString("Order", "1")
                .WriteElementString("Lastname", Trim(Strings.Right(myRD("txtFRAName"), Len(myRD("txtFRAName")) - InStr(myRD("txtFRAName"), " "))))
                .WriteElementString("Firstname", Trim(Strings.Left(myRD("txtFRAName"), InStr(myRD("txtFRAName"), " "))))
                If Nz(myRD("txtFRANat"), "") <> "" Then
                    .WriteElementString("Nation", myRD("txtFRANat"))
                End If
                .WriteEndElement()
            End If
            If Nz(myRD("txtFRBName"), "") <> "" Then
                .WriteStartElement("Forerunner")
                .WriteAttributeString("Order", "2")
                .WriteElementString("Lastname", Trim(Strings.Right(myRD("txtFRBName"), Len(myRD("txtFRBName")) - InStr(myRD("txtFRBName"), " "))))
                .WriteElementString("Firstname", Trim(Strings.Left(myRD("txtFRBName"), InStr(myRD("txtFRBName"), " "))))
                If Nz(myRD("txtFRBNat"), "") <> "" Then
                    .WriteElementString("Nation", myRD("txtFRBNat"))
                End If
                .WriteEndElement()
            End If
            If Nz(myRD("txtFRCName"), "") <> "" Then
                .WriteStartElement("Forerunner")
                .WriteAttributeString("Order", "3")
                .WriteElementString("Lastname", Trim(Strings.Right(myRD("txtFRCName"), Len(myRD("txtFRCName")) - InStr(myRD("txtFRCName"), " "))))
                .WriteElementString("Firstname", Trim(Strings.Left(myRD("txtFRCName"), InStr(myRD("txtFRCName"), " "))))
                If Nz(myRD("txtFRCNat"), "") <> "" Then
                    .WriteElementString("Nation", myRD("txtFRCNat"))
                End If
                .WriteEndElement()
            End If
            If Nz(myRD("txtFRDName"), "") <> "" Then
                .WriteStartElement("Forerunner")
                .WriteAttributeString("Order", "4")
                .WriteElementString("Lastname", Trim(Strings.Right(myRD("txtFRDName"), Len(myRD("txtFRDName")) - InStr(myRD("txtFRDName"), " "))))
                .WriteElementString("Firstname", Trim(Strings.Left(myRD("txtFRDName"), InStr(myRD("txtFRDName"), " "))))
                If Nz(myRD("txtFRDNat"), "") <> "" Then
                    .WriteElementString("Nation", myRD("txtFRDNat"))
                End If
                .WriteEndElement()
            End If
            If Nz(myRD("txtFREName"), "") <> "" Then
                .WriteStartElement("Forerunner")
                .WriteAttributeString("Order", "5")
                .WriteElementString("Lastname", Trim(Strings.Right(myRD("txtFREName"), Len(myRD("txtFREName")) - InStr(myRD("txtFREName"), " "))))
                .WriteElementString("Firstname", Trim(Strings.Left(myRD("txtFREName"), InStr(myRD("txtFREName"), " "))))
                If Nz(myRD("txtFRENat"), "") <> "" Then
                    .WriteElementString("Nation", myRD("txtFRENat"))
                End If
                .WriteEndElement()
            End If
            If Nz(myRD("txtFRFName"), "") <> "" Then
                .WriteStartElement("Forerunner")
                .WriteAttributeString("Order", "6")
                .WriteElementString("Lastname", Trim(Strings.Right(myRD("txtFRFName"), Len(myRD("txtFRFName")) - InStr(myRD("txtFRFName"), " "))))
                .WriteElementString("Firstname", Trim(Strings.Left(myRD("txtFRFName"), InStr(myRD("txtFRFName"), " "))))
                If Nz(myRD("txtFRFNat"), "") <> "" Then
                    .WriteElementString("Nation", myRD("txtFRFNat"))
                End If
                .WriteEndElement()
            End If
            ' This closes Course after the forerunners. The weather blocks that follow are
            ' siblings of Course inside Runinfo.
            .WriteEndElement() 'Course

            'Weather
            If Nz(myRD("txtWeather"), "") <> "" Then
                ' The Start and Finish blocks read the same race fields, and only the Place text
                ' differs. Both are skipped together when no weather text is stored.
                .WriteStartElement("Weather")
                .WriteElementString("Place", "Start")
                .WriteElementString("Weather", myRD("txtWeather"))
                If Nz(myRD("txtSnow"), "") <> "" Then
                    .WriteElementString("Snow", myRD("txtSnow"))
                End If
                If Nz(myRD("txtTempSt"), "") <> "" Then
                    ' Temperatureair is filled from the start temperature field and
                    ' Temperaturesnow from the finish temperature field, the same way in both
                    ' blocks.
                    .WriteElementString("Temperatureair", myRD("txtTempSt"))
                End If
                If Nz(myRD("txtTempFin"), "") <> "" Then
                    .WriteElementString("Temperaturesnow", myRD("txtTempFin"))
                End If
                .WriteEndElement() 'Weather
            End If
            If Nz(myRD("txtWeather"), "") <> "" Then
                .WriteStartElement("Weather")
                .WriteElementString("Place", "Finish")
                .WriteElementString("Weather", myRD("txtWeather"))
                If Nz(myRD("txtSnow"), "") <> "" Then
                    .WriteElementString("Snow", myRD("txtSnow"))
                End If
                If Nz(myRD("txtTempSt"), "") <> "" Then
                    .WriteElementString("Temperatureair", myRD("txtTempSt"))
                End If
                If Nz(myRD("txtTempFin"), "") <> "" Then
                    .WriteElementString("Temperaturesnow", myRD("txtTempFin"))
                End If
                .WriteEndElement() 'Weather
            End If

            'Starttime
            If Nz(myRDRnd("txtRStT"), "") = "" Then
                strErrorMsg = strErrorMsg + vbCrLf + "- Run 1 - Starttime"
                blnErrorMsg = True
            Else
                ' Starttime is the last child of Runinfo and is written as stored text.
                .WriteElementString("Starttime", myRDRnd("txtRStT"))
            End If

            .WriteEndElement() 'Runinfo

            'Lauf 2
            '******
            If My.Settings.blnRun2 = True Then
                ' A second Runinfo is built only when the race setting says two runs are held. Its
                ' course data come from the RunID 2 row, and its missing-field lines are prefixed
                ' with Run 2.
                myRDRnd = clsDB.getRD("SELECT * FROM tabRns WHERE RunID = 2", myConnXMLErr, True)
                .WriteStartElement("Runinfo")
                .WriteAttributeString("no", "2")
                .WriteStartElement("Course")

                If Nz(myRDRnd("txtSloapName"), "") <> "" Then
                    .WriteElementString("Name", myRDRnd("txtSloapName"))
                End If
                If Nz(myRDRnd("txtHomologNr"), "") = "" Then
                    strErrorMsg = strErrorMsg + vbCrLf + "- Run 2 - Homologation-Nr."
                    blnErrorMsg = True
                Else
                    .WriteElementString("Homologation", myRDRnd("txtHomologNr"))
                End If

                ' A single-line If: Length is written only when stored, as for run 1.
                If Nz(myRDRnd("txtLengthRun"), "") <> "" Then .WriteElementString("Length", myRDRnd("txtLengthRun"))

                If Nz(myRDRnd("txtRGates"), "") = "" Then
                    strErrorMsg = strErrorMsg + vbCrLf + "- Run 2 - Gates"
                    blnErrorMsg = True
                Else
                    .WriteElementString("Gates", myRDRnd("txtRGates"))
                End If
                If Nz(myRDRnd("txtRDirChanges"), "") = "" Then
                    strErrorMsg = strErrorMsg + vbCrLf + "- Run 2 - Turning Gates"
                    blnErrorMsg = True
                Else
                    .WriteElementString("Turninggates", myRDRnd("txtRDirChanges"))
                End If
                If Nz(myRDRnd("txtStaElev"), "") = "" Then
                    strErrorMsg = strErrorMsg + vbCrLf + "- Run 2 - Start Elevation"
                    blnErrorMsg = True
                Else
                    .WriteElementString("Startelev", myRDRnd("txtStaElev"))
                End If
                If Nz(myRDRnd("txtFinElev"), "") = "" Then
                    strErrorMsg = strErrorMsg + vbCrLf + "- Run 2 - Finish Elevation"
                    blnErrorMsg = True
                Else
                    .WriteElementString("Finishelev", myRDRnd("txtFinElev"))
                End If

                .WriteStartElement("Coursesetter")
                If Nz(myRDRnd("txtRCSName"), "") = "" Then
                    strErrorMsg = strErrorMsg + vbCrLf + "- Run 2 - CS-Lastname CS-Firstname"
                    blnErrorMsg = True
                Else
                    .WriteElementString("Lastname", Trim(Strings.Right(myRDRnd("txtRCSName"), Len(myRDRnd("txtRCSName")) - InStr(myRDRnd("txtRCSName"), " "))))
                    .WriteElementString("Firstname", Trim(Strings.Left(myRDRnd("txtRCSName"), InStr(myRDRnd("txtRCSName"), " "))))
                End If
                If Nz(myRDRnd("txtRCSNat"), "") = "" Then
                    strErrorMsg = strErrorMsg + vbCrLf + "- Run 2 - CS-Nation"
                    blnErrorMsg = True
                Else
                    .WriteElementString("Nation", IIf(myRDRnd("txtRCSNat") Is DBNull.Value, "", myRDRnd("txtRCSNat")))
                End If
                .WriteEndElement() 'Coursesetter

                'Forerunner
                If Nz(myRD("txtFRAName"), "") <> "" Then
                    .WriteStartElement("Forerunner")
                    .WriteAttributeString("Order", "1")
                    .WriteElementString("Lastname", Trim(Strings.Right(myRD("txtFRAName"), Len(myRD("txtFRAName")) - InStr(myRD("txtFRAName"), " "))))
                    .WriteElementString("Firstname", Trim(Strings.Left(myRD("txtFRAName"), InStr(myRD("txtFRAName"), " "))))
                    If Nz(myRD("txtFRANat"), "") <> "" Then
                        .WriteElementString("Nation", myRD("txtFRANat"))
                    End If
                    .WriteEndElement()
                End If
                If Nz(myRD("txtFRBName"), "") <> "" Then
                    .WriteStartElement("Forerunner")
                    .WriteAttributeString("Order", "2")
                    .WriteElementString("Lastname", Trim(Strings.Right(myRD("txtFRBName"), Len(myRD("txtFRBName")) - InStr(myRD("txtFRBName"), " "))))
                    .WriteElementString("Firstname", Trim(Strings.Left(myRD("txtFRBName"), InStr(myRD("txtFRBName"), " "))))
                    If Nz(myRD("txtFRBNat"), "") <> "" Then
                        .WriteElementString("Nation", myRD("txtFRBNat"))
                    End If
                    .WriteEndElement()
                End If
                If Nz(myRD("txtFRCName"), "") <> "" Then
                    .WriteStartElement("Forerunner")
                    .WriteAttributeString("Order", "3")
                    .WriteElementString("Lastname", Trim(Strings.Right(myRD("txtFRCName"), Len(myRD("txtFRCName")) - InStr(myRD("txtFRCName"), " "))))
                    .WriteElementString("Firstname", Trim(Strings.Left(myRD("txtFRCName"), InStr(myRD("txtFRCName"), " "))))
                    If Nz(myRD("txtFRCNat"), "") <> "" Then
                        .WriteElementString("Nation", myRD("txtFRCNat"))
                    End If
                    .WriteEndElement()
                End If
                If Nz(myRD("txtFRDName"), "") <> "" Then
                    .WriteStartElement("Forerunner")
                    .WriteAttributeString("Order", "4")
                    .WriteElementString("Lastname", Trim(Strings.Right(myRD("txtFRDName"), Len(myRD("txtFRDName")) - InStr(myRD("txtFRDName"), " "))))
                    .WriteElementString("Firstname", Trim(Strings.Left(myRD("txtFRDName"), InStr(myRD("txtFRDName"), " "))))
                    If Nz(myRD("txtFRDNat"), "") <> "" Then
                        .WriteElementString("Nation", myRD("txtFRDNat"))
                    End If
                    .WriteEndElement()
                End If
                If Nz(myRD("txtFREName"), "") <> "" Then
                    .WriteStartElement("Forerunner")
                    .WriteAttributeString("Order", "5")
                    .WriteElementString("Lastname", Trim(Strings.Right(myRD("txtFREName"), Len(myRD("txtFREName")) - InStr(myRD("txtFREName"), " "))))
                    .WriteElementString("Firstname", Trim(Strings.Left(myRD("txtFREName"), InStr(myRD("txtFREName"), " "))))
                    If Nz(myRD("txtFRENat"), "") <> "" Then
                        .WriteElementString("Nation", myRD("txtFRENat"))
                    End If
                    .WriteEndElement()
                End If
                If Nz(myRD("txtFRFName"), "") <> "" Then
                    .WriteStartElement("Forerunner")
                    .WriteAttributeString("Order", "6")
                    .WriteElementString("Lastname", Trim(Strings.Right(myRD("txtFRFName"), Len(myRD("txtFRFName")) - InStr(myRD("txtFRFName"), " "))))
                    .WriteElementString("Firstname", Trim(Strings.Left(myRD("txtFRFName"), InStr(myRD("txtFRFName"), " "))))
                    If Nz(myRD("txtFRFNat"), "") <> "" Then
                        .WriteElementString("Nation", myRD("txtFRFNat"))
                    End If
                    .WriteEndElement()
                End If
                .WriteEndElement() 'Course

                'Weather
                If Nz(myRD("txtWeather"), "") <> "" Then
                    .WriteStartElement("Weather")
                    .WriteElementString("Place", "Start")
                    .WriteElementString("Weather", myRD("txtWeather"))
                    If Nz(myRD("txtSnow"), "") <> "" Then
                        .WriteElementString("Snow", myRD("txtSnow"))
                    End If
                    If Nz(myRD("txtTempSt"), "") <> "" Then
                        .WriteElementString("Temperatureair", myRD("txtTempSt"))
                    End If
                    If Nz(myRD("txtTempFin"), "") <> "" Then
                        .WriteElementString("Temperaturesnow", myRD("txtTempFin"))
                    End If
                    .WriteEndElement() 'Weather
                End If
                If Nz(myRD("txtWeather"), "") <> "" Then
                    .WriteStartElement("Weather")
                    .WriteElementString("Place", "Finish")
                    .WriteElementString("Weather", myRD("txtWeather"))
                    If Nz(myRD("txtSnow"), "") <> "" Then
                        .WriteElementString("Snow", myRD("txtSnow"))
                    End If
                    If Nz(myRD("txtTempSt"), "") <> "" Then
                        .WriteElementString("Temperatureair", myRD("txtTempSt"))
                    End If
                    If Nz(myRD("txtTempFin"), "") <> "" Then
                        .WriteElementString("Temperaturesnow", myRD("txtTempFin"))
                    End If
                    .WriteEndElement() 'Weather
                End If

                'Starttime
                If Nz(myRDRnd("txtRStT"), "") = "" Then
                    strErrorMsg = strErrorMsg + vbCrLf + "- Run 2 - Starttime"
                    blnErrorMsg = True
                Else
                    .WriteElementString("Starttime", myRDRnd("txtRStT"))
                End If

                ' Ends run 2's Runinfo. With blnRun2 False, AL_raceinfo holds only run 1.
                .WriteEndElement() 'Runinfo
            End If

            ' Timingby and Dataprocessingby are optional and are left out when their field is
            ' empty.
            If Nz(myRD("txtTim"), "") <> "" Then .WriteElementString("Timingby", myRD("txtTim"))
            ' Dataprocessingby depends only on its own field.
            If Nz(myRD("txtData"), "") <> "" Then .WriteElementString("Dataprocessingby", myRD("txtData"))
            ' The three software lines each test txtTim, not a field of their own, so they appear
            ' only when the timing field is filled.
            If Nz(myRD("txtTim"), "") <> "" Then .WriteElementString("Softwarecompany", "garvotor-SportSoftware")
            If Nz(myRD("txtTim"), "") <> "" Then .WriteElementString("Softwarename", "SpoResFIS")
            If Nz(myRD("txtTim"), "") <> "" Then .WriteElementString("Softwareversion", Application.ProductVersion)

            ' AL_raceinfo closes before the competitor lists, so AL_classified and
            ' AL_notclassified are its siblings inside AL_race.
            .WriteEndElement() 'AL_raceinfo

            .WriteStartElement("AL_classified")
            Dim strSex As String
            ' The race gender is read once and written as every competitor's Gender, so all
            ' competitors carry the race's value.
            strSex = myRD("txtRaceGen")

            ' intRun selects both the rank column and the total-time column by building their
            ' names as text. For example, intRun = 3 gives numT3R and txtT3T.
            Dim intRun As Integer

            ' The ranking and total time come from the columns of the last run held. If three runs
            ' are held, intRun is 3 even when blnRun2 is also set. With intRun = 2, the query
            ' sorts by numT2R, Rank reads numT2R and Totaltime reads txtT2T.
            intRun = 1
            If My.Settings.blnRun3 Then
                intRun = 3
            ElseIf My.Settings.blnRun2 Then
                intRun = 2
            End If
            ' With OLE DB the Access LIKE wildcard is %, so every status that contains OK anywhere
            ' counts as classified. Rows come out in rank order, and an empty rank becomes an
            ' empty Rank element.
            myRDCom = clsDB.getRD("SELECT * FROM tabCom WHERE txtStatusT LIKE '%OK%' ORDER BY numT" & intRun & "R", myConnXMLErr, False)
            ' Read moves to the next row and returns False after the last one. An empty result
            ' therefore leaves AL_classified with no children.
            Do While myRDCom.Read() = True
                .WriteStartElement("AL_ranked")
                ' Every classified competitor is written with status QLF. The reasons for
                ' non-classification are written only in AL_notclassified below.
                .WriteAttributeString("Status", "QLF")
                ' The column name built here must exist in tabCom for the chosen run, for example
                ' numT2R when two runs are set.
                .WriteElementString("Rank", IIf(myRDCom("numT" & intRun & "R") Is DBNull.Value, "", myRDCom("numT" & intRun & "R")))
                ' Bib, code, names and nation are written as empty elements when null. Every
                ' Competitor therefore has the same set of children, apart from the optional birth
                ' year and club.
                .WriteElementString("Bib", IIf(myRDCom("numBIB") Is DBNull.Value, "", myRDCom("numBIB")))
                .WriteStartElement("Competitor")
                .WriteElementString("Fiscode", IIf(myRDCom("txtCode") Is DBNull.Value, "", myRDCom("txtCode")))         ' 09.04.2013 - txtFISNum umgestellt auf txtCode
                .WriteElementString("Lastname", IIf(myRDCom("txtLstName") Is DBNull.Value, "", myRDCom("txtLstName")))
                .WriteElementString("Firstname", IIf(myRDCom("txtFstName") Is DBNull.Value, "", myRDCom("txtFstName")))
                .WriteElementString("Gender", strSex)
                .WriteElementString("Nation", IIf(myRDCom("txtNat") Is DBNull.Value, "", myRDCom("txtNat")))
                ' Yearofbirth is written only when a birthday is stored. Otherwise the element is
                ' left out rather than written empty.
                If Not Nz(myRDCom("datBirthDay"), DBNull.Value) Is DBNull.Value Then .WriteElementString("Yearofbirth", Year(myRDCom("datBirthDay")))
                If Nz(myRDCom("txtClub"), "") <> "" Then
                    .WriteElementString("Clubname", myRDCom("txtClub"))
                End If
                .WriteEndElement() 'Competitor

                .WriteStartElement("AL_result")
                ' Both run times are always written for a ranked competitor, so a one-run race
                ' still has a Timerun2 element, empty or stored.
                .WriteElementString("Timerun1", IIf(myRDCom("txtR1FT") Is DBNull.Value, "", myRDCom("txtR1FT")))
                .WriteElementString("Timerun2", IIf(myRDCom("txtR2FT") Is DBNull.Value, "", myRDCom("txtR2FT")))
                ' Totaltime comes from the txtT column of the run chosen above, for example txtT1T
                ' for a single run.
                .WriteElementString("Totaltime", IIf(myRDCom("txtT" & intRun & "T") Is DBNull.Value, "", myRDCom("txtT" & intRun & "T")))
                ' The Replace runs on the result of IIf, so an empty race-point value stays "". A
                ' value such as 3,456 becomes "3.46".
                .WriteElementString("Racepoints", If(myRDCom("numPtsRace") Is DBNull.Value, "", Format(myRDCom("numPtsRace"), "0.00")).Replace(",", "."))
                .WriteEndElement() 'AL_result
                .WriteEndElement() 'AL_ranked
            Loop

            ' AL_classified ends after the last ranked row.
            .WriteEndElement() 'AL_classified
            ' The non-classified groups are written in a fixed order: DNS1, DNF1, DSQ1, DNS2,
            ' DNF2, DSQ2, DNQ2. Each group is sorted by bib. The status must match exactly, unlike
            ' the LIKE used for classified rows. The digit in the status becomes the Run element.
            .WriteStartElement("AL_notclassified")
            ' tabCOm and tabCom name the same table, because Access table names are not
            ' case-sensitive.
            myRDCom = clsDB.getRD("SELECT * FROM tabCOm WHERE txtStatusT = 'DNS1' ORDER BY numBIB", myConnXMLErr, False)
            Do While myRDCom.Read() = True
                .WriteStartElement("AL_notranked")
                .WriteAttributeString("Status", "DNS")
                ' Run is fixed text in each loop and matches the digit in the status being
                ' queried.
                .WriteElementString("Run", "1")
                .WriteElementString("Bib", IIf(myRDCom("numBIB") Is DBNull.Value, "", myRDCom("numBIB")))
                .WriteStartElement("Competitor")
                .WriteElementString("Fiscode", IIf(myRDCom("txtCode") Is DBNull.Value, "", myRDCom("txtCode")))
                .WriteElementString("Lastname", IIf(myRDCom("txtLstName") Is DBNull.Value, "", myRDCom("txtLstName")))
                .WriteElementString("Firstname", IIf(myRDCom("txtFstName") Is DBNull.Value, "", myRDCom("txtFstName")))
                .WriteElementString("Gender", strSex)
                .WriteElementString("Nation", IIf(myRDCom("txtNat") Is DBNull.Value, "", myRDCom("txtNat")))
                If Not Nz(myRDCom("datBirthDay"), DBNull.Value) Is DBNull.Value Then .WriteElementString("Yearofbirth", Year(myRDCom("datBirthDay")))
                If Nz(myRDCom("txtClub"), "") <> "" Then
                    .WriteElementString("Clubname", myRDCom("txtClub"))
                End If
                .WriteEndElement() 'Competitor
                ' Gate is written as an empty element for every non-ranked entry.
                .WriteElementString("Gate", "")
                .WriteEndElement() 'Alpin_notranked
            Loop
            myRDCom = clsDB.getRD("SELECT * FROM tabCOm WHERE txtStatusT = 'DNF1' ORDER BY numBIB", myConnXMLErr, False)
            Do While myRDCom.Read() = True
                .WriteStartElement("AL_notranked")
                .WriteAttributeString("Status", "DNF")
                .WriteElementString("Run", "1")
                .WriteElementString("Bib", IIf(myRDCom("numBIB") Is DBNull.Value, "", myRDCom("numBIB")))
                .WriteStartElement("Competitor")
                .WriteElementString("Fiscode", IIf(myRDCom("txtCode") Is DBNull.Value, "", myRDCom("txtCode")))
                .WriteElementString("Lastname", IIf(myRDCom("txtLstName") Is DBNull.Value, "", myRDCom("txtLstName")))
                .WriteElementString("Firstname", IIf(myRDCom("txtFstName") Is DBNull.Value, "", myRDCom("txtFstName")))
                .WriteElementString("Gender", strSex)
                .WriteElementString("Nation", IIf(myRDCom("txtNat") Is DBNull.Value, "", myRDCom("txtNat")))
                If Not Nz(myRDCom("datBirthDay"), DBNull.Value) Is DBNull.Value Then .WriteElementString("Yearofbirth", Year(myRDCom("datBirthDay")))
                If Nz(myRDCom("txtClub"), "") <> "" Then
                    .WriteElementString("Clubname", myRDCom("txtClub"))
                End If
                .WriteEndElement() 'Competitor
                .WriteElementString("Gate", "")
                .WriteEndElement() 'Alpin_notranked
            Loop
            ' DSQ entries also carry an AL_result with the run 1 time, placed after Competitor and
            ' before Gate.
            myRDCom = clsDB.getRD("SELECT * FROM tabCOm WHERE txtStatusT = 'DSQ1' ORDER BY numBIB", myConnXMLErr, False)
            Do While myRDCom.Read() = True
                .WriteStartElement("AL_notranked")
                .WriteAttributeString("Status", "DSQ")
                .WriteElementString("Run", "1")
                .WriteElementString("Bib", IIf(myRDCom("numBIB") Is DBNull.Value, "", myRDCom("numBIB")))
                .WriteStartElement("Competitor")
                .WriteElementString("Fiscode", IIf(myRDCom("txtCode") Is DBNull.Value, "", myRDCom("txtCode")))
                .WriteElementString("Lastname", IIf(myRDCom("txtLstName") Is DBNull.Value, "", myRDCom("txtLstName")))
                .WriteElementString("Firstname", IIf(myRDCom("txtFstName") Is DBNull.Value, "", myRDCom("txtFstName")))
                .WriteElementString("Gender", strSex)
                .WriteElementString("Nation", IIf(myRDCom("txtNat") Is DBNull.Value, "", myRDCom("txtNat")))
                If Not Nz(myRDCom("datBirthDay"), DBNull.Value) Is DBNull.Value Then .WriteElementString("Yearofbirth", Year(myRDCom("datBirthDay")))
                If Nz(myRDCom("txtClub"), "") <> "" Then
                    .WriteElementString("Clubname", myRDCom("txtClub"))
                End If
                .WriteEndElement() 'Competitor
                .WriteStartElement("AL_result")
                .WriteElementString("Timerun1", IIf(myRDCom("txtR1FT") Is DBNull.Value, "", myRDCom("txtR1FT")))
                .WriteEndElement() 'Alpin_result
                .WriteElementString("Gate", "")
                .WriteEndElement() 'Alpin_notranked
            Loop
            ' From DNS2 on, each group adds an AL_result holding the first-run time.
            myRDCom = clsDB.getRD("SELECT * FROM tabCOm WHERE txtStatusT = 'DNS2' ORDER BY numBIB", myConnXMLErr, False)
            Do While myRDCom.Read() = True
                .WriteStartElement("AL_notranked")
                .WriteAttributeString("Status", "DNS")
                .WriteElementString("Run", "2")
                .WriteElementString("Bib", IIf(myRDCom("numBIB") Is DBNull.Value, "", myRDCom("numBIB")))
                .WriteStartElement("Competitor")
                .WriteElementString("Fiscode", IIf(myRDCom("txtCode") Is DBNull.Value, "", myRDCom("txtCode")))
                .WriteElementString("Lastname", IIf(myRDCom("txtLstName") Is DBNull.Value, "", myRDCom("txtLstName")))
                .WriteElementString("Firstname", IIf(myRDCom("txtFstName") Is DBNull.Value, "", myRDCom("txtFstName")))
                .WriteElementString("Gender", strSex)
                .WriteElementString("Nation", IIf(myRDCom("txtNat") Is DBNull.Value, "", myRDCom("txtNat")))
                If Not Nz(myRDCom("datBirthDay"), DBNull.Value) Is DBNull.Value Then .WriteElementString("Yearofbirth", Year(myRDCom("datBirthDay")))
                If Nz(myRDCom("txtClub"), "") <> "" Then
                    .WriteElementString("Clubname", myRDCom("txtClub"))
                End If
                .WriteEndElement() 'Competitor
                .WriteStartElement("AL_result")
                .WriteElementString("Timerun1", IIf(myRDCom("txtR1FT") Is DBNull.Value, "", myRDCom("txtR1FT")))
                .WriteEndElement() 'Alpin_result
                .WriteElementString("Gate", "")
                .WriteEndElement() 'Alpin_notranked
            Loop
            myRDCom = clsDB.getRD("SELECT * FROM tabCOm WHERE txtStatusT = 'DNF2' ORDER BY numBIB", myConnXMLErr, False)
            Do While myRDCom.Read() = True
                .WriteStartElement("AL_notranked")
                .WriteAttributeString("Status", "DNF")
                .WriteElementString("Run", "2")
                .WriteElementString("Bib", IIf(myRDCom("numBIB") Is DBNull.Value, "", myRDCom("numBIB")))
                .WriteStartElement("Competitor")
                .WriteElementString("Fiscode", IIf(myRDCom("txtCode") Is DBNull.Value, "", myRDCom("txtCode")))
                .WriteElementString("Lastname", IIf(myRDCom("txtLstName") Is DBNull.Value, "", myRDCom("txtLstName")))
                .WriteElementString("Firstname", IIf(myRDCom("txtFstName") Is DBNull.Value, "", myRDCom("txtFstName")))
                .WriteElementString("Gender", strSex)
                .WriteElementString("Nation", IIf(myRDCom("txtNat") Is DBNull.Value, "", myRDCom("txtNat")))
                If Not Nz(myRDCom("datBirthDay"), DBNull.Value) Is DBNull.Value Then .WriteElementString("Yearofbirth", Year(myRDCom("datBirthDay")))
                If Nz(myRDCom("txtClub"), "") <> "" Then
                    .WriteElementString("Clubname", myRDCom("txtClub"))
                End If
                .WriteEndElement() 'Competitor
                .WriteStartElement("AL_result")
                .WriteElementString("Timerun1", IIf(myRDCom("txtR1FT") Is DBNull.Value, "", myRDCom("txtR1FT")))
                .WriteEndElement() 'Alpin_result
                .WriteElementString("Gate", "")
                .WriteEndElement() 'Alpin_notranked
            Loop
            myRDCom = clsDB.getRD("SELECT * FROM tabCOm WHERE txtStatusT = 'DSQ2' ORDER BY numBIB", myConnXMLErr, False)
            Do While myRDCom.Read() = True
                .WriteStartElement("AL_notranked")
                .WriteAttributeString("Status", "DSQ")
                .WriteElementString("Run", "2")
                .WriteElementString("Bib", IIf(myRDCom("numBIB") Is DBNull.Value, "", myRDCom("numBIB")))
                .WriteStartElement("Competitor")
                .WriteElementString("Fiscode", IIf(myRDCom("txtCode") Is DBNull.Value, "", myRDCom("txtCode")))
                .WriteElementString("Lastname", IIf(myRDCom("txtLstName") Is DBNull.Value, "", myRDCom("txtLstName")))
                .WriteElementString("Firstname", IIf(myRDCom("txtFstName") Is DBNull.Value, "", myRDCom("txtFstName")))
                .WriteElementString("Gender", strSex)
                .WriteElementString("Nation", IIf(myRDCom("txtNat") Is DBNull.Value, "", myRDCom("txtNat")))
                If Not Nz(myRDCom("datBirthDay"), DBNull.Value) Is DBNull.Value Then .WriteElementString("Yearofbirth", Year(myRDCom("datBirthDay")))
                If Nz(myRDCom("txtClub"), "") <> "" Then
                    .WriteElementString("Clubname", myRDCom("txtClub"))
                End If
                .WriteEndElement() 'Competitor
                .WriteStartElement("AL_result")
                .WriteElementString("Timerun1", IIf(myRDCom("txtR1FT") Is DBNull.Value, "", myRDCom("txtR1FT")))
                ' DSQ2 is the only non-classified group that also writes Timerun2.
                .WriteElementString("Timerun2", IIf(myRDCom("txtR2FT") Is DBNull.Value, "", myRDCom("txtR2FT")))
                .WriteEndElement() 'Alpin_result
                .WriteElementString("Gate", "")
                .WriteEndElement() 'Alpin_notranked
            Loop
            myRDCom = clsDB.getRD("SELECT * FROM tabCOm WHERE txtStatusT = 'DNQ2' ORDER BY numBIB", myConnXMLErr, False)
            Do While myRDCom.Read() = True
                .WriteStartElement("AL_notranked")
                .WriteAttributeString("Status", "DNQ")
                .WriteElementString("Run", "2")
                .WriteElementString("Bib", IIf(myRDCom("numBIB") Is DBNull.Value, "", myRDCom("numBIB")))
                .WriteStartElement("Competitor")
                .WriteElementString("Fiscode", IIf(myRDCom("txtCode") Is DBNull.Value, "", myRDCom("txtCode")))
                .WriteElementString("Lastname", IIf(myRDCom("txtLstName") Is DBNull.Value, "", myRDCom("txtLstName")))
                .WriteElementString("Firstname", IIf(myRDCom("txtFstName") Is DBNull.Value, "", myRDCom("txtFstName")))
                .WriteElementString("Gender", strSex)
                .WriteElementString("Nation", IIf(myRDCom("txtNat") Is DBNull.Value, "", myRDCom("txtNat")))
                If Not Nz(myRDCom("datBirthDay"), DBNull.Value) Is DBNull.Value Then .WriteElementString("Yearofbirth", Year(myRDCom("datBirthDay")))
                If Nz(myRDCom("txtClub"), "") <> "" Then
                    .WriteElementString("Clubname", myRDCom("txtClub"))
                End If
                .WriteElementString("Gate", "")
                .WriteEndElement() 'Competitor
                .WriteStartElement("AL_result")
                .WriteElementString("Timerun1", IIf(myRDCom("txtR1FT") Is DBNull.Value, "", myRDCom("txtR1FT")))
                .WriteEndElement() 'Alpin_result
                .WriteEndElement() 'Alpin_notranked
            Loop
            ' AL_notclassified and AL_race are closed here, leaving only the root element for
            ' Close.
            .WriteEndElement() 'AL_notclassified
            .WriteEndElement() 'AL_race

            ' Fisresults is never closed with its own WriteEndElement. Close completes every
            ' element still open, including this root, and only then releases the file. If Close
            ' is skipped, the XML is left unterminated and the file stays open.
            .Close()
            ' The connection is closed after the file, once every query has run.
            myConnXMLErr.Close()

            ' The file already exists at this point whether or not fields were missing. Only the
            ' message differs.
            If blnErrorMsg = True Then
                ' The missing-fields list is shown as information, not as an error, and the
                ' success message is not shown in this case.
                MessageBox.Show(strErrorMsg, "SpoResFIS", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' The success text shows the full path, built from strDataPath and strStartNumber
                ' in the same way as when the writer was created.
                MsgBox("FIS Data-Exchange-Protocol" + vbCrLf + My.Settings.strDataPath + "\" & strStartNumber & ".xml created!", MsgBoxStyle.Information)
            End If
        End With
    End Sub

    ''' <summary>
    ''' A stateless helper with one Shared method that turns a DataTable into delimited text. The
    ''' four CSV handlers call it on the class directly, without an instance.
    ''' </summary>
    Public Class Rfc4180Writer
        ''' <summary>
        ''' Despite the class name, fields are separated by semicolons. Every field is quoted,
        ''' including headers and empty values. Each row ends with the writer's NewLine.
        ''' </summary>
        Public Shared Sub WriteDataTable(ByVal sourceTable As DataTable, ByVal writer As TextWriter, ByVal includeHeaders As Boolean)
            ' Header text comes from each ColumnName, so for the display list the titles are the
            ' aliases given in the SELECT.
            If includeHeaders Then
                ' OfType turns the non-generic DataColumnCollection into a sequence so that LINQ
                ' Select can run on it.
                Dim headerValues As IEnumerable(Of String) = sourceTable.Columns.OfType(Of DataColumn)().[Select](Function(column) Quotevalue(column.ColumnName))
                ' String.Join puts ";" only between values, so a line never ends with a separator.
                writer.WriteLine([String].Join(";", headerValues))
            End If

            ' items is replaced for each row, so it only ever holds the current row's fields.
            Dim items As IEnumerable(Of String) = Nothing

            ' Rows are written in the DataTable's order, which is the order Fill received them. An
            ' empty table writes nothing after the optional header.
            For Each row As DataRow In sourceTable.Rows
                ' DBNull.ToString gives "", so a null column becomes an empty quoted field "".
                ' Dates and numbers are written in the current culture's format.
                items = row.ItemArray.[Select](Function(obj) Quotevalue(obj.ToString()))

                ' Select is lazy, so the quoting in the line above runs only when String.Join
                ' walks the sequence here.
                writer.WriteLine([String].Join(";", items))
            Next

            ' Flush pushes out buffered text but does not close the writer. The caller's Using
            ' block owns and disposes it.
            writer.Flush()
        End Sub
    End Class

    ''' <summary>
    ''' Quotevalue wraps the value in quotes and doubles any quote inside it. For example, He said
    ''' "hi" becomes "He said ""hi""". It is Shared so the nested Rfc4180Writer can call it without
    ''' a form instance.
    ''' </summary>
    Private Shared Function Quotevalue(ByVal value As String) As String
        ' Every inner quote is doubled first, and Concat then adds one quote on each side. A
        ' semicolon or line break in the value stays inside the quotes unchanged, so it does not
        ' split the field.
        Return String.Concat("""", value.Replace("""", """"""), """")
    End Function

    ''' <summary>
    ''' The training number is shown only while the checkbox is ticked. When the box is unticked,
    ''' the number is ignored by the export.
    ''' </summary>
    Private Sub chkTraining_CheckedChanged(sender As Object, e As EventArgs) Handles chkTraining.CheckedChanged
        ' Runs on every change of Checked, from a click or from code, so the number box is hidden
        ' again as soon as the box is cleared.
        nudTrainingNr.Visible = chkTraining.Checked
    End Sub

    ''' <summary>
    ''' Only DBNull is replaced. Nothing and empty strings are returned unchanged. Without a second
    ''' argument, DBNull becomes "".
    ''' </summary>
    Private Function Nz(ByVal Value As Object, Optional ByVal ValueIfNull As Object = "") As Object
        ' If Value is DBNull, return ValueIfNull; otherwise, return Value
        If Value Is DBNull.Value Then Return ValueIfNull Else Return Value
    End Function

    ''' <summary>
    ''' This handler writes the other layout of the results file. Only the codex is checked before
    ''' the file is created. Missing values are written as empty elements instead of being reported.
    ''' </summary>
    Private Sub btnExportFisXmlOLD_Click(sender As Object, e As EventArgs) Handles btnExportFisXmlOLD.Click
        ' These variables follow the same pattern as the other XML export: myRD stays on the race
        ' row, and the other readers are reassigned for each query.
        Dim myRD, myRDRnd, myRDSysP, myRDCom As OleDb.OleDbDataReader
        Dim strTmp As String = ""
        Dim datTmp As New DateTime
        Dim i As Integer
        Dim xmlWriter As XmlTextWriter
        Dim strStartNumber As String = ""
        Dim myConnXMLErr As New OleDb.OleDbConnection

        If My.Settings.strDataPath = "NOTHING" Then
            MessageBox.Show("The race has not been saved!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'Fehlerbehandlung, bei MysqlImport + Einzellauf Training
        myConnXMLErr = clsDB.getConn(Application.StartupPath + "\SpoRes.accdb")
        ' The race row is read once and used for the header, jury, weather and gender throughout
        ' this layout.
        myRD = clsDB.getRD("SELECT * FROM tabRac", myConnXMLErr, True)
        ' Only the codex is required here. The area is still part of the file name below.
        If myRD("txtCodex") Is DBNull.Value Then
            ' Only a null codex stops this export. An empty codex text passes, unlike the Nz check
            ' in the other XML export, and the area is not checked at all.
            MsgBox("There is no race-codex found!" & vbCrLf & "The FIS-upload of races without race-codex is not possible.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Both XML handlers build the same file name, so running one after the other replaces the
        ' file written first.
        strStartNumber = myRD("txtArea") & myRD("txtCodex")
        xmlWriter = New XmlTextWriter(My.Settings.strDataPath + "\" & strStartNumber & ".xml", System.Text.Encoding.UTF8)

        With xmlWriter
            .Formatting = Formatting.Indented
            .WriteStartDocument()

            'Rahmenelement
            .WriteStartElement("Fisresults")

            'Kopfinformationen
            .WriteStartElement("Raceheader")
            ' Gender and Sector are attributes of Raceheader and must come before its first child.
            .WriteAttributeString("Gender", myRD("txtRaceGen"))
            .WriteAttributeString("Sector", "AL")
            If myRD("datDate") Is DBNull.Value Then
                ' In this layout a missing date gives an empty Season element instead of leaving
                ' the element out.
                .WriteElementString("Season", "")
            Else
                Dim dtShortDate As Date = New Date(Year(myRD("datDate")), 7, 1)
                datTmp = myRD("datDate")

                'Quick-Fix - 29.06.2012
                ' FIS-Season geht von 1. Juli bis 30. Juni
                If datTmp > dtShortDate Then
                    .WriteElementString("Season", CStr(Year(myRD("datDate")) + 1))
                Else
                    .WriteElementString("Season", CStr(Year(myRD("datDate"))))
                End If
            End If
            .WriteElementString("Codex", myRD("txtCodex"))
            .WriteElementString("Nation", myRD("txtArea"))
            .WriteElementString("Discipline", myRD("txtDiscID"))
            ' Category, Eventname and Place become empty elements when null, so they appear in
            ' every file of this layout.
            .WriteElementString("Category", IIf(myRD("txtRacCat") Is DBNull.Value, "", myRD("txtRacCat")))
            .WriteElementString("Type", "Official")
            If chkTraining.Checked = True Then
                .WriteElementString("Training", nudTrainingNr.Value)
            End If
            If myRD("txtRacName1") Is DBNull.Value Then
                .WriteElementString("Eventname", "")
            Else
                .WriteElementString("Eventname", myRD("txtRacName1"))
            End If
            If myRD("txtPlace") Is DBNull.Value Then
                .WriteElementString("Place", "")
            Else
                .WriteElementString("Place", myRD("txtPlace"))
            End If
            ' Racedate is written in every case. With no stored date, datTmp keeps the default
            ' DateTime, so the elements read Day 1, Month 1 and Year 1.
            .WriteStartElement("Racedate")

            .WriteElementString("Day", DateAndTime.Day(datTmp))
            .WriteElementString("Month", Month(datTmp))
            .WriteElementString("Year", Year(datTmp))
            .WriteEndElement() 'Racedate

            ' In this layout the TD sits inside Raceheader with Td-prefixed element names. The
            ' other jury members sit directly under AL_race with Jury-prefixed names.
            .WriteStartElement("TD")
            ' The TD's Function here is Delegate, and the nation goes into Tdnation instead of a
            ' Nation element.
            .WriteAttributeString("Function", "Delegate")
            .WriteElementString("Tdnumber", myRD("txtTDNr"))
            If myRD("txtTDName") Is DBNull.Value Then
                .WriteElementString("Tdlastname", "")
                .WriteElementString("TdFirstname", "")
            Else
                .WriteElementString("TdLastname", Trim(Strings.Right(myRD("txtTDName"), Len(myRD("txtTDName")) - InStr(myRD("txtTDName"), " "))))
                .WriteElementString("TdFirstname", Trim(Strings.Left(myRD("txtTDName"), InStr(myRD("txtTDName"), " "))))
            End If
            .WriteElementString("Tdnation", IIf(myRD("txtTDNat") Is DBNull.Value, "", myRD("txtTDNat")))
            .WriteEndElement()
            ' Only three unit elements appear in this layout, with no wind unit.
            .WriteElementString("Tempunit", "C")
            .WriteElementString("Longunit", "m")
            .WriteElementString("Speedunit", "kmh")
            .WriteEndElement() 'Raceheader

            'ALPIN
            '*****
            .WriteStartElement("AL_race")
            ' Chief of race, referee and assistant referee are each written with empty name
            ' elements when null. Start, finish and timing roles and the forerunners do not appear
            ' in this layout.
            .WriteStartElement("Jury")
            .WriteAttributeString("Function", "ChiefRace")
            If myRD("txtCRName") Is DBNull.Value Then
                .WriteElementString("JuryLastname", "")
                .WriteElementString("JuryFirstname", "")
            Else
                .WriteElementString("JuryLastname", Trim(Strings.Right(myRD("txtCRName"), Len(myRD("txtCRName")) - InStr(myRD("txtCRName"), " "))))
                .WriteElementString("JuryFirstname", Trim(Strings.Left(myRD("txtCRName"), InStr(myRD("txtCRName"), " "))))
            End If
            .WriteElementString("Jurynation", IIf(myRD("txtCRNat") Is DBNull.Value, "", myRD("txtCRNat")))
            .WriteEndElement()
            .WriteStartElement("Jury")
            .WriteAttributeString("Function", "Referee")
            If myRD("txtREName") Is DBNull.Value Then
                .WriteElementString("JuryLastname", "")
                .WriteElementString("JuryFirstname", "")
            Else
                .WriteElementString("JuryLastname", Trim(Strings.Right(myRD("txtREName"), Len(myRD("txtREName")) - InStr(myRD("txtREName"), " "))))
                .WriteElementString("JuryFirstname", Trim(Strings.Left(myRD("txtREName"), InStr(myRD("txtREName"), " "))))
            End If
            .WriteElementString("Jurynation", IIf(myRD("txtRENat") Is DBNull.Value, "", myRD("txtRENat")))
            .WriteEndElement()
            .WriteStartElement("Jury")
            .WriteAttributeString("Function", "Assistantreferee")
            If myRD("txtARName") Is DBNull.Value Then
                .WriteElementString("JuryLastname", "")
                .WriteElementString("JuryFirstname", "")
            Else
                .WriteElementString("JuryLastname", Trim(Strings.Right(myRD("txtARName"), Len(myRD("txtARName")) - InStr(myRD("txtARName"), " "))))
                .WriteElementString("JuryFirstname", Trim(Strings.Left(myRD("txtARName"), InStr(myRD("txtARName"), " "))))
            End If
            .WriteElementString("Jurynation", IIf(myRD("txtARNat") Is DBNull.Value, "", myRD("txtARNat")))
            .WriteEndElement()
            ' AL_raceinfo opens after the three Jury elements and holds the points data, the
            ' courses, the weather and the timing lines.
            .WriteStartElement("AL_raceinfo")
            myRDSysP = clsDB.getRD("SELECT * FROM tabSysPara WHERE SysParaID = 'strPtsVers'", myConnXMLErr, True)
            .WriteElementString("Usedfislist", IIf(myRDSysP("txtSysParaValue") Is DBNull.Value, "", myRDSysP("txtSysParaValue")))
            ' Uses the same culture-dependent format and comma replacement as the other export, so
            ' 12.5 is written as "12.50".
            .WriteElementString("Appliedpenalty", Format(My.Settings.dblPenAppl, "0.00").Replace(",", "."))
            .WriteElementString("Calculatedpenalty", Format(My.Settings.dblPenCalculated, "0.00").Replace(",", "."))
            myRDSysP = clsDB.getRD("SELECT * FROM tabSysPara WHERE SysParaID = 'intFValue'", myConnXMLErr, True)
            .WriteElementString("Fvalue", IIf(myRDSysP("txtSysParaValue") Is DBNull.Value, "", myRDSysP("txtSysParaValue")))
            'Lauf 1
            '******
            myRDRnd = clsDB.getRD("SELECT * FROM tabRns WHERE RunID = 1", myConnXMLErr, True)
            ' Here each run is a Course element with a Run attribute, and the start time sits
            ' inside it. Text fields are trimmed before writing.
            .WriteStartElement("Course")
            ' Run is an attribute of Course and is written before its first child. Starttime is a
            ' child of Course here, not of a Runinfo element.
            .WriteAttributeString("Run", "1")
            .WriteElementString("Name", IIf(myRDRnd("txtSloapName") Is DBNull.Value, "", Trim(myRDRnd("txtSloapName"))))
            .WriteElementString("Homologation", IIf(myRDRnd("txtHomologNr") Is DBNull.Value, "", Trim(myRDRnd("txtHomologNr"))))
            .WriteElementString("Starttime", IIf(myRDRnd("txtRStT") Is DBNull.Value, "", Trim(myRDRnd("txtRStT"))))
            ' Length is written without Trim, unlike the other course texts.
            .WriteElementString("Length", IIf(myRDRnd("txtLengthRun") Is DBNull.Value, "", myRDRnd("txtLengthRun")))
            .WriteElementString("Gates", IIf(myRDRnd("txtRGates") Is DBNull.Value, "", Trim(myRDRnd("txtRGates"))))
            .WriteElementString("Turninggates", IIf(myRDRnd("txtRDirChanges") Is DBNull.Value, "", Trim(myRDRnd("txtRDirChanges"))))
            .WriteElementString("Startelev", IIf(myRDRnd("txtStaElev") Is DBNull.Value, "", Trim(myRDRnd("txtStaElev"))))
            .WriteElementString("Finishelev", IIf(myRDRnd("txtFinElev") Is DBNull.Value, "", Trim(myRDRnd("txtFinElev"))))
            .WriteStartElement("Coursesetter")
            If myRDRnd("txtRCSName") Is DBNull.Value Then
                .WriteElementString("Lastname", "")
                .WriteElementString("Firstname", "")
            Else
                .WriteElementString("Lastname", Trim(Strings.Right(myRDRnd("txtRCSName"), Len(myRDRnd("txtRCSName")) - InStr(myRDRnd("txtRCSName"), " "))))
                .WriteElementString("Firstname", Trim(Strings.Left(myRDRnd("txtRCSName"), InStr(myRDRnd("txtRCSName"), " "))))
            End If
            .WriteElementString("Nation", IIf(myRDRnd("txtRCSNat") Is DBNull.Value, "", myRDRnd("txtRCSNat")))
            .WriteEndElement() 'Coursesetter
            ' Closes run 1's Course.
            .WriteEndElement()

            'Lauf 2
            '******
            If My.Settings.blnRun2 = True Then
                ' A second Course is written only when two runs are set, from the RunID 2 row.
                myRDRnd = clsDB.getRD("SELECT * FROM tabRns WHERE RunID = 2", myConnXMLErr, True)
                .WriteStartElement("Course")
                .WriteAttributeString("Run", "2")
                .WriteElementString("Name", IIf(myRDRnd("txtSloapName") Is DBNull.Value, "", Trim(myRDRnd("txtSloapName"))))
                .WriteElementString("Homologation", IIf(myRDRnd("txtHomologNr") Is DBNull.Value, "", Trim(myRDRnd("txtHomologNr"))))
                .WriteElementString("Starttime", IIf(myRDRnd("txtRStT") Is DBNull.Value, "", Trim(myRDRnd("txtRStT"))))
                .WriteElementString("Length", IIf(myRDRnd("txtLengthRun") Is DBNull.Value, "", myRDRnd("txtLengthRun")))
                .WriteElementString("Gates", IIf(myRDRnd("txtRGates") Is DBNull.Value, "", Trim(myRDRnd("txtRGates"))))
                .WriteElementString("Turninggates", IIf(myRDRnd("txtRDirChanges") Is DBNull.Value, "", Trim(myRDRnd("txtRDirChanges"))))
                .WriteElementString("Startelev", IIf(myRDRnd("txtStaElev") Is DBNull.Value, "", Trim(myRDRnd("txtStaElev"))))
                .WriteElementString("Finishelev", IIf(myRDRnd("txtFinElev") Is DBNull.Value, "", Trim(myRDRnd("txtFinElev"))))
                .WriteStartElement("Coursesetter")
                If myRDRnd("txtRCSName") Is DBNull.Value Then
                    .WriteElementString("Lastname", "")
                    .WriteElementString("Firstname", "")
                Else
                    .WriteElementString("Lastname", Trim(Strings.Right(myRDRnd("txtRCSName"), Len(myRDRnd("txtRCSName")) - InStr(myRDRnd("txtRCSName"), " "))))
                    .WriteElementString("Firstname", Trim(Strings.Left(myRDRnd("txtRCSName"), InStr(myRDRnd("txtRCSName"), " "))))
                End If
                .WriteElementString("Nation", IIf(myRDRnd("txtRCSNat") Is DBNull.Value, "", myRDRnd("txtRCSNat")))
                .WriteEndElement()
                .WriteEndElement()
            End If

            'Weather
            .WriteStartElement("Weather")
            .WriteElementString("Weather", IIf(myRD("txtWeather") Is DBNull.Value, "", Trim(myRD("txtWeather"))))
            .WriteElementString("Snow", IIf(myRD("txtSnow") Is DBNull.Value, "", Trim(myRD("txtSnow"))))
            .WriteElementString("Temperatureatstart", IIf(myRD("txtTempSt") Is DBNull.Value, "", myRD("txtTempSt")))
            .WriteElementString("Temperatureatfinish", IIf(myRD("txtTempFin") Is DBNull.Value, "", myRD("txtTempFin")))
            .WriteEndElement() 'Weather

            ' The timing and data-processing lines are always written, empty when null, and the
            ' three software lines follow with no condition.
            .WriteElementString("Timingby", IIf(myRD("txtTim") Is DBNull.Value, "", myRD("txtTim")))
            .WriteElementString("Dataprocessingby", IIf(myRD("txtData") Is DBNull.Value, "", myRD("txtData")))
            .WriteElementString("Softwarecompany", "garvotor-SportSoftware")
            .WriteElementString("Softwarename", "SpoResFIS")
            .WriteElementString("Softwareversion", Application.ProductVersion)
            ' Closes AL_raceinfo.
            .WriteEndElement()

            .WriteStartElement("AL_classified")
            Dim strSex As String
            ' As in the other export, the race gender is written for every competitor.
            strSex = myRD("txtRaceGen")

            Dim intRun As Integer

            ' intRun picks the same rank and total-time columns as in the other layout, by
            ' building their names from the run number.
            intRun = 1
            ' The run is chosen the same way as in the current layout: three runs win over two,
            ' and otherwise run 1 is used.
            If My.Settings.blnRun3 = True Then
                intRun = 3
            Else
                If My.Settings.blnRun2 = True Then
                    intRun = 2
                End If
            End If

            ' Uses the same classified query, order and column choice as the other XML export.
            myRDCom = clsDB.getRD("SELECT * FROM tabCom WHERE txtStatusT LIKE '%OK%' ORDER BY numT" & intRun & "R", myConnXMLErr, False)
            Do While myRDCom.Read() = True
                .WriteStartElement("AL_ranked")
                .WriteAttributeString("Status", "QLF")
                .WriteElementString("Rank", IIf(myRDCom("numT" & intRun & "R") Is DBNull.Value, "", myRDCom("numT" & intRun & "R")))
                .WriteElementString("Bib", IIf(myRDCom("numBIB") Is DBNull.Value, "", myRDCom("numBIB")))
                .WriteStartElement("Competitor")
                .WriteElementString("Fiscode", IIf(myRDCom("txtCode") Is DBNull.Value, "", myRDCom("txtCode")))
                .WriteElementString("Lastname", IIf(myRDCom("txtLstName") Is DBNull.Value, "", myRDCom("txtLstName")))
                .WriteElementString("Firstname", IIf(myRDCom("txtFstName") Is DBNull.Value, "", myRDCom("txtFstName")))
                .WriteElementString("Gender", strSex)
                .WriteElementString("Nation", IIf(myRDCom("txtNat") Is DBNull.Value, "", myRDCom("txtNat")))
                .WriteElementString("Yearofbirth", Year(myRDCom("datBirthDay")))
                .WriteEndElement()
                .WriteStartElement("AL_result")
                .WriteElementString("Timerun1", IIf(myRDCom("txtR1FT") Is DBNull.Value, "", myRDCom("txtR1FT")))
                .WriteElementString("Timerun2", IIf(myRDCom("txtR2FT") Is DBNull.Value, "", myRDCom("txtR2FT")))
                .WriteElementString("Totaltime", IIf(myRDCom("txtT" & intRun & "T") Is DBNull.Value, "", myRDCom("txtT" & intRun & "T")))
                .WriteElementString("Racepoints", If(myRDCom("numPtsRace") Is DBNull.Value, "", Format(myRDCom("numPtsRace"), "0.00")).Replace(",", "."))
                .WriteEndElement() 'AL_result
                .WriteEndElement() 'AL_ranked
            Loop
            .WriteEndElement() 'AL_classified
            ' The non-classified groups come in the same order as in the other layout. Here only
            ' the DNQ2 group writes an AL_result.
            .WriteStartElement("AL_notclassified")
            myRDCom = clsDB.getRD("SELECT * FROM tabCOm WHERE txtStatusT = 'DNS1' ORDER BY numBIB", myConnXMLErr, False)
            Do While myRDCom.Read() = True
                .WriteStartElement("AL_notranked")
                .WriteAttributeString("Status", "DNS")
                .WriteElementString("Run", "1")
                .WriteElementString("Bib", IIf(myRDCom("numBIB") Is DBNull.Value, "", myRDCom("numBIB")))
                .WriteStartElement("Competitor")
                .WriteElementString("Fiscode", IIf(myRDCom("txtCode") Is DBNull.Value, "", myRDCom("txtCode")))
                .WriteElementString("Lastname", IIf(myRDCom("txtLstName") Is DBNull.Value, "", myRDCom("txtLstName")))
                .WriteElementString("Firstname", IIf(myRDCom("txtFstName") Is DBNull.Value, "", myRDCom("txtFstName")))
                .WriteElementString("Gender", strSex)
                .WriteElementString("Nation", IIf(myRDCom("txtNat") Is DBNull.Value, "", myRDCom("txtNat")))
                .WriteElementString("Yearofbirth", Year(myRDCom("datBirthDay")))
                .WriteEndElement() 'Competitor
                .WriteElementString("Gate", "")
                .WriteEndElement() 'Alpin_notranked
            Loop
            myRDCom = clsDB.getRD("SELECT * FROM tabCOm WHERE txtStatusT = 'DNF1' ORDER BY numBIB", myConnXMLErr, False)
            Do While myRDCom.Read() = True
                .WriteStartElement("AL_notranked")
                .WriteAttributeString("Status", "DNF")
                .WriteElementString("Run", "1")
                .WriteElementString("Bib", IIf(myRDCom("numBIB") Is DBNull.Value, "", myRDCom("numBIB")))
                .WriteStartElement("Competitor")
                .WriteElementString("Fiscode", IIf(myRDCom("txtCode") Is DBNull.Value, "", myRDCom("txtCode")))
                .WriteElementString("Lastname", IIf(myRDCom("txtLstName") Is DBNull.Value, "", myRDCom("txtLstName")))
                .WriteElementString("Firstname", IIf(myRDCom("txtFstName") Is DBNull.Value, "", myRDCom("txtFstName")))
                .WriteElementString("Gender", strSex)
                .WriteElementString("Nation", IIf(myRDCom("txtNat") Is DBNull.Value, "", myRDCom("txtNat")))
                .WriteElementString("Yearofbirth", Year(myRDCom("datBirthDay")))
                .WriteEndElement() 'Competitor
                .WriteElementString("Gate", "")
                .WriteEndElement() 'Alpin_notranked
            Loop
            myRDCom = clsDB.getRD("SELECT * FROM tabCOm WHERE txtStatusT = 'DSQ1' ORDER BY numBIB", myConnXMLErr, False)
            Do While myRDCom.Read() = True
                .WriteStartElement("AL_notranked")
                .WriteAttributeString("Status", "DSQ")
                .WriteElementString("Run", "1")
                .WriteElementString("Bib", IIf(myRDCom("numBIB") Is DBNull.Value, "", myRDCom("numBIB")))
                .WriteStartElement("Competitor")
                .WriteElementString("Fiscode", IIf(myRDCom("txtCode") Is DBNull.Value, "", myRDCom("txtCode")))
                .WriteElementString("Lastname", IIf(myRDCom("txtLstName") Is DBNull.Value, "", myRDCom("txtLstName")))
                .WriteElementString("Firstname", IIf(myRDCom("txtFstName") Is DBNull.Value, "", myRDCom("txtFstName")))
                .WriteElementString("Gender", strSex)
                .WriteElementString("Nation", IIf(myRDCom("txtNat") Is DBNull.Value, "", myRDCom("txtNat")))
                .WriteElementString("Yearofbirth", Year(myRDCom("datBirthDay")))
                .WriteEndElement() 'Competitor
                .WriteElementString("Gate", "")
                .WriteEndElement() 'Alpin_notranked
            Loop
            myRDCom = clsDB.getRD("SELECT * FROM tabCOm WHERE txtStatusT = 'DNS2' ORDER BY numBIB", myConnXMLErr, False)
            Do While myRDCom.Read() = True
                .WriteStartElement("AL_notranked")
                .WriteAttributeString("Status", "DNS")
                .WriteElementString("Run", "2")
                .WriteElementString("Bib", IIf(myRDCom("numBIB") Is DBNull.Value, "", myRDCom("numBIB")))
                .WriteStartElement("Competitor")
                .WriteElementString("Fiscode", IIf(myRDCom("txtCode") Is DBNull.Value, "", myRDCom("txtCode")))
                .WriteElementString("Lastname", IIf(myRDCom("txtLstName") Is DBNull.Value, "", myRDCom("txtLstName")))
                .WriteElementString("Firstname", IIf(myRDCom("txtFstName") Is DBNull.Value, "", myRDCom("txtFstName")))
                .WriteElementString("Gender", strSex)
                .WriteElementString("Nation", IIf(myRDCom("txtNat") Is DBNull.Value, "", myRDCom("txtNat")))
                .WriteElementString("Yearofbirth", Year(myRDCom("datBirthDay")))
                .WriteEndElement() 'Competitor
                .WriteElementString("Gate", "")
                .WriteEndElement() 'Alpin_notranked
            Loop
            myRDCom = clsDB.getRD("SELECT * FROM tabCOm WHERE txtStatusT = 'DNF2' ORDER BY numBIB", myConnXMLErr, False)
            Do While myRDCom.Read() = True
                .WriteStartElement("AL_notranked")
                .WriteAttributeString("Status", "DNF")
                .WriteElementString("Run", "2")
                .WriteElementString("Bib", IIf(myRDCom("numBIB") Is DBNull.Value, "", myRDCom("numBIB")))
                .WriteStartElement("Competitor")
                .WriteElementString("Fiscode", IIf(myRDCom("txtCode") Is DBNull.Value, "", myRDCom("txtCode")))
                .WriteElementString("Lastname", IIf(myRDCom("txtLstName") Is DBNull.Value, "", myRDCom("txtLstName")))
                .WriteElementString("Firstname", IIf(myRDCom("txtFstName") Is DBNull.Value, "", myRDCom("txtFstName")))
                .WriteElementString("Gender", strSex)
                .WriteElementString("Nation", IIf(myRDCom("txtNat") Is DBNull.Value, "", myRDCom("txtNat")))
                .WriteElementString("Yearofbirth", Year(myRDCom("datBirthDay")))
                .WriteEndElement() 'Competitor
                .WriteElementString("Gate", "")
                .WriteEndElement() 'Alpin_notranked
            Loop
            myRDCom = clsDB.getRD("SELECT * FROM tabCOm WHERE txtStatusT = 'DSQ2' ORDER BY numBIB", myConnXMLErr, False)
            Do While myRDCom.Read() = True
                .WriteStartElement("AL_notranked")
                .WriteAttributeString("Status", "DSQ")
                .WriteElementString("Run", "2")
                .WriteElementString("Bib", IIf(myRDCom("numBIB") Is DBNull.Value, "", myRDCom("numBIB")))
                .WriteStartElement("Competitor")
                .WriteElementString("Fiscode", IIf(myRDCom("txtCode") Is DBNull.Value, "", myRDCom("txtCode")))
                .WriteElementString("Lastname", IIf(myRDCom("txtLstName") Is DBNull.Value, "", myRDCom("txtLstName")))
                .WriteElementString("Firstname", IIf(myRDCom("txtFstName") Is DBNull.Value, "", myRDCom("txtFstName")))
                .WriteElementString("Gender", strSex)
                .WriteElementString("Nation", IIf(myRDCom("txtNat") Is DBNull.Value, "", myRDCom("txtNat")))
                .WriteElementString("Yearofbirth", Year(myRDCom("datBirthDay")))
                .WriteEndElement() 'Competitor
                .WriteElementString("Gate", "")
                .WriteEndElement() 'Alpin_notranked
            Loop
            myRDCom = clsDB.getRD("SELECT * FROM tabCOm WHERE txtStatusT = 'DNQ2' ORDER BY numBIB", myConnXMLErr, False)
            Do While myRDCom.Read() = True
                .WriteStartElement("AL_notranked")
                .WriteAttributeString("Status", "DNQ")
                .WriteElementString("Run", "2")
                .WriteElementString("Bib", IIf(myRDCom("numBIB") Is DBNull.Value, "", myRDCom("numBIB")))
                .WriteStartElement("Competitor")
                .WriteElementString("Fiscode", IIf(myRDCom("txtCode") Is DBNull.Value, "", myRDCom("txtCode")))
                .WriteElementString("Lastname", IIf(myRDCom("txtLstName") Is DBNull.Value, "", myRDCom("txtLstName")))
                .WriteElementString("Firstname", IIf(myRDCom("txtFstName") Is DBNull.Value, "", myRDCom("txtFstName")))
                .WriteElementString("Gender", strSex)
                .WriteElementString("Nation", IIf(myRDCom("txtNat") Is DBNull.Value, "", myRDCom("txtNat")))
                .WriteElementString("Yearofbirth", Year(myRDCom("datBirthDay")))
                .WriteElementString("Gate", "")
                .WriteEndElement() 'Competitor
                .WriteStartElement("AL_result")
                .WriteElementString("Timerun1", IIf(myRDCom("txtR1FT") Is DBNull.Value, "", myRDCom("txtR1FT")))
                .WriteEndElement() 'Alpin_result
                .WriteEndElement() 'Alpin_notranked
            Loop
            .WriteEndElement() 'AL_notclassified
            .WriteEndElement() 'AL_race

            ' Close ends the still-open Fisresults root and releases the file, as in the other
            ' export.
            .Close()
            myConnXMLErr.Close()

            ' This layout keeps no missing-fields list, so the success message is shown whenever
            ' the handler reaches this point.
            MsgBox("FIS Data-Exchange-Protocol" + vbCrLf + My.Settings.strDataPath + "\" & strStartNumber & ".xml created!", MsgBoxStyle.Information)
        End With
    End Sub

    Private Sub btnExportTR_Click(sender As Object, e As EventArgs) Handles btnExportTR.Click

    End Sub

End Class
