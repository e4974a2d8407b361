' Fills a List & Label print job with competitor data from the SpoRes Access database, then either
' prints or opens the designer for one of several entry-list and label projects. Each button
' handler builds a three-table DataSet through GetLLSource and assigns it to LL. When chkDesign is
' unchecked, the handler prints the matching .lst or .lbl project to a .ll file and then hands
' that path to llpcPrintEntryList; when it is checked, the handler opens the project in the
' designer instead. During the job, LL_AutoDefineNewPage supplies layout settings, logos, a
' license flag and the first tabRac row as SpoRes.* variables.
Imports combit.ListLabel22
Imports System.Data.OleDb
Imports System.IO

Public Class frmEntryList

    Private Sub frmEntryList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblTitel.Text = lblTitel.Text & "   " & My.Settings.strDisc
        ' Drops the last six characters of the stored file name, so a 16-character name shows its
        ' first 10 characters. A name shorter than six characters gives Strings.Left a negative
        ' length, which throws an ArgumentException.
        lblFileName.Text = Strings.Left(My.Settings.strFileName, Len(My.Settings.strFileName) - 6)
    End Sub

    Private Sub frmEntryList_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Logo cleanup runs only once, when the form closes, not after each print or design run.
        clsGeneral.ReleaseLogos()
    End Sub

    ''' <summary>
    ''' Runs each time LL raises AutoDefineNewPage and rebuilds all SpoRes.* variables from
    ''' My.Settings and the database, so changed settings or race data are picked up on the next
    ''' call. Each call opens its own connection.
    ''' </summary>
    Private Sub LL_AutoDefineNewPage(sender As Object, e As AutoDefineNewPageEventArgs) _
        Handles LL.AutoDefineNewPage
        ' Border, logo-size and zebra values go to the layout unchanged, so the report projects
        ' must interpret them in the units the settings use.
        LL.Variables.Add("SpoRes.TopBorder", My.Settings.intTopBorder)
        LL.Variables.Add("SpoRes.TopLogoHeight", My.Settings.intTopLogoHeight)
        LL.Variables.Add("SpoRes.LeftLogoWidth", My.Settings.intLeftLogoWidth)
        LL.Variables.Add("SpoRes.RightLeftLogoHeight", My.Settings.intRightLeftLogoHeight)
        LL.Variables.Add("SpoRes.RightLogoWidth", My.Settings.intRightLogoWidth)
        LL.Variables.Add("SpoRes.BottomLogoHeight", My.Settings.intBottomLogoHeight)
        LL.Variables.Add("SpoRes.BottomBorder", My.Settings.intBottomBorder)
        LL.Variables.Add("SpoRes.ZebraDesign", My.Settings.blnZebraDesign)
        LL.Variables.Add("SpoRes.LicenseHolder", My.Settings.strLicenseHolder)
        ' If any logo, zebra or license step throws, only the message is shown and the rest of
        ' this block is skipped, including the AddVarsToFields switch; the race variables below
        ' are still added.
        Try
            ' A logo whose file is missing still defines its variable, as an empty string, so
            ' layouts that reference it keep a known variable name.
            If File.Exists(My.Settings.strTopLogo) Then
                LL.Variables.Add("SpoRes.TopLogo", clsGeneral.GetLogo(My.Settings.strTopLogo))
            Else
                LL.Variables.Add("SpoRes.TopLogo", "")
            End If

            If File.Exists(My.Settings.strLeftLogo) Then
                LL.Variables.Add("SpoRes.LeftLogo", clsGeneral.GetLogo(My.Settings.strLeftLogo))
            Else
                LL.Variables.Add("SpoRes.LeftLogo", "")
            End If

            If File.Exists(My.Settings.strRightLogo) Then
                LL.Variables.Add("SpoRes.RightLogo", clsGeneral.GetLogo(My.Settings.strRightLogo))
            Else
                LL.Variables.Add("SpoRes.RightLogo", "")
            End If

            If File.Exists(My.Settings.strBottomLogo) Then
                LL.Variables.Add("SpoRes.BottomLogo", clsGeneral.GetLogo(My.Settings.strBottomLogo))
            Else
                LL.Variables.Add("SpoRes.BottomLogo", "")
            End If

            If My.Settings.blnZebraDesign Then
                LL.Variables.Add("SpoRes.ZebraDesign", True)
            Else
                LL.Variables.Add("SpoRes.ZebraDesign", False)
            End If

            ' The DEMO variable is set to True when CheckLicense returns True for the stored
            ' holder and code, and False otherwise.
            If clsGeneral.CheckLicense(My.Settings.strLicenseHolder, My.Settings.strLicenseCode) Then
                LL.Variables.Add("SpoRes.DEMO", True)
            Else
                LL.Variables.Add("SpoRes.DEMO", False)
            End If
            ' Makes the variables added above usable as fields too, which matters for list and
            ' label projects that only read fields.
            LL.AddVarsToFields = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' The database is expected next to the executable under the fixed name SpoRes.accdb.
        Dim cnSpoRes As OleDbConnection = clsDB.getConn(Application.StartupPath + "\SpoRes.accdb")
        Dim dtRac As DataTable
        Dim strSql As String
        Dim dr As DataRow

        Try
            strSql = "SELECT * FROM tabRac"
            dtRac = clsDB.getDatas(strSql, cnSpoRes)
            ' Only the first tabRac row is used. An empty table makes Rows(0) throw; Finally still
            ' closes the connection, but the exception leaves the handler.
            dr = dtRac.Rows(0)
            For Each dcColumn As DataColumn In dtRac.Columns
                ' Every tabRac column becomes a string variable named after it, so a column added
                ' to tabRac appears in the layouts as SpoRes.Race.<column> without any code
                ' change. DBNull values become empty strings through ToString.
                LL.Variables.Add("SpoRes.Race." & dcColumn.ColumnName, dr(dcColumn).ToString)
            Next
        Finally
            cnSpoRes.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Each print button follows the same order: set the data source, then print or design. Print
    ''' sorts competitors by numPtsAct.
    ''' </summary>
    Private Sub btnELPoints_Click(sender As Object, e As EventArgs) Handles btnELPoints.Click
        Cursor.Current = Cursors.WaitCursor
        LL.DataSource = GetLLSource(
            "SELECT *, [txtLstName] & ' ' & [txtFstName] AS Name FROM tabCom ORDER BY numPtsAct")
        If Not chkDesign.Checked Then
            ' Export settings left from an earlier run are cleared before each print.
            LL.ExportOptions.Clear()
            LL.Core.LlSetOptionString(CType(46, LlOptionString),
                                         Application.StartupPath + "\PRINT\EntryList-Points.ll")
            ' The control's FileName is emptied before printing and set to the .ll path only after
            ' Print returns, so it points at the file only once that run has written it.
            llpcPrintEntryList.FileName = ""
            LL.Print(LlProject.List, Application.StartupPath + "\PRINT\EntryList-Points.lst",
                        False, CType(513, LlPrintMode), CType(-1, LlBoxType), "", False, "")
            llpcPrintEntryList.FileName = Application.StartupPath + "\PRINT\EntryList-Points.ll"
        Else
            ' Design mode sets the language and opens the same .lst file that printing uses, so
            ' saving in the designer changes what later prints produce.
            LL.Language = CType(1, LlLanguage)
            LL.Design(LlProject.List, Application.StartupPath + "\PRINT\EntryList-Points.lst")
        End If
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub btnELNationAZ_Click(sender As Object, e As EventArgs) Handles btnELNationAZ.Click
        Cursor.Current = Cursors.WaitCursor
        LL.DataSource = GetLLSource(
            "SELECT *, [txtLstName] & ' ' & [txtFstName] AS Name FROM tabCom ORDER BY txtNat, txtLstName")
        If Not chkDesign.Checked Then
            LL.ExportOptions.Clear()
            LL.Core.LlSetOptionString(CType(46, LlOptionString),
                                         Application.StartupPath + "\PRINT\EntryList-Nations.ll")
            llpcPrintEntryList.FileName = ""
            LL.Print(LlProject.List, Application.StartupPath + "\PRINT\EntryList-Nations.lst",
                        False, CType(513, LlPrintMode), CType(-1, LlBoxType), "", False, "")
            llpcPrintEntryList.FileName = Application.StartupPath + "\PRINT\EntryList-Nations.ll"
        Else
            LL.Language = CType(1, LlLanguage)
            LL.Design(LlProject.List, Application.StartupPath + "\PRINT\EntryList-Nations.lst")
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Uses the same Nations project files as btnELNationAZ; the only difference is the order
    ''' within each nation, which is by numPtsAct instead of last name.
    ''' </summary>
    Private Sub btnELNationRnk_Click(sender As Object, e As EventArgs) Handles btnELNationRnk.Click
        Cursor.Current = Cursors.WaitCursor
        LL.DataSource = GetLLSource(
            "SELECT *, [txtLstName] & ' ' & [txtFstName] AS Name FROM tabCom ORDER BY txtNat, numPtsAct")
        If Not chkDesign.Checked Then
            LL.ExportOptions.Clear()
            LL.Core.LlSetOptionString(CType(46, LlOptionString),
                                         Application.StartupPath + "\PRINT\EntryList-Nations.ll")
            llpcPrintEntryList.FileName = ""
            LL.Print(LlProject.List, Application.StartupPath + "\PRINT\EntryList-Nations.lst",
                        False, CType(513, LlPrintMode), CType(-1, LlBoxType), "", False, "")
            llpcPrintEntryList.FileName = Application.StartupPath + "\PRINT\EntryList-Nations.ll"
        Else
            LL.Language = CType(1, LlLanguage)
            LL.Design(LlProject.List, Application.StartupPath + "\PRINT\EntryList-Nations.lst")
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same A–Z nation order as btnELNationAZ, but printed through the separate PageNations
    ''' project.
    ''' </summary>
    Private Sub btnELPageNation_Click(sender As Object, e As EventArgs) Handles btnELPageNation.Click
        Cursor.Current = Cursors.WaitCursor
        LL.DataSource = GetLLSource(
            "SELECT *, [txtLstName] & ' ' & [txtFstName] AS Name FROM tabCom ORDER BY txtNat, txtLstName")
        If Not chkDesign.Checked Then
            LL.ExportOptions.Clear()
            LL.Core.LlSetOptionString(CType(46, LlOptionString),
                                         Application.StartupPath + "\PRINT\EntryList-PageNations.ll")
            llpcPrintEntryList.FileName = ""
            LL.Print(LlProject.List, Application.StartupPath + "\PRINT\EntryList-PageNations.lst",
                         False, CType(513, LlPrintMode), CType(-1, LlBoxType), "", False, "")
            llpcPrintEntryList.FileName = Application.StartupPath + "\PRINT\EntryList-PageNations.ll"
        Else
            LL.Language = CType(1, LlLanguage)
            LL.Design(LlProject.List, Application.StartupPath + "\PRINT\EntryList-PageNations.lst")
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Label projects use LlProject.Label and .lbl files, unlike the list buttons, which use
    ''' LlProject.List and .lst files.
    ''' </summary>
    Private Sub btnELLabel1_Click(sender As Object, e As EventArgs) Handles btnELLabel1.Click
        Cursor.Current = Cursors.WaitCursor
        LL.DataSource = GetLLSource("SELECT *, [txtLstName] & ' ' & [txtFstName] AS Name FROM tabCom ORDER BY numPtsAct")
        If Not chkDesign.Checked Then
            LL.ExportOptions.Clear()
            LL.Core.LlSetOptionString(CType(46, LlOptionString),
                                         Application.StartupPath + "\PRINT\EntryList-Label1.ll")
            llpcPrintEntryList.FileName = ""
            LL.Print(LlProject.Label, Application.StartupPath + "\PRINT\EntryList-Label1.lbl",
                        False, CType(513, LlPrintMode), CType(-1, LlBoxType), "", False, "")
            llpcPrintEntryList.FileName = Application.StartupPath + "\PRINT\EntryList-Label1.ll"
        Else
            LL.Language = CType(1, LlLanguage)
            LL.Design(LlProject.Label, Application.StartupPath + "\PRINT\EntryList-Label1.lbl")
        End If
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub btnELLabel2_Click(sender As Object, e As EventArgs) Handles btnELLabel2.Click
        Cursor.Current = Cursors.WaitCursor
        LL.DataSource = GetLLSource("SELECT *, [txtLstName] & ' ' & [txtFstName] AS Name FROM tabCom ORDER BY numPtsAct")
        If Not chkDesign.Checked Then
            LL.ExportOptions.Clear()
            LL.Core.LlSetOptionString(CType(46, LlOptionString),
                                         Application.StartupPath + "\PRINT\EntryList-Label2.ll")
            llpcPrintEntryList.FileName = ""
            LL.Print(LlProject.Label, Application.StartupPath + "\PRINT\EntryList-Label2.lbl",
                        False, CType(513, LlPrintMode), CType(-1, LlBoxType), "", False, "")
            llpcPrintEntryList.FileName = Application.StartupPath + "\PRINT\EntryList-Label2.ll"
        Else
            LL.Language = CType(1, LlLanguage)
            LL.Design(LlProject.Label, Application.StartupPath + "\PRINT\EntryList-Label2.lbl")
        End If
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub btnELLabel3_Click(sender As Object, e As EventArgs) Handles btnELLabel3.Click
        Cursor.Current = Cursors.WaitCursor
        LL.DataSource = GetLLSource("SELECT *, [txtLstName] & ' ' & [txtFstName] AS Name FROM tabCom ORDER BY numPtsAct")
        If Not chkDesign.Checked Then
            LL.ExportOptions.Clear()
            LL.Core.LlSetOptionString(CType(46, LlOptionString),
                                         Application.StartupPath + "\PRINT\EntryList-Label3.ll")
            llpcPrintEntryList.FileName = ""
            LL.Print(LlProject.Label, Application.StartupPath + "\PRINT\EntryList-Label3.lbl",
                        False, CType(513, LlPrintMode), CType(-1, LlBoxType), "", False, "")
            llpcPrintEntryList.FileName = Application.StartupPath + "\PRINT\EntryList-Label3.ll"
        Else
            LL.Language = CType(1, LlLanguage)
            LL.Design(LlProject.Label, Application.StartupPath + "\PRINT\EntryList-Label3.lbl")
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Competitors are sorted by points here; whatever nation grouping appears must come from the
    ''' project or from the Nations table that GetLLSource supplies.
    ''' </summary>
    Private Sub btnELNationList_Click(sender As Object, e As EventArgs) Handles btnELNationList.Click
        Cursor.Current = Cursors.WaitCursor
        LL.DataSource = GetLLSource("SELECT *, [txtLstName] & ' ' & [txtFstName] AS Name FROM tabCom ORDER BY numPtsAct")
        If Not chkDesign.Checked Then
            LL.ExportOptions.Clear()
            LL.Core.LlSetOptionString(CType(46, LlOptionString),
                                         Application.StartupPath + "\PRINT\EntryList-NationList.ll")
            llpcPrintEntryList.FileName = ""
            LL.Print(LlProject.List, Application.StartupPath + "\PRINT\EntryList-NationList.lst",
                        False, CType(513, LlPrintMode), CType(-1, LlBoxType), "", False, "")
            llpcPrintEntryList.FileName = Application.StartupPath + "\PRINT\EntryList-NationList.ll"
        Else
            LL.Language = CType(1, LlLanguage)
            LL.Design(LlProject.List, Application.StartupPath + "\PRINT\EntryList-NationList.lst")
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Unlike the other handlers, this one leaves the cursor unchanged and orders competitors by
    ''' CompID.
    ''' </summary>
    Private Sub btnELCustomized_Click(sender As Object, e As EventArgs) Handles btnELCustomized.Click
        LL.DataSource = GetLLSource("SELECT *, [txtLstName] & ' ' & [txtFstName] AS Name FROM tabCom ORDER BY CompID")
        If Not chkDesign.Checked Then
            LL.ExportOptions.Clear()
            LL.Core.LlSetOptionString(CType(46, LlOptionString), Application.StartupPath + "\PRINT\EntryList-Label.ll")
            llpcPrintEntryList.FileName = ""
            LL.Print(LlProject.Label, Application.StartupPath + "\PRINT\EntryList-Label.lbl", False, CType(513, LlPrintMode), CType(-1, LlBoxType), "", False, "")
            llpcPrintEntryList.FileName = Application.StartupPath + "\PRINT\EntryList-Label.ll"
        Else
            LL.Language = CType(1, LlLanguage)
            LL.Design(LlProject.Label, Application.StartupPath + "\PRINT\EntryList-Label.lbl")
        End If
    End Sub

    ''' <summary>
    ''' Builds the DataSet every print button hands to LL: Competitors holds the caller's query
    ''' result, Race holds all tabRac rows, and Nations holds one row per distinct txtNat with its
    ''' competitor count. Only the first table depends on sSQL; the other two are the same for every
    ''' caller.
    ''' </summary>
    Public Function GetLLSource(sSQL As String) As DataSet
        Dim cnSpoRes As OleDbConnection = clsDB.getConn(Application.StartupPath + "\SpoRes.accdb")
        Dim dsSource As New DataSet
        Dim dtSource As DataTable
        dtSource = clsDB.getDatas(sSQL, cnSpoRes)
        dsSource.Tables.Add(dtSource)
        ' Tables are renamed by position right after each Add, so the order of the three Adds must
        ' stay the same for the indexes 0, 1 and 2 to hit the intended tables.
        dsSource.Tables(0).TableName = "Competitors"

        ' sSQL is reused for later queries, so the caller's text is no longer needed once the
        ' Competitors table has been loaded.
        sSQL = "SELECT * FROM tabRac"
        dtSource = clsDB.getDatas(sSQL, cnSpoRes)
        dsSource.Tables.Add(dtSource)
        ' Unlike LL_AutoDefineNewPage, which uses only the first row, this passes every tabRac row
        ' as the Race table.
        dsSource.Tables(1).TableName = "Race"

        Dim dr As DataRow
        Dim ts As DataTable
        Dim viewMain As DataView
        Dim dtNames As DataTable
        Dim cols As DataColumnCollection

        ' Loads every competitor's nation, duplicates included, so filtering the view below can
        ' count the rows per nation.
        ts = clsDB.getDatas("SELECT txtNat FROM tabCom", cnSpoRes)
        'Create the DataView and set it properties
        viewMain = New DataView(ts)
        'Fillup the Datatable "Nations" as summary information
        dtNames = New DataTable("Nations")

        cols = dtNames.Columns
        cols.Add("Name", GetType(String))
        ' Count is a string column, so viewMain.Count is stored as text, for example "3", and
        ' layouts receive it as text rather than a number.
        cols.Add("Count", GetType(String))
        cols = Nothing

        ' Each distinct nation yields exactly one Nations row, including one for a null nation if
        ' any competitor has none.
        sSQL = "SELECT DISTINCT txtNat FROM tabCom"
        dtSource = clsDB.getDatas(sSQL, cnSpoRes)
        For Each row In dtSource.Rows
            ' Counts competitors of this nation by filtering every competitor's txtNat. For
            ' example, three AUT rows and two SUI rows give the rows (AUT, "3") and (SUI, "2").
            ' Single quotes in a nation value are doubled, and a null nation counts the null rows.
            viewMain.RowFilter = If(IsDBNull(row("txtNat")), "txtNat IS NULL", "txtNat = '" & row("txtNat").ToString.Replace("'", "''") & "'")
            dr = dtNames.NewRow()
            dr("Name") = row("txtNat")
            dr("Count") = viewMain.Count
            dtNames.Rows.Add(dr)
        Next

        dsSource.Tables.Add(dtNames)
        ' Sets the same name the table was created with, keeping it consistent with the other two
        ' renamed tables.
        dsSource.Tables(2).TableName = "Nations"

        ' The connection is closed here only after all four queries have run.
        cnSpoRes.Close()
        Return dsSource
    End Function

End Class
