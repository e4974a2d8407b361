' Builds and prints a race's start and draw lists through the List & Label component LL. Each
' button picks a SQL query and passes it to GetLLSource, which returns a DataSet holding the query
' result as "Competitors" and tabRac as "Race". The button then either prints a fixed project
' under PRINT or, when chkDesign is ticked, opens that project in the designer. Whenever LL raises
' AutoDefineNewPage, the handler fills the page variables from My.Settings, the logo files and
' counts read from the SpoRes.accdb beside the executable. Logos are released through clsGeneral
' only when the form closes.
Imports System.Drawing
Imports combit.ListLabel22

Public Class frmStartList

    ''' <summary>
    ''' Appends the discipline setting to the title label's existing text, after three spaces. It
    ''' then shows the stored file name without its last six characters, so "Race01.accdb" becomes
    ''' "Race01". A name shorter than six characters gives Strings.Left a negative length, which it
    ''' rejects with an exception.
    ''' </summary>
    Private Sub frmStartList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblTitel.Text = lblTitel.Text & "   " & My.Settings.strDisc
        lblFileName.Text = Strings.Left(My.Settings.strFileName, Len(My.Settings.strFileName) - 6)
    End Sub

    ''' <summary>
    ''' Releases the logos through clsGeneral once the form closes, after any print or design run
    ''' has loaded them with GetLogo in the page handler.
    ''' </summary>
    Private Sub frmStartList_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        clsGeneral.ReleaseLogos()
    End Sub

    ''' <summary>
    ''' Fills the report variables each time LL raises AutoDefineNewPage, in this order: settings,
    ''' logos and flags, then race, run and competitor data read freshly from the database. Every
    ''' raise therefore opens a new connection and runs thirteen queries. All variable names start
    ''' with "SpoRes.".
    ''' </summary>
    Private Sub LL_AutoDefineNewPage(ByVal sender As Object, ByVal e As AutoDefineNewPageEventArgs) Handles LL.AutoDefineNewPage
        ' Add content to the field 'Disziplin' in All Pages Sections
        LL.Variables.Add("SpoRes.Discipline", My.Settings.strDisc)
        ' These two run-preparation flags are the same settings that btnSL2Run_Click and
        ' btnSL3Run_Click check before they print.
        LL.Variables.Add("SpoRes.PreparedRun2", My.Settings.blnPreRun2)
        LL.Variables.Add("SpoRes.PreparedRun3", My.Settings.blnPreRun3)
        LL.Variables.Add("SpoRes.TopBorder", My.Settings.intTopBorder)
        LL.Variables.Add("SpoRes.TopLogoHeight", My.Settings.intTopLogoHeight)
        LL.Variables.Add("SpoRes.LeftLogoWidth", My.Settings.intLeftLogoWidth)
        LL.Variables.Add("SpoRes.RightLeftLogoHeight", My.Settings.intRightLeftLogoHeight)
        LL.Variables.Add("SpoRes.RightLogoWidth", My.Settings.intRightLogoWidth)
        LL.Variables.Add("SpoRes.BottomLogoHeight", My.Settings.intBottomLogoHeight)
        LL.Variables.Add("SpoRes.BottomBorder", My.Settings.intBottomBorder)
        ' CompetitorReverse takes its value from the intRun2Reverse setting.
        LL.Variables.Add("SpoRes.CompetitorReverse", My.Settings.intRun2Reverse)
        LL.Variables.Add("SpoRes.LicenseHolder", My.Settings.strLicenseHolder)


        ' Each of the four logos is loaded only if its file exists. Otherwise the variable is
        ' still defined, as an empty string, so every logo variable exists on every raise.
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

        ' Passes the zebra setting on as a literal True or False.
        If My.Settings.blnZebraDesign = True Then
            LL.Variables.Add("SpoRes.ZebraDesign", True)
        Else
            LL.Variables.Add("SpoRes.ZebraDesign", False)
        End If

        ' DEMO is True exactly when clsGeneral.CheckLicense returns True for the stored holder and
        ' code, and False otherwise.
        If clsGeneral.CheckLicense(My.Settings.strLicenseHolder, My.Settings.strLicenseCode) Then
            LL.Variables.Add("SpoRes.DEMO", True)
        Else
            LL.Variables.Add("SpoRes.DEMO", False)
        End If

        ' Set once all settings-based variables are defined, so that LL offers the variables as
        ' fields as well.
        LL.AddVarsToFields = True

        Dim conn As System.Data.OleDb.OleDbConnection
        Dim dt As DataTable
        Dim dr As DataRow
        Dim sSQL As String

        ' RacDat
        conn = clsDB.getConn(Application.StartupPath & "\SpoRes.accdb")
        ' Only the first tabRac row is used. Each of its columns becomes SpoRes.Race.<column> as
        ' text, so an empty tabRac makes Rows(0) throw.
        sSQL = "SELECT * FROM tabRac"
        dt = clsDB.getDatas(sSQL, conn)

        dr = dt.Rows(0)
        For Each col As DataColumn In dt.Columns
            LL.Variables.Add("SpoRes.Race." & col.ColumnName, dr(col).ToString)
        Next

        ' 1 Run
        sSQL = "SELECT * FROM tabRns"
        ' tabRns must hold at least three rows. Rows 0, 1 and 2, taken by position in the result,
        ' become Run1, Run2 and Run3. For example, column <col> of row 1 becomes
        ' SpoRes.Run2.<col>.
        dt = clsDB.getDatas(sSQL, conn)

        dr = dt.Rows(0)
        For Each col As DataColumn In dt.Columns
            LL.Variables.Add("SpoRes.Run1." & col.ColumnName, dr(col).ToString)
        Next

        ' 2 Run
        dr = dt.Rows(1)
        For Each col As DataColumn In dt.Columns
            LL.Variables.Add("SpoRes.Run2." & col.ColumnName, dr(col).ToString)
        Next

        ' 3 Run
        dr = dt.Rows(2)
        For Each col As DataColumn In dt.Columns
            LL.Variables.Add("SpoRes.Run3." & col.ColumnName, dr(col).ToString)
        Next

        sSQL = "SELECT * FROM tabCom"
        dt = clsDB.getDatas(sSQL, conn)
        ' CompCount counts every tabCom row, including competitors without a bib.
        LL.Variables.Add("SpoRes.Competitors.CompCount", dt.Rows.Count)

        ' NatCount is the number of distinct txtNat values. Competitors with a NULL nationality
        ' add one more value, since DISTINCT groups NULLs together.
        sSQL = "SELECT DISTINCT txtNat FROM tabCom"
        dt = clsDB.getDatas(sSQL, conn)
        LL.Variables.Add("SpoRes.Competitors.NatCount", dt.Rows.Count)

        ' Each count is the number of competitors with that status.
        sSQL = "SELECT * FROM tabCom WHERE txtStatusT = 'NPS1'"
        ' Each query matches txtStatusT exactly, so a competitor holding any other code, or NULL,
        ' appears in none of these nine counts.
        dt = clsDB.getDatas(sSQL, conn)
        LL.Variables.Add("SpoRes.Competitors.NPS1", dt.Rows.Count)

        sSQL = "SELECT * FROM tabCom WHERE txtStatusT = 'DNS1'"
        dt = clsDB.getDatas(sSQL, conn)
        LL.Variables.Add("SpoRes.Competitors.DNS1", dt.Rows.Count)

        sSQL = "SELECT * FROM tabCom WHERE txtStatusT = 'DNF1'"
        dt = clsDB.getDatas(sSQL, conn)
        LL.Variables.Add("SpoRes.Competitors.DNF1", dt.Rows.Count)

        sSQL = "SELECT * FROM tabCom WHERE txtStatusT = 'DSQ1'"
        dt = clsDB.getDatas(sSQL, conn)
        LL.Variables.Add("SpoRes.Competitors.DSQ1", dt.Rows.Count)

        sSQL = "SELECT * FROM tabCom WHERE txtStatusT = 'DNQ2'"
        dt = clsDB.getDatas(sSQL, conn)
        LL.Variables.Add("SpoRes.Competitors.DNQ2", dt.Rows.Count)

        sSQL = "SELECT * FROM tabCom WHERE txtStatusT = 'NPS2'"
        dt = clsDB.getDatas(sSQL, conn)
        LL.Variables.Add("SpoRes.Competitors.NPS2", dt.Rows.Count)

        sSQL = "SELECT * FROM tabCom WHERE txtStatusT = 'DNS2'"
        dt = clsDB.getDatas(sSQL, conn)
        LL.Variables.Add("SpoRes.Competitors.DNS2", dt.Rows.Count)

        sSQL = "SELECT * FROM tabCom WHERE txtStatusT = 'DNF2'"
        dt = clsDB.getDatas(sSQL, conn)
        LL.Variables.Add("SpoRes.Competitors.DNF2", dt.Rows.Count)

        sSQL = "SELECT * FROM tabCom WHERE txtStatusT = 'DSQ2'"
        dt = clsDB.getDatas(sSQL, conn)
        LL.Variables.Add("SpoRes.Competitors.DSQ2", dt.Rows.Count)

        ' One connection serves all thirteen queries and is closed only here.
        conn.Close()
    End Sub

    ''' <summary>
    ''' Prints the first-run start list: competitors with a bib, ordered by bib, with Name built as
    ''' last name, space, first name. chkNoHeader switches to the -NH project pair. chkDesign opens
    ''' the .lst in the English designer instead of printing.
    ''' </summary>
    Private Sub btnSL1Run_Click(sender As Object, e As EventArgs) Handles btnSL1Run.Click
        LL.DataSource = GetLLSource("SELECT *, [txtLstName] & ' ' & [txtFstName] AS Name FROM tabCom WHERE numBIB IS NOT NULL  ORDER BY numBIB")
        If chkNoHeader.Checked = False Then
            If chkDesign.Checked = False Then
                ' This sequence is shared by all print buttons. Clear export options left from an
                ' earlier run, name the .ll project file, blank the preview control's file name
                ' while LL.Print runs the .lst, then point the preview control at that same .ll.
                LL.ExportOptions.Clear()
                LL.Core.LlSetOptionString(LlOptionString.ProjectFile, Application.StartupPath & "\PRINT\StartList-1Run.ll")
                llpcPrintEntryList.FileName = ""
                LL.Print(LlProject.List, Application.StartupPath & "\PRINT\StartList-1Run.lst")
                llpcPrintEntryList.FileName = Application.StartupPath & "\PRINT\StartList-1Run.ll"
            Else
                LL.Language = LlLanguage.English
                LL.Design(LlProject.List, Application.StartupPath & "\PRINT\StartList-1Run.lst")
            End If
        Else
            If chkDesign.Checked = False Then
                LL.ExportOptions.Clear()
                LL.Core.LlSetOptionString(LlOptionString.ProjectFile, Application.StartupPath & "\PRINT\StartList-1Run-NH.ll")
                llpcPrintEntryList.FileName = ""
                LL.Print(LlProject.List, Application.StartupPath & "\PRINT\StartList-1Run-NH.lst")
                llpcPrintEntryList.FileName = Application.StartupPath & "\PRINT\StartList-1Run-NH.ll"
            Else
                LL.Language = LlLanguage.English
                LL.Design(LlProject.List, Application.StartupPath & "\PRINT\StartList-1Run-NH.lst")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stops with an error box until the second run is marked prepared in settings. Only
    ''' competitors with txtStatus1 = OK1 and a txtStatus2 other than DNQ2 are listed. A NULL
    ''' txtStatus2 makes the NOT comparison unknown, so those rows drop out too. Rows are sorted by
    ''' numR1Sort, then by numR2N for ties.
    ''' </summary>
    Private Sub btnSL2Run_Click(sender As Object, e As EventArgs) Handles btnSL2Run.Click
        If My.Settings.blnPreRun2 = False Then
            MessageBox.Show("2nd Run Is Not prepared!", "SpoResFIS", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        LL.DataSource = GetLLSource("SELECT *, [txtLstName] & ' ' & [txtFstName] AS Name FROM tabCom WHERE txtStatus1 = 'OK1' AND NOT txtStatus2 = 'DNQ2' ORDER BY numR1Sort, numR2N")
        If chkNoHeader.Checked = False Then
            If chkDesign.Checked = False Then
                LL.ExportOptions.Clear()
                LL.Core.LlSetOptionString(LlOptionString.ProjectFile, Application.StartupPath & "\PRINT\StartList-2Run.ll")
                llpcPrintEntryList.FileName = ""
                LL.Print(LlProject.List, Application.StartupPath & "\PRINT\StartList-2Run.lst")
                llpcPrintEntryList.FileName = Application.StartupPath & "\PRINT\StartList-2Run.ll"
            Else
                LL.Language = LlLanguage.English
                LL.Design(LlProject.List, Application.StartupPath & "\PRINT\StartList-2Run.lst")
            End If
        Else
            If chkDesign.Checked = False Then
                LL.ExportOptions.Clear()
                LL.Core.LlSetOptionString(LlOptionString.ProjectFile, Application.StartupPath & "\PRINT\StartList-2Run-NH.ll")
                llpcPrintEntryList.FileName = ""
                LL.Print(LlProject.List, Application.StartupPath & "\PRINT\StartList-2Run-NH.lst")
                llpcPrintEntryList.FileName = Application.StartupPath & "\PRINT\StartList-2Run-NH.ll"
            Else
                LL.Language = LlLanguage.English
                LL.Design(LlProject.List, Application.StartupPath & "\PRINT\StartList-2Run-NH.lst")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses the same guard for the third run, then lists every competitor by bib. There is no bib
    ''' filter and no no-header variant.
    ''' </summary>
    Private Sub btnSL3Run_Click(sender As Object, e As EventArgs) Handles btnSL3Run.Click
        If My.Settings.blnPreRun3 = False Then
            MessageBox.Show("3rd Run Is Not prepared!", "SpoResFIS", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        LL.DataSource = GetLLSource("SELECT *, [txtLstName] & ' ' & [txtFstName] AS Name FROM tabCom ORDER BY numBIB")
        If chkDesign.Checked = False Then
            LL.ExportOptions.Clear()
            LL.Core.LlSetOptionString(LlOptionString.ProjectFile, Application.StartupPath & "\PRINT\StartList-3Run.ll")
            llpcPrintEntryList.FileName = ""
            LL.Print(LlProject.List, Application.StartupPath & "\PRINT\StartList-3Run.lst")
            llpcPrintEntryList.FileName = Application.StartupPath & "\PRINT\StartList-3Run.ll"
        Else
            LL.Language = LlLanguage.English
            LL.Design(LlProject.List, Application.StartupPath & "\PRINT\StartList-3Run.lst")
        End If
    End Sub

    ''' <summary>
    ''' Prints the first-run list grouped by nation: competitors with a bib, sorted by txtNat and
    ''' then by bib. Two competitors of the same nation therefore appear in bib order.
    ''' </summary>
    Private Sub btnSL1Nation_Click(sender As Object, e As EventArgs) Handles btnSL1Nation.Click
        LL.DataSource = GetLLSource("SELECT *, [txtLstName] & ' ' & [txtFstName] AS Name FROM tabCom WHERE numBIB IS NOT NULL ORDER BY txtNat, numBIB")
        If chkDesign.Checked = False Then
            LL.ExportOptions.Clear()
            LL.Core.LlSetOptionString(LlOptionString.ProjectFile, Application.StartupPath & "\PRINT\StartList-1Nat.ll")
            llpcPrintEntryList.FileName = ""
            LL.Print(LlProject.List, Application.StartupPath & "\PRINT\StartList-1Nat.lst")
            llpcPrintEntryList.FileName = Application.StartupPath & "\PRINT\StartList-1Nat.ll"
        Else
            LL.Language = LlLanguage.English
            LL.Design(LlProject.List, Application.StartupPath & "\PRINT\StartList-1Nat.lst")
        End If
    End Sub

    ''' <summary>
    ''' Draw list of the competitors that have a draw order, sorted by that order. DH, SG and AC use
    ''' the SPD project pair, and SL and GS use the TEC pair. For any other discipline neither Case
    ''' matches, so nothing is printed or designed.
    ''' </summary>
    Private Sub btnDL_Click(sender As Object, e As EventArgs) Handles btnDL.Click
        LL.DataSource = GetLLSource("SELECT *, [txtLstName] & ' ' & [txtFstName] AS Name FROM tabCom WHERE numDrawOrder IS NOT NULL ORDER BY numDrawOrder")
        If chkDesign.Checked = False Then
            Select Case My.Settings.strDisc
                Case "DH", "SG", "AC"
                    LL.ExportOptions.Clear()
                    LL.Core.LlSetOptionString(LlOptionString.ProjectFile, Application.StartupPath & "\PRINT\DrawList-SPD.ll")
                    llpcPrintEntryList.FileName = ""
                    LL.Print(LlProject.List, Application.StartupPath & "\PRINT\DrawList-SPD.lst")
                    llpcPrintEntryList.FileName = Application.StartupPath & "\PRINT\DrawList-SPD.ll"
                Case "SL", "GS"
                    LL.ExportOptions.Clear()
                    LL.Core.LlSetOptionString(LlOptionString.ProjectFile, Application.StartupPath & "\PRINT\DrawList-TEC.ll")
                    llpcPrintEntryList.FileName = ""
                    LL.Print(LlProject.List, Application.StartupPath & "\PRINT\DrawList-TEC.lst")
                    llpcPrintEntryList.FileName = Application.StartupPath & "\PRINT\DrawList-TEC.ll"
            End Select
        Else
            Select Case My.Settings.strDisc
                Case "DH", "SG", "AC"
                    LL.Language = LlLanguage.English
                    LL.Design(LlProject.List, Application.StartupPath & "\PRINT\DrawList-SPD.lst")
                Case "SL", "GS"
                    LL.Language = LlLanguage.English
                    LL.Design(LlProject.List, Application.StartupPath & "\PRINT\DrawList-TEC.lst")
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Lists all competitors by bib through the Customized project. Unlike the first-run list, it
    ''' applies no bib filter and has no no-header variant.
    ''' </summary>
    Private Sub btnSLCustomized_Click(sender As Object, e As EventArgs) Handles btnSLCustomized.Click
        LL.DataSource = GetLLSource("Select *, [txtLstName] & ' ' & [txtFstName] AS Name FROM tabCom ORDER BY numBIB")
        If chkDesign.Checked = False Then
            LL.ExportOptions.Clear()
            LL.Core.LlSetOptionString(LlOptionString.ProjectFile, Application.StartupPath & "\PRINT\StartList-Customized.ll")
            llpcPrintEntryList.FileName = ""
            LL.Print(LlProject.List, Application.StartupPath & "\PRINT\StartList-Customized.lst")
            llpcPrintEntryList.FileName = Application.StartupPath & "\PRINT\StartList-Customized.ll"
        Else
            LL.Language = LlLanguage.English
            LL.Design(LlProject.List, Application.StartupPath & "\PRINT\StartList-Customized.lst")
        End If
    End Sub

    ''' <summary>
    ''' Builds the data source for LL: it opens SpoRes.accdb, runs the caller's query and then the
    ''' full tabRac, and returns both results in one DataSet. Tables are renamed by index, which
    ''' relies on the order they are added. The query result becomes "Competitors" at index 0 and
    ''' tabRac becomes "Race" at index 1.
    ''' </summary>
    Public Function GetLLSource(ByVal sSQL As String) As DataSet
        Dim conn As OleDb.OleDbConnection
        Dim dtsource As New DataSet
        Dim dt As DataTable

        conn = clsDB.getConn(Application.StartupPath & "\SpoRes.accdb")
        dt = clsDB.getDatas(sSQL, conn)

        dtsource.Tables.Add(dt)
        dtsource.Tables(0).TableName = "Competitors"

        ' sSQL is passed ByVal, so reusing it here leaves the caller's query string unchanged.
        sSQL = "SELECT * FROM tabRac"
        dt = clsDB.getDatas(sSQL, conn)

        dtsource.Tables.Add(dt)
        dtsource.Tables(1).TableName = "Race"
        conn.Close()

        Return dtsource
    End Function


End Class
