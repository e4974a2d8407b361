' Builds result, official, penalty and performance-analysis reports for a race stored in
' SpoRes.accdb beside the executable, and hands them to the combit List & Label component LL.
' Whenever LL defines a new page, LL_AutoDefineNewPage supplies the report variables: settings,
' logos, the race row, the three run rows and competitor status counts. Each report button chooses
' a SQL query and a .lst project, then gets a two-table DataSet (Competitors, Race) from
' GetLLSource. The penalty button builds its own DataSet from an XML file instead. chkDesign
' decides whether LL prints the project or opens it in the designer; the analysis button first
' computes section times, differences and ranks and writes them back to tabCom.
Imports combit
Imports System.Data.OleDb

Public Class frmResultList

    Private Sub frmResultList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The label keeps the caption set in the designer, and the discipline from settings is
        ' appended after three spaces.
        lblTitel.Text = lblTitel.Text & "   " & My.Settings.strDisc
        ' Drops the last six characters of the stored file name, so "GS_Men.accdb" is shown as
        ' "GS_Men". The name must be at least six characters long, because a shorter one gives
        ' Strings.Left a negative length, which throws.
        lblFileName.Text = Strings.Left(My.Settings.strFileName, Len(My.Settings.strFileName) - 6)
    End Sub

    Private Sub frmResultList_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Runs after the form has closed, when no further report pages can request logos from
        ' clsGeneral.GetLogo through this form.
        clsGeneral.ReleaseLogos()
    End Sub

    ''' <summary>
    ''' LL raises this event each time it sets up a new page, so every variable is added again from
    ''' the current settings and fresh database queries. Any project printed or designed from this
    ''' form can therefore use these names. Each call opens its own connection to SpoRes.accdb and
    ''' closes it at the end.
    ''' </summary>
    Private Sub LL_AutoDefineNewPage(sender As Object, e As ListLabel22.AutoDefineNewPageEventArgs) Handles LL.AutoDefineNewPage
        LL.Variables.Add("SpoRes.Discipline", My.Settings.strDisc)
        LL.Variables.Add("SpoRes.PreparedRun2", My.Settings.blnPreRun2)
        LL.Variables.Add("SpoRes.PreparedRun3", My.Settings.blnPreRun3)
        LL.Variables.Add("SpoRes.TopBorder", My.Settings.intTopBorder)
        LL.Variables.Add("SpoRes.TopLogoHeight", My.Settings.intTopLogoHeight)
        LL.Variables.Add("SpoRes.LeftLogoWidth", My.Settings.intLeftLogoWidth)
        LL.Variables.Add("SpoRes.RightLeftLogoHeight", My.Settings.intRightLeftLogoHeight)
        LL.Variables.Add("SpoRes.RightLogoWidth", My.Settings.intRightLogoWidth)
        LL.Variables.Add("SpoRes.BottomLogoHeight", My.Settings.intBottomLogoHeight)
        LL.Variables.Add("SpoRes.BottomBorder", My.Settings.intBottomBorder)
        ' The highest run flag that is set decides the run number. blnRun3 is checked before
        ' blnRun2, and with neither set the value is 1; for example, blnRun2 True and blnRun3
        ' False give 2.
        If My.Settings.blnRun3 = True Then
            LL.Variables.Add("SpoRes.RunNr", 3)
        ElseIf My.Settings.blnRun2 = True Then
            LL.Variables.Add("SpoRes.RunNr", 2)
        Else
            LL.Variables.Add("SpoRes.RunNr", 1)
        End If
        ' This is the same setting that btnRLAnalysis2_Click uses to choose how many sections to
        ' calculate (0 to 3).
        LL.Variables.Add("SpoRes.IntNr", My.Settings.intIntermediate)
        ' The penalty figures are passed exactly as they are stored in settings; nothing here
        ' recalculates them.
        LL.Variables.Add("PenaltyCalculation.FValue", My.Settings.dblFValue)
        LL.Variables.Add("PenaltyCalculation.Best5Start", My.Settings.dblBest5Start)
        LL.Variables.Add("PenaltyCalculation.Best5Fin", My.Settings.dblBest5Fin)
        LL.Variables.Add("PenaltyCalculation.RacePoints", My.Settings.dblRacePts)
        LL.Variables.Add("PenaltyCalculation.PenaltyCalculated", My.Settings.dblPenCalculated)
        LL.Variables.Add("PenaltyCalculation.PenaltyCalculation", My.Settings.dblPenCalculation)
        LL.Variables.Add("PenaltyCalculation.ZValue", My.Settings.dblZValue)
        LL.Variables.Add("PenaltyCalculation.Adder", My.Settings.dblAdder)
        LL.Variables.Add("PenaltyCalculation.PenaltyApplied", My.Settings.dblPenAppl)
        LL.Variables.Add("PenaltyCalculation.Best5Start", My.Settings.dblBest5Start)
        LL.Variables.Add("PenaltyCalculation.PenaltyIsCalculated", My.Settings.blnPenCalc)
        LL.Variables.Add("PenaltyCalculation.PenaltyDivisor", My.Settings.intPenDiv)
        LL.Variables.Add("SpoRes.LicenseHolder", My.Settings.strLicenseHolder)
        ' A logo is only loaded when its file exists. Otherwise an empty string is passed, so the
        ' variable is defined in either case and the project sees an empty value instead of an
        ' unknown name.
        If IO.File.Exists(My.Settings.strTopLogo) Then
            LL.Variables.Add("SpoRes.TopLogo", clsGeneral.GetLogo(My.Settings.strTopLogo))
        Else
            LL.Variables.Add("SpoRes.TopLogo", "")
        End If
        If IO.File.Exists(My.Settings.strLeftLogo) Then
            LL.Variables.Add("SpoRes.LeftLogo", clsGeneral.GetLogo(My.Settings.strLeftLogo))
        Else
            LL.Variables.Add("SpoRes.LeftLogo", "")
        End If
        If IO.File.Exists(My.Settings.strRightLogo) Then
            LL.Variables.Add("SpoRes.RightLogo", clsGeneral.GetLogo(My.Settings.strRightLogo))
        Else
            LL.Variables.Add("SpoRes.RightLogo", "")
        End If
        If IO.File.Exists(My.Settings.strBottomLogo) Then
            LL.Variables.Add("SpoRes.BottomLogo", clsGeneral.GetLogo(My.Settings.strBottomLogo))
        Else
            LL.Variables.Add("SpoRes.BottomLogo", "")
        End If
        ' This passes a literal True or False whatever the setting holds.
        If My.Settings.blnZebraDesign = True Then
            LL.Variables.Add("SpoRes.ZebraDesign", True)
        Else
            LL.Variables.Add("SpoRes.ZebraDesign", False)
        End If
        If clsGeneral.CheckLicense(My.Settings.strLicenseHolder, My.Settings.strLicenseCode) = True Then
            LL.Variables.Add("SpoRes.DEMO", True)
        Else
            LL.Variables.Add("SpoRes.DEMO", False)
        End If

        ' With AddVarsToFields set, the variables defined above can also be used in list fields,
        ' so table lines can refer to race and penalty values as well.
        LL.AddVarsToFields = True

        ' A single connection serves every query below and is closed only after the last status
        ' count.
        Dim oraConnection As OleDbConnection = clsDB.getConn(Application.StartupPath & "\SpoRes.accdb")
        Dim oraDataTable As New DataTable
        Dim sSQL As String

        sSQL = "SELECT * FROM tabRac"
        oraDataTable = clsDB.getDatas(sSQL, oraConnection)
        ' Only the first tabRac row is read, and an empty table makes Rows(0) throw. Each column
        ' becomes a variable named "SpoRes.Race.<column>" holding its text value; a DBNull value
        ' becomes an empty string.
        Dim r As DataRow = oraDataTable.Rows(0)
        For Each c As DataColumn In oraDataTable.Columns
            LL.Variables.Add("SpoRes.Race." & c.ColumnName, r(c).ToString)
        Next
        sSQL = "SELECT * FROM tabRns"
        oraDataTable = clsDB.getDatas(sSQL, oraConnection)
        ' tabRns must return at least three rows. Rows 0, 1 and 2 become Run1, Run2 and Run3 in
        ' the order the database delivers them, because the query has no ORDER BY.
        r = oraDataTable.Rows(0)
        For Each c As DataColumn In oraDataTable.Columns
            LL.Variables.Add("SpoRes.Run1." & c.ColumnName, r(c).ToString)
        Next
        r = oraDataTable.Rows(1)
        For Each c As DataColumn In oraDataTable.Columns
            LL.Variables.Add("SpoRes.Run2." & c.ColumnName, r(c).ToString)
        Next
        r = oraDataTable.Rows(2)
        For Each c As DataColumn In oraDataTable.Columns
            LL.Variables.Add("SpoRes.Run3." & c.ColumnName, r(c).ToString)
        Next
        'COMPETITORS
        sSQL = "SELECT * FROM tabCom"
        oraDataTable = clsDB.getDatas(sSQL, oraConnection)
        ' The count is simply the number of rows returned, here every tabCom row.
        LL.Variables.Add("SpoRes.Competitors.CompCount", oraDataTable.Rows.Count)
        sSQL = "SELECT DISTINCT txtNat FROM tabCom"
        oraDataTable = clsDB.getDatas(sSQL, oraConnection)
        ' DISTINCT returns one row per different txtNat value, and all NULL nationalities together
        ' count as one value.
        LL.Variables.Add("SpoRes.Competitors.NatCount", oraDataTable.Rows.Count)
        ' The status counts filter on txtStatusT, not on the per-run txtStatus1/2/3 columns used
        ' by the list queries. The codes are compared as exact literals, so any other spelling
        ' counts as zero.
        sSQL = "SELECT * FROM tabCom WHERE txtStatusT = 'NPS1'"
        oraDataTable = clsDB.getDatas(sSQL, oraConnection)
        LL.Variables.Add("SpoRes.Competitors.NPS1", oraDataTable.Rows.Count)
        sSQL = "SELECT * FROM tabCom WHERE txtStatusT = 'DNS1'"
        oraDataTable = clsDB.getDatas(sSQL, oraConnection)
        LL.Variables.Add("SpoRes.Competitors.DNS1", oraDataTable.Rows.Count)
        sSQL = "SELECT * FROM tabCom WHERE txtStatusT = 'DNF1'"
        oraDataTable = clsDB.getDatas(sSQL, oraConnection)
        LL.Variables.Add("SpoRes.Competitors.DNF1", oraDataTable.Rows.Count)
        sSQL = "SELECT * FROM tabCom WHERE txtStatusT = 'DSQ1'"
        oraDataTable = clsDB.getDatas(sSQL, oraConnection)
        LL.Variables.Add("SpoRes.Competitors.DSQ1", oraDataTable.Rows.Count)
        sSQL = "SELECT * FROM tabCom WHERE txtStatusT = 'DNQ2'"
        oraDataTable = clsDB.getDatas(sSQL, oraConnection)
        LL.Variables.Add("SpoRes.Competitors.DNQ2", oraDataTable.Rows.Count)
        sSQL = "SELECT * FROM tabCom WHERE txtStatusT = 'NPS2'"
        oraDataTable = clsDB.getDatas(sSQL, oraConnection)
        LL.Variables.Add("SpoRes.Competitors.NPS2", oraDataTable.Rows.Count)
        sSQL = "SELECT * FROM tabCom WHERE txtStatusT = 'DNS2'"
        oraDataTable = clsDB.getDatas(sSQL, oraConnection)
        LL.Variables.Add("SpoRes.Competitors.DNS2", oraDataTable.Rows.Count)
        sSQL = "SELECT * FROM tabCom WHERE txtStatusT = 'DNF2'"
        oraDataTable = clsDB.getDatas(sSQL, oraConnection)
        LL.Variables.Add("SpoRes.Competitors.DNF2", oraDataTable.Rows.Count)
        sSQL = "SELECT * FROM tabCom WHERE txtStatusT = 'DSQ2'"
        oraDataTable = clsDB.getDatas(sSQL, oraConnection)
        LL.Variables.Add("SpoRes.Competitors.DSQ2", oraDataTable.Rows.Count)

        oraConnection.Close()

    End Sub

    Private Sub btnRL1Run_Click(sender As Object, e As EventArgs) Handles btnRL1Run.Click
        ' A competitor appears once txtStatus1 is neither 'PRE1' nor 'START1'. Rows with a NULL
        ' txtStatus1 are left out too, because a comparison with NULL is never true. Rows are
        ' sorted by numR1Sort, then numT1R, then numBIB descending. Access's & treats a NULL part
        ' as empty, so Name is still filled when one of the two names is missing.
        LL.DataSource = GetLLSource("SELECT *, [txtLstName] & ' ' & [txtFstName] AS Name FROM tabCom WHERE txtStatus1 <> 'PRE1' AND txtStatus1 <> 'START1' ORDER BY numR1Sort, numT1R, numBIB DESC")
        ' When chkDesign is unchecked the report is printed; when it is checked, the same .lst
        ' project opens in the designer with the same data source.
        If chkDesign.Checked = False Then
            ' Clearing the export options stops anything set for an earlier report from carrying
            ' over to this one.
            LL.ExportOptions.Clear()
            LL.Core.LlSetOptionString(ListLabel22.LlOptionString.ProjectDirectory, Application.StartupPath & "\PRINT\ResultList-1Run.ll")
            ' The preview control's FileName is emptied before LL.Print and set to the .ll path
            ' only after Print returns, so it gets that path once printing has finished.
            llpcPrintResultList.FileName = ""
            LL.Print(ListLabel22.LlProject.List, Application.StartupPath & "\PRINT\ResultList-1Run.lst")

            llpcPrintResultList.FileName = Application.StartupPath & "\PRINT\ResultList-1Run.ll"
        Else
            ' The designer is switched to English on every design call, whatever language LL had
            ' before.
            LL.Language = ListLabel22.LlLanguage.English
            LL.Design(ListLabel22.LlProject.List, Application.StartupPath & "\PRINT\ResultList-1Run.lst")
        End If
    End Sub

    Private Sub btnRL2Run_Click(sender As Object, e As EventArgs) Handles btnRL2Run.Click
        ' The run-2 list is refused unless run 2 has been flagged as prepared in settings.
        If My.Settings.blnPreRun2 = False Then
            MessageBox.Show("2nd Run Is Not prepared!", "SpoResFIS", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Of the per-run list buttons, only this one shows the wait cursor while the query and the
        ' print run.
        Application.UseWaitCursor = True
        ' This is the same filter and sort pattern as the run-1 list, using the run-2 status, sort
        ' and time columns.
        LL.DataSource = GetLLSource("SELECT *, [txtLstName] & ' ' & [txtFstName] AS Name FROM tabCom WHERE txtStatus2 <> 'PRE2' AND txtStatus2 <> 'START2' ORDER BY numR2Sort, numT2R, numBIB DESC")
        If chkDesign.Checked = False Then
            LL.ExportOptions.Clear()
            LL.Core.LlSetOptionString(ListLabel22.LlOptionString.ProjectDirectory, Application.StartupPath & "\PRINT\ResultList-2Run.ll")
            llpcPrintResultList.FileName = ""
            LL.Print(ListLabel22.LlProject.List, Application.StartupPath & "\PRINT\ResultList-2Run.lst")
            llpcPrintResultList.FileName = Application.StartupPath & "\PRINT\ResultList-2Run.ll"
        Else
            LL.Language = ListLabel22.LlLanguage.English
            LL.Design(ListLabel22.LlProject.List, Application.StartupPath & "\PRINT\ResultList-2Run.lst")
        End If
        Application.UseWaitCursor = False
    End Sub

    Private Sub btnRL3Run_Click(sender As Object, e As EventArgs) Handles btnRL3Run.Click
        ' The run-3 list is refused unless run 3 has been flagged as prepared.
        If My.Settings.blnPreRun3 = False Then
            MessageBox.Show("3rd Run is not prepared!", "SpoResFIS", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' This uses the run-3 status, sort and time columns, following the same rules as the run-1
        ' list.
        LL.DataSource = GetLLSource("SELECT *, [txtLstName] & ' ' & [txtFstName] AS Name FROM tabCom WHERE txtStatus3 <> 'PRE3' AND txtStatus3 <> 'START3' ORDER BY numR3Sort, numT3R, numBIB DESC")
        If chkDesign.Checked = False Then
            LL.ExportOptions.Clear()
            LL.Core.LlSetOptionString(ListLabel22.LlOptionString.ProjectDirectory, Application.StartupPath & "\PRINT\ResultList-3Run.ll")
            llpcPrintResultList.FileName = ""
            LL.Print(ListLabel22.LlProject.List, Application.StartupPath & "\PRINT\ResultList-3Run.lst")
            llpcPrintResultList.FileName = Application.StartupPath & "\PRINT\ResultList-3Run.ll"
        Else
            LL.Language = ListLabel22.LlLanguage.English
            LL.Design(ListLabel22.LlProject.List, Application.StartupPath & "\PRINT\ResultList-3Run.lst")
        End If
    End Sub

    Private Sub btnRLOfficial_Click(sender As Object, e As EventArgs) Handles btnRLOfficial.Click
        ' blnRun3 is checked first. With blnRun2 set and blnRun3 not set, the official list uses
        ' the run-2 ordering; with neither flag set it uses the run-1 ordering.
        If My.Settings.blnRun3 = True Then
        ElseIf My.Settings.blnRun2 = True Then
            ' Official lists have no status filter, so every tabCom row is printed, including
            ' competitors who are still marked as prepared or started.
            LL.DataSource = GetLLSource("SELECT *, [txtLstName] & ' ' & [txtFstName] AS Name FROM tabCom ORDER BY numR2Sort, numT2R, numBIB DESC")
            If chkDesign.Checked = False Then
                LL.ExportOptions.Clear()
                LL.Core.LlSetOptionString(ListLabel22.LlOptionString.ProjectDirectory, Application.StartupPath & "\PRINT\ResultList-Off2.ll")
                llpcPrintResultList.FileName = ""
                LL.Print(ListLabel22.LlProject.List, Application.StartupPath & "\PRINT\ResultList-Off2.lst")
                llpcPrintResultList.FileName = Application.StartupPath & "\PRINT\ResultList-Off2.ll"
            Else
                LL.Language = ListLabel22.LlLanguage.English
                LL.Design(ListLabel22.LlProject.List, Application.StartupPath & "\PRINT\ResultList-Off2.lst")
            End If
        Else
            LL.DataSource = GetLLSource("SELECT *, [txtLstName] & ' ' & [txtFstName] AS Name FROM tabCom ORDER BY numR1Sort, numT1R, numBIB DESC")
            If chkDesign.Checked = False Then
                LL.ExportOptions.Clear()
                LL.Core.LlSetOptionString(ListLabel22.LlOptionString.ProjectDirectory, Application.StartupPath & "\PRINT\ResultList-Off1.ll")
                llpcPrintResultList.FileName = ""
                LL.Print(ListLabel22.LlProject.List, Application.StartupPath & "\PRINT\ResultList-Off1.lst")
                llpcPrintResultList.FileName = Application.StartupPath & "\PRINT\ResultList-Off1.ll"
            Else
                LL.Language = ListLabel22.LlLanguage.English
                LL.Design(ListLabel22.LlProject.List, Application.StartupPath & "\PRINT\ResultList-Off1.lst")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Prints the penalty calculation from the XML file in the Data folder instead of from the
    ''' database.
    ''' </summary>
    Private Sub btnRLPenaltyCalculation_Click(sender As Object, e As EventArgs) Handles btnRLPenaltyCalculation.Click
        Dim ds As New DataSet("PenaltyCalculation")
        Dim dsPen As New DataSet
        Dim dt As New DataTable

        ' The report needs both the settings flag and the XML file; if either is missing, only the
        ' error message is shown.
        If My.Settings.blnPenCalc = False Or IO.File.Exists(Application.StartupPath & "\Data\PenaltyCalculation.xml") = False Then
            MessageBox.Show("There is NO penalty calculated!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            dsPen.ReadXml(Application.StartupPath & "\Data\PenaltyCalculation.xml")
            ' Only the first table read from the XML is used.
            dt = dsPen.Tables(0)

            Dim dvBest10Fin As DataView = New DataView(dt)
            ' The two views filter the same rows on the boolean columns Best10FIN and Best5Start.
            ' Only the Best5Start view is sorted, by PointAct ascending, while Best10Fin keeps the
            ' file's row order.
            dvBest10Fin.RowFilter = "Best10FIN = True"
            Dim dvBest5Start As DataView = New DataView(dt)
            dvBest5Start.RowFilter = "Best5Start = True"
            dvBest5Start.Sort = "PointAct"
            ' ToTable copies the filtered rows into new tables named "Best10Fin" and "Best5Start".
            ' These are the table names LL sees inside the DataSet "PenaltyCalculation".
            Dim dtBest10Fin As DataTable = dvBest10Fin.ToTable("Best10Fin")
            Dim dtBest5Start As DataTable = dvBest5Start.ToTable("Best5Start")
            ds.Tables.Add(dtBest10Fin)
            ds.Tables.Add(dtBest5Start)
            ' This data source holds no Competitors or Race table; race values reach the project
            ' only through the page variables.
            LL.DataSource = ds
            If chkDesign.Checked = False Then
                LL.ExportOptions.Clear()
                LL.Core.LlSetOptionString(ListLabel22.LlOptionString.ProjectDirectory, Application.StartupPath & "\PRINT\PenaltyCalculation.ll")
                llpcPrintResultList.FileName = ""
                LL.Print(ListLabel22.LlProject.List, Application.StartupPath & "\PRINT\PenaltyCalculation.lst")
                llpcPrintResultList.FileName = Application.StartupPath & "\PRINT\PenaltyCalculation.ll"
            Else
                LL.Language = ListLabel22.LlLanguage.English
                LL.Design(ListLabel22.LlProject.List, Application.StartupPath & "\PRINT\PenaltyCalculation.lst")
            End If

        End If
    End Sub

    ''' <summary>
    ''' For every run, each timed section (from one intermediate to the next, or from the last
    ''' intermediate to the finish) gets a section time, a difference to the fastest section time
    ''' and a rank. These are written back to tabCom before the analysis report is printed.
    ''' </summary>
    Private Sub btnRLAnalysis2_Click(sender As Object, e As EventArgs) Handles btnRLAnalysis2.Click
        'calculate best time to floor
        Dim oraConnection As OleDbConnection = clsDB.getConn(Application.StartupPath & "\SpoRes.accdb")
        Dim ds As New DataSet
        ' OleDbCommandBuilder can only build the UPDATE used below if the SELECT returns a primary
        ' key or unique column, and CompID is the only column here that is not a time, analysis
        ' value or bib.
        Dim da As OleDbDataAdapter = New OleDbDataAdapter("SELECT CompID, numBIB, numR1I1T, numR1I2T, numR1I3T, numR1FT, numR1I2PT, txtR1I2PT, txtR1I2PD, numR1I2PR," & _
                                                          "numR1I3PT, txtR1I3PT, txtR1I3PD, numR1I3PR, numR1FPT, txtR1FPT, txtR1FPD, numR1FPR, " & _
                                                          "numR2I1T, numR2I2T, numR2I3T, numR2FT, numR2I2PT, txtR2I2PT, txtR2I2PD, numR2I2PR," & _
                                                          "numR2I3PT, txtR2I3PT, txtR2I3PD, numR2I3PR, numR2FPT, txtR2FPT, txtR2FPD, numR2FPR, " & _
                                                          "numR3I1T, numR3I2T, numR3I3T, numR3Ft, numR3I2PT, txtR3I2PT, txtR3I2PD, numR3I2PR," & _
                                                          "numR3I3PT, txtR3I3PT, txtR3I3PD, numR3I3PR, numR3FPT, txtR3FPT, txtR3FPD, numR3FPR " & _
                                                          "FROM tabCom", oraConnection)
        da.Fill(ds, "tabTimes")
        Dim dt As DataTable = ds.Tables("tabTimes")
        ' Closing the connection here is fine, because the adapter's Update opens a closed
        ' connection itself and closes it again afterwards.
        oraConnection.Close()
        Dim drArray() As DataRow = Nothing, iMax As Integer, i As Integer, s As String = ""
        Dim cdblTmp As Double, cdbl1stTime As Double, cdblLastTime As Double, cdblActTime As Double
        Dim intSortNumber As Integer = 1
        Dim intActSortNumber As Integer = 0
        Dim cb As OleDb.OleDbCommandBuilder = New OleDb.OleDbCommandBuilder(da)
        da.MissingSchemaAction = MissingSchemaAction.AddWithKey
        ' The generated UPDATE writes back the columns of this SELECT for each changed row,
        ' matched through the key column.
        da.UpdateCommand = cb.GetUpdateCommand

        ' The number of intermediates decides which sections exist. At 0 the handler stops with a
        ' message. A value above 3 matches no case, so nothing is calculated, but the report below
        ' is still printed.
        Select Case My.Settings.intIntermediate
            Case 0
                MessageBox.Show("Attention:" & vbNewLine & _
                                "No intermediats was measured in this race!" & vbNewLine & _
                                "An Analysis is not possible.", _
                                Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            Case 1
                ' With one intermediate, the only section calculated per run is from I1 to the
                ' finish, stored in the FP columns.
                For j As Integer = 1 To 3
                    ' Only competitors with both times in that run are processed; all other rows
                    ' keep whatever analysis values they already had.
                    drArray = dt.Select("numR" & j & "I1T Is Not NULL And numR" & j & "FT Is Not NULL", "numBIB")
                    If drArray.Count > 0 Then
                        iMax = drArray.GetUpperBound(0)
                        i = 0
                        Do While i <= iMax
                            ' Item returns Object, so the subtraction is done late-bound; for
                            ' example, FT 62.35 and I1T 20.10 give 42.25. clsConvertTime.TTS
                            ' produces the text form stored next to the number.
                            cdblTmp = CDbl(drArray(i).Item("numR" & j & "FT") - drArray(i).Item("numR" & j & "I1T"))
                            drArray(i).Item("numR" & j & "FPT") = cdblTmp
                            drArray(i).Item("txtR" & j & "FPT") = clsConvertTime.TTS(cdblTmp, 100, False)
                            ' EndEdit commits the row edits, so Update sees these rows as
                            ' modified.
                            drArray(i).EndEdit()
                            i = i + 1
                        Loop
                        ' Update with the array sends an UPDATE only for the changed rows in it.
                        da.Update(drArray)
                    End If
                    'make the analysis list
                    intSortNumber = 1
                    intActSortNumber = 0
                    ' The rows are selected again, this time fastest section first; equal times
                    ' are ordered by bib, highest first.
                    drArray = dt.Select("numR" & j & "I1T Is Not NULL And numR" & j & "FT Is Not NULL", "numR" & j & "FPT, numBIB DESC")
                    If drArray.Count > 0 Then
                        ' The first row holds the fastest section time. It is rounded to two
                        ' decimals, the same way as every row below, so differences and ties are
                        ' judged on rounded values.
                        cdbl1stTime = drArray(0).Item("numR" & j & "FPT")
                        cdbl1stTime = clsConvertTime.Round(cdbl1stTime, 2)
                        ' cdblLastTime starts at 0, so the first row opens a new rank unless its
                        ' rounded time is exactly 0, in which case it would take intActSortNumber,
                        ' which is 0.
                        cdblLastTime = 0R
                        iMax = drArray.GetUpperBound(0)
                        i = 0
                        Do While i <= iMax
                            cdblActTime = CDbl(drArray(i).Item("numR" & j & "FPT"))
                            cdblActTime = clsConvertTime.Round(cdblActTime, 2)
                            cdblTmp = cdblActTime - cdbl1stTime
                            ' The difference to the fastest is stored only as text. For example,
                            ' 42.40 against a best of 42.25 gives 0.15, and the fastest row itself
                            ' gets 0.
                            drArray(i).Item("txtR" & j & "FPD") = clsConvertTime.TTS(cdblTmp, 100, False)
                            ' Equal rounded times share the rank of the first row with that time,
                            ' and the next different time takes its position number. For example,
                            ' 42.25, 42.25 and 42.40 give ranks 1, 1 and 3.
                            If cdblActTime = cdblLastTime Then
                                drArray(i).Item("numR" & j & "FPR") = intActSortNumber
                            Else
                                drArray(i).Item("numR" & j & "FPR") = intSortNumber
                                intActSortNumber = intSortNumber
                            End If
                            cdblLastTime = cdblActTime
                            intSortNumber = intSortNumber + 1
                            drArray(i).EndEdit()
                            i = i + 1
                        Loop
                        da.Update(drArray)
                    End If
                Next j
            ' With two intermediates, two sections are calculated per run: I1 to I2 goes into the
            ' I2P columns, and I2 to the finish goes into the FP columns. No section before I1 is
            ' calculated.
            Case 2
                For j As Integer = 1 To 3
                    drArray = dt.Select("numR" & j & "I1T Is Not NULL And numR" & j & "I2T Is Not NULL", "numBIB")
                    If drArray.Count > 0 Then
                        iMax = drArray.GetUpperBound(0)
                        i = 0
                        Do While i <= iMax
                            cdblTmp = CDbl(drArray(i).Item("numR" & j & "I2T") - drArray(i).Item("numR" & j & "I1T"))
                            drArray(i).Item("numR" & j & "I2PT") = cdblTmp
                            drArray(i).Item("txtR" & j & "I2PT") = clsConvertTime.TTS(cdblTmp, 100, False)
                            drArray(i).EndEdit()
                            i = i + 1
                        Loop
                        da.Update(drArray)
                    End If
                    'make the analysis list
                    intSortNumber = 1
                    intActSortNumber = 0
                    ' The ranking works as in the one-intermediate case, here on the I1 to I2
                    ' section time.
                    drArray = dt.Select("numR" & j & "I1T Is Not NULL And numR" & j & "I2T Is Not NULL", "numR" & j & "I2PT, numBIB DESC")
                    If drArray.Count > 0 Then
                        cdbl1stTime = drArray(0).Item("numR" & j & "I2PT")
                        cdbl1stTime = clsConvertTime.Round(cdbl1stTime, 2)
                        cdblLastTime = 0R
                        iMax = drArray.GetUpperBound(0)
                        i = 0
                        Do While i <= iMax
                            cdblActTime = CDbl(drArray(i).Item("numR" & j & "I2PT"))
                            cdblActTime = clsConvertTime.Round(cdblActTime, 2)
                            cdblTmp = cdblActTime - cdbl1stTime
                            drArray(i).Item("txtR" & j & "I2PD") = clsConvertTime.TTS(cdblTmp, 100, False)
                            If cdblActTime = cdblLastTime Then
                                drArray(i).Item("numR" & j & "I2PR") = intActSortNumber
                            Else
                                drArray(i).Item("numR" & j & "I2PR") = intSortNumber
                                intActSortNumber = intSortNumber
                            End If
                            cdblLastTime = cdblActTime
                            intSortNumber = intSortNumber + 1
                            drArray(i).EndEdit()
                            i = i + 1
                        Loop
                        da.Update(drArray)
                    End If
                Next j
                For j As Integer = 1 To 3
                    ' The section from I2 to the finish overwrites the FP columns for rows that
                    ' have both times.
                    drArray = dt.Select("numR" & j & "I2T Is Not NULL And numR" & j & "FT Is Not NULL", "numBIB")
                    If drArray.Count > 0 Then
                        iMax = drArray.GetUpperBound(0)
                        i = 0
                        Do While i <= iMax
                            cdblTmp = CDbl(drArray(i).Item("numR" & j & "FT") - drArray(i).Item("numR" & j & "I2T"))
                            drArray(i).Item("numR" & j & "FPT") = cdblTmp
                            drArray(i).Item("txtR" & j & "FPT") = clsConvertTime.TTS(cdblTmp, 100, False)
                            drArray(i).EndEdit()
                            i = i + 1
                        Loop
                        da.Update(drArray)
                    End If
                    'make the analysis list
                    intSortNumber = 1
                    intActSortNumber = 0
                    drArray = dt.Select("numR" & j & "I2T Is Not NULL And numR" & j & "FT Is Not NULL", "numR" & j & "FPT, numBIB DESC")
                    If drArray.Count > 0 Then
                        cdbl1stTime = drArray(0).Item("numR" & j & "FPT")
                        cdbl1stTime = clsConvertTime.Round(cdbl1stTime, 2)
                        cdblLastTime = 0R
                        iMax = drArray.GetUpperBound(0)
                        i = 0
                        Do While i <= iMax
                            cdblActTime = CDbl(drArray(i).Item("numR" & j & "FPT"))
                            cdblActTime = clsConvertTime.Round(cdblActTime, 2)
                            cdblTmp = cdblActTime - cdbl1stTime
                            drArray(i).Item("txtR" & j & "FPD") = clsConvertTime.TTS(cdblTmp, 100, False)
                            If cdblActTime = cdblLastTime Then
                                drArray(i).Item("numR" & j & "FPR") = intActSortNumber
                            Else
                                drArray(i).Item("numR" & j & "FPR") = intSortNumber
                                intActSortNumber = intSortNumber
                            End If
                            cdblLastTime = cdblActTime
                            intSortNumber = intSortNumber + 1
                            drArray(i).EndEdit()
                            i = i + 1
                        Loop
                        da.Update(drArray)
                    End If
                Next j
            ' With three intermediates, three sections are calculated per run: I1 to I2, I2 to I3,
            ' and I3 to the finish.
            Case 3
                For j As Integer = 1 To 3
                    drArray = dt.Select("numR" & j & "I1T Is Not NULL And numR" & j & "I2T Is Not NULL", "numBIB")
                    If drArray.Count > 0 Then
                        iMax = drArray.GetUpperBound(0)
                        i = 0
                        Do While i <= iMax
                            cdblTmp = CDbl(drArray(i).Item("numR" & j & "I2T") - drArray(i).Item("numR" & j & "I1T"))
                            drArray(i).Item("numR" & j & "I2PT") = cdblTmp
                            drArray(i).Item("txtR" & j & "I2PT") = clsConvertTime.TTS(cdblTmp, 100, False)
                            drArray(i).EndEdit()
                            i = i + 1
                        Loop
                        da.Update(drArray)
                    End If
                    'make the analysis list
                    intSortNumber = 1
                    intActSortNumber = 0
                    drArray = dt.Select("numR" & j & "I1T Is Not NULL And numR" & j & "I2T Is Not NULL", "numR" & j & "I2PT, numBIB DESC")
                    If drArray.Count > 0 Then
                        cdbl1stTime = drArray(0).Item("numR" & j & "I2PT")
                        cdbl1stTime = clsConvertTime.Round(cdbl1stTime, 2)
                        cdblLastTime = 0R
                        iMax = drArray.GetUpperBound(0)
                        i = 0
                        Do While i <= iMax
                            cdblActTime = CDbl(drArray(i).Item("numR" & j & "I2PT"))
                            cdblActTime = clsConvertTime.Round(cdblActTime, 2)
                            cdblTmp = cdblActTime - cdbl1stTime
                            drArray(i).Item("txtR" & j & "I2PD") = clsConvertTime.TTS(cdblTmp, 100, False)
                            If cdblActTime = cdblLastTime Then
                                drArray(i).Item("numR" & j & "I2PR") = intActSortNumber
                            Else
                                drArray(i).Item("numR" & j & "I2PR") = intSortNumber
                                intActSortNumber = intSortNumber
                            End If
                            cdblLastTime = cdblActTime
                            intSortNumber = intSortNumber + 1
                            drArray(i).EndEdit()
                            i = i + 1
                        Loop
                        da.Update(drArray)
                    End If
                Next j
                For j As Integer = 1 To 3
                    ' The section from I2 to I3 fills the I3P columns, using the same calculate,
                    ' update, sort and rank pattern.
                    drArray = dt.Select("numR" & j & "I2T Is Not NULL And numR" & j & "I3T Is Not NULL", "numBIB")
                    If drArray.Count > 0 Then
                        iMax = drArray.GetUpperBound(0)
                        i = 0
                        Do While i <= iMax
                            cdblTmp = CDbl(drArray(i).Item("numR" & j & "I3T") - drArray(i).Item("numR" & j & "I2T"))
                            drArray(i).Item("numR" & j & "I3PT") = cdblTmp
                            drArray(i).Item("txtR" & j & "I3PT") = clsConvertTime.TTS(cdblTmp, 100, False)
                            drArray(i).EndEdit()
                            i = i + 1
                        Loop
                        da.Update(drArray)
                    End If
                    'make the analysis list
                    intSortNumber = 1
                    intActSortNumber = 0
                    drArray = dt.Select("numR" & j & "I2T Is Not NULL And numR" & j & "I3T Is Not NULL", "numR" & j & "I3PT, numBIB DESC")
                    If drArray.Count > 0 Then
                        cdbl1stTime = drArray(0).Item("numR" & j & "I3PT")
                        cdbl1stTime = clsConvertTime.Round(cdbl1stTime, 2)
                        cdblLastTime = 0R
                        iMax = drArray.GetUpperBound(0)
                        i = 0
                        Do While i <= iMax
                            cdblActTime = CDbl(drArray(i).Item("numR" & j & "I3PT"))
                            cdblActTime = clsConvertTime.Round(cdblActTime, 2)
                            cdblTmp = cdblActTime - cdbl1stTime
                            drArray(i).Item("txtR" & j & "I3PD") = clsConvertTime.TTS(cdblTmp, 100, False)
                            If cdblActTime = cdblLastTime Then
                                drArray(i).Item("numR" & j & "I3PR") = intActSortNumber
                            Else
                                drArray(i).Item("numR" & j & "I3PR") = intSortNumber
                                intActSortNumber = intSortNumber
                            End If
                            cdblLastTime = cdblActTime
                            intSortNumber = intSortNumber + 1
                            drArray(i).EndEdit()
                            i = i + 1
                        Loop
                        da.Update(drArray)
                    End If
                Next j
                For j As Integer = 1 To 3
                    ' The last section runs from I3 to the finish and fills the FP columns.
                    drArray = dt.Select("numR" & j & "I3T Is Not NULL And numR" & j & "FT Is Not NULL", "numBIB")
                    If drArray.Count > 0 Then
                        iMax = drArray.GetUpperBound(0)
                        i = 0
                        Do While i <= iMax
                            cdblTmp = CDbl(drArray(i).Item("numR" & j & "FT") - drArray(i).Item("numR" & j & "I3T"))
                            drArray(i).Item("numR" & j & "FPT") = cdblTmp
                            drArray(i).Item("txtR" & j & "FPT") = clsConvertTime.TTS(cdblTmp, 100, False)
                            drArray(i).EndEdit()
                            i = i + 1
                        Loop
                        da.Update(drArray)
                    End If
                    'make the analysis list
                    intSortNumber = 1
                    intActSortNumber = 0
                    drArray = dt.Select("numR" & j & "I3T Is Not NULL And numR" & j & "FT Is Not NULL", "numR" & j & "FPT, numBIB DESC")
                    If drArray.Count > 0 Then
                        cdbl1stTime = drArray(0).Item("numR" & j & "FPT")
                        cdbl1stTime = clsConvertTime.Round(cdbl1stTime, 2)
                        cdblLastTime = 0R
                        iMax = drArray.GetUpperBound(0)
                        i = 0
                        Do While i <= iMax
                            cdblActTime = CDbl(drArray(i).Item("numR" & j & "FPT"))
                            cdblActTime = clsConvertTime.Round(cdblActTime, 2)
                            cdblTmp = cdblActTime - cdbl1stTime
                            drArray(i).Item("txtR" & j & "FPD") = clsConvertTime.TTS(cdblTmp, 100, False)
                            If cdblActTime = cdblLastTime Then
                                drArray(i).Item("numR" & j & "FPR") = intActSortNumber
                            Else
                                drArray(i).Item("numR" & j & "FPR") = intSortNumber
                                intActSortNumber = intSortNumber
                            End If
                            cdblLastTime = cdblActTime
                            intSortNumber = intSortNumber + 1
                            drArray(i).EndEdit()
                            i = i + 1
                        Loop
                        da.Update(drArray)
                    End If
                Next j
        End Select

        'Now fill tho datasets and start the LL
        If My.Settings.blnRun3 = True Then
        ElseIf My.Settings.blnRun2 = True Then
            ' The analysis is printed for all competitors in bib order. Both branches use the
            ' PerformanceAnalysis2 project and differ only in the case of the SELECT keyword.
            LL.DataSource = GetLLSource("Select *, [txtLstName] & ' ' & [txtFstName] AS Name FROM tabCom ORDER BY numBIB")
            If chkDesign.Checked = False Then
                LL.ExportOptions.Clear()
                LL.Core.LlSetOptionString(ListLabel22.LlOptionString.ProjectDirectory, Application.StartupPath & "\PRINT\PerformanceAnalysis2.ll")
                llpcPrintResultList.FileName = ""
                LL.Print(ListLabel22.LlProject.List, Application.StartupPath & "\PRINT\PerformanceAnalysis2.lst")
                llpcPrintResultList.FileName = Application.StartupPath & "\PRINT\PerformanceAnalysis2.ll"
            Else
                LL.Language = ListLabel22.LlLanguage.English
                LL.Design(ListLabel22.LlProject.List, Application.StartupPath & "\PRINT\PerformanceAnalysis2.lst")
            End If
        Else
            ' With neither run flag set, the same query and project are used as in the run-2
            ' branch above.
            LL.DataSource = GetLLSource("SELECT *, [txtLstName] & ' ' & [txtFstName] AS Name FROM tabCom ORDER BY numBIB")
            If chkDesign.Checked = False Then
                LL.ExportOptions.Clear()
                LL.Core.LlSetOptionString(ListLabel22.LlOptionString.ProjectDirectory, Application.StartupPath & "\PRINT\PerformanceAnalysis2.ll")
                llpcPrintResultList.FileName = ""
                LL.Print(ListLabel22.LlProject.List, Application.StartupPath & "\PRINT\PerformanceAnalysis2.lst")
                llpcPrintResultList.FileName = Application.StartupPath & "\PRINT\PerformanceAnalysis2.ll"
            Else
                LL.Language = ListLabel22.LlLanguage.English
                LL.Design(ListLabel22.LlProject.List, Application.StartupPath & "\PRINT\PerformanceAnalysis2.lst")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs the given query into a table named "Competitors" and adds every tabRac row as a table
    ''' named "Race". These two names are what the report projects printed from this form bind to.
    ''' Each call opens its own connection and closes it before returning.
    ''' </summary>
    Public Function GetLLSource(ByVal sSQL As String) As DataSet
        Dim oraConnection As OleDbConnection = clsDB.getConn(Application.StartupPath & "\SpoRes.accdb")
        Dim ds As New DataSet
        Dim oraDataTable As DataTable = clsDB.getDatas(sSQL, oraConnection)
        ds.Tables.Add(oraDataTable)
        ' The first table is renamed before the second one is added, which keeps their names
        ' distinct, since a DataSet rejects two tables with the same name.
        ds.Tables(0).TableName = "Competitors"
        sSQL = "SELECT * FROM tabRac"
        oraDataTable = clsDB.getDatas(sSQL, oraConnection)
        ds.Tables.Add(oraDataTable)
        ds.Tables(1).TableName = "Race"
        oraConnection.Close()

        Return ds
    End Function

 End Class
