' Maintains the race's competitor table. On load, tabCom from the local database is filled into a
' DataSet and shown in dgvComp through a BindingSource, and a points list imported earlier is
' reloaded from ImpComp.xml into dgvImport through objDV. Menu handlers unpack a zipped points
' list, rename its CSV files and query them as text tables. Further handlers copy competitors from
' that list into tabCom, by grid selection or from an Excel entry list, and overwrite ranking
' columns from Excel standings. Every change reaches the database through objDA, whose commands
' are built at the end of Load, so Load must run before any handler that calls Update.
Imports combit.ListLabel22
Imports System.Data.OleDb
Imports ICSharpCode.SharpZipLib.Zip

Public Class frmComp
    ''' <summary>
    ''' Links dgvComp to tabCom; grid edits and removals pass through it before objDA writes them.
    ''' </summary>
    Private objBS As BindingSource
    ''' <summary>
    ''' Reads and writes tabCom. Its generated commands and RowUpdated handler are attached at the
    ''' end of Load, and every save in this form goes through its Update.
    ''' </summary>
    Private objDA As OleDbDataAdapter
    ''' <summary>
    ''' Holds tabCom, which the grid binding and every import or points handler share.
    ''' </summary>
    Private objDS As DataSet
    ''' <summary>
    ''' View over the imported points list shown in dgvImport. Search filters and the points refresh
    ''' go through it, and it stays Nothing until a list is read from ImpComp.xml or imported.
    ''' </summary>
    Private objDV As DataView
    Private iBIB() As Integer
    ''' <summary>
    ''' Unpacks the chosen points-list archive in the list import.
    ''' </summary>
    Private WithEvents zipImp As New FastZip

    Private Sub frmComp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Competitor screen will be configured here!
        lblTitel.Text &= "   " & My.Settings.strDisc
        ' Drops the last six characters of the stored file name, so a 14-character name shows only
        ' its first 8.
        lblFileName.Text = Microsoft.VisualBasic.Left(My.Settings.strFileName, Len(My.Settings.strFileName) - 6)

        'Storing old Points-Version on screen
        txtPtsVers.Text = My.Settings.strPtsVers

        'Establishing the database-connection
        objConnRAC = getConn(Application.StartupPath & "\SpoRes.accdb")

        'Filling dataset with competitors-tabtable into application
        objDS = getDS("tabCom", "")
        ' CompID is selected so the command builder has the key for the WHERE clause of its UPDATE
        ' and DELETE commands, and so RowUpdated can write the new identity back into it.
        objDA = getDA1("SELECT CompID, txtCode, numBIB, txtLstName, txtFstName, txtSex, datBirthDay, txtClub, txtNat, txtArea, txtCla, numPtsAct, numPtsActPos, numPtsRace, numPtsECDisc, numPtsECDiscPos, numPtsECOA, numPtsECOAPos, numPtsWCSL, numPtsWCSLPos, numPtsSpGrp, txtInf1, txtINf2, txtInf3, txtInf4, txtInf5 FROM tabCom", objConnRAC)
        ' Filling before the BindingSource is built means the grid gets its columns and rows from
        ' the start.
        objDA.Fill(objDS, "tabCom")

        'Bindingsource will be built up now
        objBS = getBS(objDS, "tabCom")

        'Databinding DGV by using the bindingsource
        dgvComp.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
        ' The grid generates its columns from the bound table here, so every Columns(name) lookup
        ' below works only after this assignment.
        dgvComp.DataSource = objBS

        'Disbling display for unwanted columns
        dgvComp.Columns("CompID").Visible = False
        ' Hidden columns stay in the table and are still saved with every Update.
        dgvComp.Columns("numBIB").Visible = False
        dgvComp.Columns("txtSex").Visible = False
        dgvComp.Columns("txtArea").Visible = False
        dgvComp.Columns("txtCla").Visible = False
        dgvComp.Columns("numPtsRace").Visible = False

        ' The header follows the current discipline, so a strDisc of GS reads EC-GS-Points.
        dgvComp.Columns("numPtsECDisc").HeaderText = "EC-" & My.Settings.strDisc & "-Points"
        dgvComp.Columns("numPtsECDisc").Width = 100
        dgvComp.Columns("numPtsECDisc").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvComp.Columns("numPtsECDisc").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' The format rounds to whole numbers with group separators, so 1234.6 shows as 1,235 under
        ' a culture that uses commas.
        dgvComp.Columns("numPtsECDisc").DefaultCellStyle.Format = "#,##0"

        dgvComp.Columns("numPtsECDiscPos").HeaderText = "Pos"
        dgvComp.Columns("numPtsECDiscPos").Width = 50
        dgvComp.Columns("numPtsECDiscPos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvComp.Columns("numPtsECDiscPos").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvComp.Columns("numPtsECDiscPos").DefaultCellStyle.Format = "#,##0"

        dgvComp.Columns("numPtsECOA").HeaderText = "EC-OA-Points"
        dgvComp.Columns("numPtsECOA").Width = 100
        dgvComp.Columns("numPtsECOA").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvComp.Columns("numPtsECOA").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvComp.Columns("numPtsECOA").DefaultCellStyle.Format = "#,##0"

        dgvComp.Columns("numPtsECOAPos").HeaderText = "Pos"
        dgvComp.Columns("numPtsECOAPos").Width = 50
        dgvComp.Columns("numPtsECOAPos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvComp.Columns("numPtsECOAPos").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvComp.Columns("numPtsECOAPos").DefaultCellStyle.Format = "#,##0"

        dgvComp.Columns("numPtsWCSL").HeaderText = "WCSL-" & My.Settings.strDisc & "-Points"
        dgvComp.Columns("numPtsWCSL").Width = 100
        dgvComp.Columns("numPtsWCSL").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvComp.Columns("numPtsWCSL").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvComp.Columns("numPtsWCSL").DefaultCellStyle.Format = "#,##0"

        dgvComp.Columns("numPtsWCSLPos").HeaderText = "WCSL-" & My.Settings.strDisc & "-Rank"
        dgvComp.Columns("numPtsWCSLPos").Width = 100
        dgvComp.Columns("numPtsWCSLPos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvComp.Columns("numPtsWCSLPos").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvComp.Columns("numPtsWCSLPos").DefaultCellStyle.Format = "#,##0"

        dgvComp.Columns("numPtsSpGrp").HeaderText = "SpecialGroup-Points"
        dgvComp.Columns("numPtsSpGrp").Width = 140
        dgvComp.Columns("numPtsSpGrp").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvComp.Columns("numPtsSpGrp").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvComp.Columns("numPtsSpGrp").DefaultCellStyle.Format = "#,##0"

        dgvComp.Columns("txtCode").HeaderText = "FIS-Code"
        dgvComp.Columns("txtCode").Width = 75

        dgvComp.Columns("txtLstName").HeaderText = "Last-Name"

        dgvComp.Columns("txtFstName").HeaderText = "First-Name"

        dgvComp.Columns("datBirthDay").HeaderText = "Birthday"

        dgvComp.Columns("txtClub").HeaderText = "Club"

        dgvComp.Columns("txtNat").HeaderText = "NSA"
        dgvComp.Columns("txtNat").Width = 50
        dgvComp.Columns("txtNat").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvComp.Columns("txtNat").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter


        ' The two-decimal format shows 12.3 as 12.30.
        dgvComp.Columns("numPtsAct").HeaderText = My.Settings.strDisc & "-Points"
        dgvComp.Columns("numPtsAct").Width = 75
        dgvComp.Columns("numPtsAct").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvComp.Columns("numPtsAct").DefaultCellStyle.Format = "#,##0.00"

        dgvComp.Columns("numPtsActPos").HeaderText = "Pos"
        dgvComp.Columns("numPtsActPos").Width = 50
        dgvComp.Columns("numPtsActPos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvComp.Columns("numPtsActPos").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        dgvComp.Columns("numPtsActPos").DefaultCellStyle.Format = "#,##0"

        dgvComp.Columns("txtInf1").HeaderText = "Info 1"
        dgvComp.Columns("txtInf1").Width = 75

        dgvComp.Columns("txtInf2").HeaderText = "Info 2"
        dgvComp.Columns("txtInf2").Width = 75

        dgvComp.Columns("txtInf3").HeaderText = "Info 3"
        dgvComp.Columns("txtInf3").Width = 75

        dgvComp.Columns("txtInf4").HeaderText = "Info 4"
        dgvComp.Columns("txtInf4").Width = 75

        dgvComp.Columns("txtInf5").HeaderText = "Info 5"
        dgvComp.Columns("txtInf5").Width = 75

        'Definig the alterating rowstyle
        dgvComp.AlternatingRowsDefaultCellStyle.BackColor = Color.LightBlue

        'Closing the DB-connection
        objConnRAC.Close()

        'Displaying the Import.listview (imported competitors) if the import file exists
        If IO.File.Exists(Application.StartupPath & "\Data\ImpComp.xml") = True Then
            ' The table must carry the name Import because ReadXml with an embedded schema looks
            ' for the table of that name, and the import writes the file from a table named the
            ' same.
            Dim tabDGV As New DataTable("Import")
            ' The file was written with its schema, so Birthday comes back as a date and Points
            ' and Position come back as doubles.
            tabDGV.ReadXml(Application.StartupPath & "\Data\ImpComp.xml")

            objDV = New DataView(tabDGV)
            dgvImport.DataSource = objDV

            ' Indexes follow the column order the import creates: 0 is FIS-Code, 5 Nation, 6
            ' Points and 7 Position.
            dgvImport.Columns(0).Width = 75
            dgvImport.Columns(5).Width = 75

            dgvImport.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvImport.Columns(6).DefaultCellStyle.Format = "#,##0.00"

            dgvImport.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' The green background signals that a points list is loaded and ready for copying.
            txtPtsVers.BackColor = Color.Lime
        End If

        'Definitions for DA
        Dim mCmd As OleDbCommandBuilder
        ' The builder derives INSERT, UPDATE and DELETE statements from the adapter's SELECT.
        ' Fetching them here fixes them on the adapter before any Update runs.
        mCmd = New OleDbCommandBuilder(objDA)
        ' This setting only affects later Fill calls, since the Fill above has already run.
        objDA.MissingSchemaAction = MissingSchemaAction.AddWithKey
        objDA.UpdateCommand = mCmd.GetUpdateCommand
        objDA.InsertCommand = mCmd.GetInsertCommand
        objDA.DeleteCommand = mCmd.GetDeleteCommand
        ' Without this handler, rows inserted through this adapter would keep no CompID, and a
        ' later update or delete of them in this session could not find them.
        AddHandler objDA.RowUpdated, AddressOf objDA_RowUpdated
    End Sub

    ''' <summary>
    ''' An inserted row takes the CompID the database gave it, so that its later updates and deletes
    ''' in this screen find it.
    ''' </summary>
    Private Sub objDA_RowUpdated(ByVal sender As Object, ByVal e As Common.RowUpdatedEventArgs)
        ' A Status of Continue means the INSERT succeeded. Failed or skipped rows are left as they
        ' are.
        If e.StatementType = StatementType.Insert AndAlso e.Status = UpdateStatus.Continue Then
            ' @@IDENTITY returns the last autonumber created on that connection, so it must run on
            ' the command's own connection while that connection is still open during the update.
            e.Row("CompID") = New OleDbCommand("SELECT @@IDENTITY", e.Command.Connection).ExecuteScalar()
        End If
    End Sub

    Private Sub frmComp_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        'Saving all changes made in the dataset
        ' A new row that the grid holds open but nobody typed into is dropped, not saved blank.
        If Not dgvComp.IsCurrentRowDirty Then objBS.CancelEdit()
        ' EndEdit commits the grid's pending cell edits into the DataRow, so Update sees them.
        objBS.EndEdit()
        Dim Ds As DataSet = objBS.DataSource
        ' Select without arguments returns only current rows. Rows already marked deleted are not
        ' in this array, so deletions are sent by the Delete-key handler rather than here.
        Dim Dr() As DataRow = Ds.Tables("tabCom").Select
        ' Update returns the number of rows it wrote, and that number is shown in the main form's
        ' status bar.
        Dim intSaved As Integer = objDA.Update(Dr)

        'Saving the update datatable into the corresponding xml-file
        Dim dtbCom As DataTable = Ds.Tables("tabCom")
        ' Writing with the schema keeps column types, so a later ReadXml restores dates and
        ' numbers rather than plain text.
        dtbCom.WriteXml(Application.StartupPath & "\Data\Competitors.xml", XmlWriteMode.WriteSchema)

        'Refreshing the contol-variable to Me.CLose
        My.Settings.blnRaceSaved = False

        ' The status goes to the main form's default instance, which is therefore expected to be
        ' open.
        frmMain.lblStatusInfo.Text = intSaved & " Dataset(s) saved!"

    End Sub

    Private Sub frmComp_Activated(sender As Object, e As EventArgs) Handles Me.Activated
    End Sub

    Private Sub dgvComp_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvComp.ColumnHeaderMouseClick
        'Not (yet) in use
    End Sub

    Private Sub dgvComp_ColumnHeaderMouseClick_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        'Not (yet) in use
    End Sub


    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        'Filter available competitor list by button
        Try
            ' The search-kind box must hold a column name of the import view, such as Last-Name;
            ' the brackets are needed because of the hyphen. Without a wildcard such as * the LIKE
            ' matches only the whole value, so Sm* finds names starting with Sm. A bad column
            ' name, a quote in the text or a missing list makes this throw, and the empty Catch
            ' keeps the previous filter.
            objDV.RowFilter = "[" & cboSearchKind.Text & "] LIKE '" & txtSearch.Text & "'"
            ' Moving focus to the copy button lets the next Enter copy the rows the filter shows.
            btnImp.Select()

        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Copies each selected import row into tabCom unless its code already appears in dgvComp's
    ''' txtCode column. Each new row is saved at once, so RowUpdated gives it its CompID before the
    ''' next one is added.
    ''' </summary>
    Private Sub btnImp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImp.Click
        'Copy selected rows into competitor database
        Dim dtbCom As DataTable = objDS.Tables("tabCom")
        Dim dgvRowCol As DataGridViewRow
        Dim drwCom As DataRow
        Dim intImp As Integer = 0

        For Each dgvRowCol In dgvImport.SelectedRows
            If clsGeneral.SearchGridValue(dgvComp, "txtCode", CStr(dgvRowCol.Cells("FIS-Code").Value)) = False Then
                drwCom = dtbCom.NewRow
                drwCom("txtCode") = dgvRowCol.Cells("FIS-Code").Value
                drwCom("txtLstName") = dgvRowCol.Cells("Last-Name").Value
                drwCom("txtFstName") = dgvRowCol.Cells("First-Name").Value
                ' CDate raises an error if the list row has no birthday, and that ends the loop
                ' with rows already copied kept.
                drwCom("datBirthDay") = CDate(dgvRowCol.Cells("Birthday").Value)
                drwCom("txtClub") = dgvRowCol.Cells("Club").Value
                drwCom("txtNat") = dgvRowCol.Cells("Nation").Value
                drwCom("numPtsAct") = dgvRowCol.Cells("Points").Value
                drwCom("numPtsActPos") = dgvRowCol.Cells("Position").Value

                dtbCom.Rows.Add(drwCom)
                ' Update writes every pending change of tabCom, not only the row just added.
                objDA.Update(objDS, "tabCom")
                intImp += 1
            End If
            ' The counter refreshes once per selected row, skipped duplicates included, so it
            ' shows the running number of copies.
            txtImp.Text = intImp
        Next

        txtSearch.Text = txtSearch.Text
        txtSearch.Select()

        ' The minus one leaves out the empty new-row line that the grid shows when users may add
        ' rows.
        txtNumComp.Text = dgvComp.RowCount - 1
    End Sub

    Private Sub dgvImport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgvImport.Click
        'Number of selected rows will be displayed
        txtSel.Text = dgvImport.SelectedRows.Count
        ' Clearing the copy counter marks that it belongs to the earlier selection.
        txtImp.Text = ""
    End Sub

    ''' <summary>
    ''' Runs on every key press in the grid. The edit commit below happens for all keys, and only
    ''' Delete removes rows.
    ''' </summary>
    Private Sub dgvComp_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgvComp.KeyDown
        'Removing the selected row
        Dim ds As DataSet = objBS.DataSource
        ' As on closing, an untouched new row is dropped before EndEdit, so it is not committed as
        ' a blank competitor.
        If Not dgvComp.IsCurrentRowDirty Then objBS.CancelEdit()
        objBS.EndEdit()

        'Dataview will be deleted
        Dim intCompID As Long = 0
        Dim dgvrRec As DataGridViewRow
        Dim dgvc As DataGridViewImageCell

        If e.KeyCode = Keys.Delete Then
            Try

                If dgvComp.SelectedRows.Count > 0 Then

                    For Each dgvrRec In dgvComp.SelectedRows
                        ' Removing the bound row from the binding source deletes the underlying DataRow, which the
                        ' Update below sends as a DELETE.
                        objBS.Remove(dgvrRec.DataBoundItem)
                    Next

                End If


                ' The returned count covers every pending change written to tabCom, so any unsaved
                ' edits are counted along with the deletions.
                frmMain.lblStatusInfo.Text = objDA.Update(ds.Tables("tabCom")) & " Dataset(s) deleted"

                ' Update already accepts the rows it wrote. This also marks any remaining changes
                ' as accepted, so they are not sent again later.
                ds.Tables("tabCom").AcceptChanges()


            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If 'Delete

        ' Puts a flag image into each row's NatIMG cell from the FLAGS folder, named by the row's
        ' Nation value. When either the cell or the image file is missing, the empty Catch leaves
        ' that row unchanged.
        For Each dgvrRec In dgvComp.Rows
            Try
                dgvc = CType(dgvrRec.Cells("NatIMG"), DataGridViewImageCell)
                dgvc.Value = Image.FromFile(Application.StartupPath & "\FLAGS\" & dgvrRec.Cells("Nation").Value & ".gif")
            Catch

            End Try

        Next

    End Sub

    Private Sub dgvComp_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles dgvComp.Paint
        ' Recounts on every repaint, so the number follows additions, deletions and filters
        ' without explicit updates.
        txtNumComp.Text = dgvComp.RowCount - 1
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtSearch.KeyDown
        'Filter datagrid with pressed enter-key
        If e.KeyData = Keys.Enter Then
            ' Suppressing the key stops the text box from handling Enter itself.
            e.SuppressKeyPress = True

            Try
                objDV.RowFilter = "[" & cboSearchKind.Text & "] LIKE '" & txtSearch.Text & "'"
                btnImp.Select()

            Catch

            End Try

            ' Focus moves to the copy button even when the filter failed.
            btnImp.Select()
        End If
    End Sub

    ''' <summary>
    ''' Unpacks the points-list archive, moves its competitor, points and discipline CSV files to
    ''' fixed names and joins them into the import table. It then stores the discipline's
    ''' calculation values in the settings and saves the list to ImpComp.xml for later sessions.
    ''' </summary>
    Private Sub mnuImpFisPointList_Click(sender As Object, e As EventArgs) Handles mnuImpFisPointList.Click
        'Getting the choosen discipline and gender
        Dim objOFD As New OpenFileDialog
        Dim strDisc As String = My.Settings.strDisc
        Dim strGender As String = My.Settings.strGender
        Dim strPtsListMonth As String = ""
        Dim drCom, drImp As DataRow


        ' Both settings are needed because the points join below filters by discipline and gender.
        If strDisc = "" Or strGender = "" Then
            MessageBox.Show("There Is no discipline And/Or gender selected!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If


        With objOFD
            .Title = "Select a FIS-Point Full-List:"
            .InitialDirectory = My.Settings.strImpPath
            .DefaultExt = "*.zip"

            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Dim strZIPPath As String = IO.Path.GetDirectoryName(.FileName)
                Dim strZIPFile As String = IO.Path.GetFileName(.FileName)
                ' Cutting four characters removes the .zip extension, and the rest names the
                ' extraction folder.
                Dim strImpDir As String = Microsoft.VisualBasic.Left(strZIPFile, Len(strZIPFile) - 4)

                'Checking if choosen zip-file is a FIS-Point-Full-List
                If Len(strZIPFile) = 12 Then
                    strPtsListMonth = Microsoft.VisualBasic.Left(strZIPFile, 2) & Mid(strZIPFile, 5, 3)
                ElseIf Len(strZIPFile) = 13 Then
                    strPtsListMonth = Microsoft.VisualBasic.Left(strZIPFile, 2) & Mid(strZIPFile, 5, 4)
                Else
                    MessageBox.Show("This Is Not a correct FIS-Point-Full-List-File!" & vbCrLf & "Import aborted!", Application.ProductName)
                    Exit Sub
                End If

                'Unzipping the selected FIS-ZIP-File

                Cursor.Current = Cursors.WaitCursor
                ' The folder is remembered, so the next dialog of any import opens in it.
                My.Settings.strImpPath = strZIPPath
                zipImp.ExtractZip(strZIPPath & "\" & strZIPFile, Application.StartupPath & "\Import\" & strImpDir, "")


                'Chaning needed filenames by renaming
                If System.IO.File.Exists(Application.StartupPath & "\Import\COM.csv") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Import\COM.csv")
                End If
                System.IO.File.Move(Application.StartupPath & "\Import\" & strImpDir & "\" & strPtsListMonth & "com.csv", Application.StartupPath & "\Import\COM.csv")

                If System.IO.File.Exists(Application.StartupPath & "\Import\PTS.csv") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Import\PTS.csv")
                End If
                System.IO.File.Move(Application.StartupPath & "\Import\" & strImpDir & "\" & strPtsListMonth & "pts.csv", Application.StartupPath & "\Import\PTS.csv")

                If System.IO.File.Exists(Application.StartupPath & "\Import\DIS.csv") = True Then
                    System.IO.File.Delete(Application.StartupPath & "\Import\DIS.csv")
                End If
                System.IO.File.Move(Application.StartupPath & "\Import\" & strImpDir & "\" & strPtsListMonth & "dis.csv", Application.StartupPath & "\Import\DIS.csv")


                'Import of the needed CSV-Files into and exporting to the ListView 
                Dim strImpPath As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Application.StartupPath & "\Import;Extended Properties='text;HDR=Yes;FMT=TabDelimited';"
                Dim ConnImp As OleDbConnection = New OleDbConnection(strImpPath)
                Dim tabImp As New DataTable
                Dim tabDGV As New DataTable("Import")


                Try
                    ConnImp.Open()

                    'Bulding and filling datatable
                    drImp = tabDGV.NewRow

                    ' The LEFT JOIN keeps competitors that have no points row for this discipline.
                    ' Their points columns are then null, which the loop turns into 9999.99.
                    ' Single quotes in the settings are doubled to keep the SQL literals intact.
                    Dim strSQL As String = "SELECT * FROM COM.csv AS COM LEFT JOIN (SELECT * FROM PTS.csv WHERE Disciplinecode = '" & strDisc.Replace("'", "''") & "') AS PTS ON COM.Competitorid = PTS.Competitorid WHERE Gender = '" & My.Settings.strGender.Replace("'", "''") & "'"
                    tabImp = getDatas(strSQL, ConnImp)
                    tabImp.TableName = "ImpComp"

                    ' This column order fixes the indexes that Load and the points refresh use:
                    ' Points is 6 and Position is 7.
                    With tabDGV.Columns
                        .Add("FIS-Code", GetType(String))
                        .Add("Last-Name", GetType(String))
                        .Add("First-Name", GetType(String))
                        .Add("Birthday", GetType(DateTime))
                        .Add("Club", GetType(String))
                        .Add("Nation", GetType(String))
                        .Add("Points", GetType(Double))
                        .Add("Position", GetType(Double))
                    End With

                    For Each drImp In tabImp.Rows
                        drCom = tabDGV.NewRow

                        drCom("FIS-Code") = drImp("Fiscode")
                        drCom("Last-Name") = drImp("Lastname")
                        drCom("First-Name") = drImp("Firstname")
                        drCom("Birthday") = drImp("Birthdate")
                        drCom("Club") = drImp("Skiclub")
                        drCom("Nation") = drImp("Nationcode")
                        If IsDBNull(drImp("Fispoints")) Then
                            drCom("Points") = 9999.99
                        Else
                            ' Val reads the leading number with a period as decimal point
                            ' regardless of culture, so 45.20 becomes 45.2 and text without a
                            ' number becomes 0.
                            drCom("Points") = CDbl(Val(drImp("Fispoints")))
                        End If
                        ' Position is copied unchanged, so a competitor without points keeps a
                        ' null position.
                        drCom("Position") = drImp("Position")

                        tabDGV.Rows.Add(drCom)
                    Next

                    ConnImp.Close()

                    ' Replacing objDV switches both the search and the points refresh over to the
                    ' new list.
                    objDV = New DataView(tabDGV)
                    dgvImport.DataSource = objDV

                    dgvImport.Columns(0).Width = 75
                    dgvImport.Columns(5).Width = 75

                    dgvImport.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    dgvImport.Columns(6).DefaultCellStyle.Format = "#,##0.00"

                    dgvImport.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


                    'Loading the datatable from the CSV-imported disciplines
                    strSQL = "SELECT * FROM DIS.csv AS DIS"

                    Dim tabDis As DataTable = getDatas(strSQL, ConnImp)
                    Dim dvDis As New DataView(tabDis)

                    ' The discipline table is expected to hold one row for this discipline and
                    ' gender, and only the first match is read.
                    dvDis.RowFilter = "Disciplinecode = '" & strDisc & "' AND Gender = '" & strGender & "'"

                    ' If no row matches, dvDis(0) throws and the Catch shows the message. The grid
                    ' is already filled by then, but the settings, the folder cleanup and
                    ' ImpComp.xml are skipped.
                    My.Settings.dblFValue = dvDis(0).Item("Fvalue")
                    ' The adder column is chosen by race level, so an intRaceLevel of 2 reads
                    ' Adder2.
                    My.Settings.dblAdder = dvDis(0).Item("Adder" & CStr(My.Settings.intRaceLevel))
                    My.Settings.dblZValue = dvDis(0).Item("Zvalue")
                    My.Settings.dblPtsMax = dvDis(0).Item("Maxpoints")

                    'Deleting unwanted files and folder
                    System.IO.Directory.Delete(Application.StartupPath & "\Import\" & strImpDir, True)

                    'Saving datatable to XML
                    tabDGV.WriteXml(Application.StartupPath & "\Data\ImpComp.xml", XmlWriteMode.WriteSchema)


                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try

                'Displaying the version of the imported list
                If Len(strPtsListMonth) = 6 Then
                    txtPtsVers.Text = Mid(strPtsListMonth, 3, 2) & " / 20" & Microsoft.VisualBasic.Right(strPtsListMonth, 2)
                ElseIf Len(strPtsListMonth) = 5 Then
                    txtPtsVers.Text = "0" & Mid(strPtsListMonth, 3, 1) & " / 20" & Microsoft.VisualBasic.Right(strPtsListMonth, 2)
                End If
                lblPtsVers.Text = "Current imported FIS-List"

                My.Settings.strPtsVers = txtPtsVers.Text

                'Setting the actual number of selected rows to "0"
                txtSel.Text = dgvImport.SelectedRows.Count
                txtImp.Text = ""
                txtPtsVers.BackColor = Color.Lime

                Cursor.Current = Cursors.Default
            Else
                MessageBox.Show("Import aborted!", Application.ProductName)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Adds the competitors of an Excel entry list, taking their data from the saved points list
    ''' rather than from the sheet. Codes that are already in dgvComp or missing from the list are
    ''' skipped.
    ''' </summary>
    Private Sub mnuFISEcCompetitors_Click(sender As Object, e As EventArgs) Handles mnuFISEcCompetitors.Click
        'Importing selected Excelfile by using dataview fo importing record
        If IO.File.Exists(Application.StartupPath & "\Data\ImpComp.xml") = False Then
            MessageBox.Show("There is no FIS-Point-List imported!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim objOFD As New OpenFileDialog
        Dim dtbComp As DataTable = objDS.Tables("tabCom")
        Dim drwCom As DataRow
        Dim dvImp As DataView
        Dim intCompAmount As Integer = 0

        With objOFD
            .Title = "Select a EC-AL-Entry-List:"
            .InitialDirectory = My.Settings.strImpPath
            .DefaultExt = "*.xls"

            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Dim strImpPath As String = IO.Path.GetDirectoryName(.FileName)

                Cursor.Current = Cursors.WaitCursor
                My.Settings.strImpPath = strImpPath

                Dim dtbDGV As New DataTable("Import")
                dtbDGV.ReadXml(Application.StartupPath & "\Data\ImpComp.xml")
                dvImp = New DataView(dtbDGV)

                ' The empty sheet argument has no effect, because the reader always takes the
                ' first sheet the provider reports.
                Dim dtbRaceCom As DataTable = xls2Datatable(.FileName, "")

                For Each dtwEntry As DataRow In dtbRaceCom.Rows
                    If clsGeneral.SearchGridValue(dgvComp, "txtCode", CStr(dtwEntry.Item("Fiscode"))) = False Then

                        ' The code is inserted without quotes, and the brackets are needed because
                        ' the column name contains a hyphen.
                        dvImp.RowFilter = "[FIS-Code] = " & dtwEntry.Item("Fiscode")
                        If dvImp.Count <> 0 Then
                            'Datatable into variable-strings will be loaded
                            drwCom = dtbComp.NewRow


                            'variable-strings into componentsfields will be copied
                            drwCom("txtCode") = dvImp(0).Item("FIS-Code")
                            drwCom("txtLstName") = dvImp(0).Item("Last-Name")
                            drwCom("txtFstName") = dvImp(0).Item("First-Name")
                            drwCom("datBirthDay") = CDate(dvImp(0).Item("Birthday"))
                            drwCom("txtClub") = dvImp(0).Item("Club")
                            drwCom("txtNat") = dvImp(0).Item("Nation")
                            ' Unlike the grid copy, the list position is not taken over here.
                            drwCom("numPtsAct") = dvImp(0).Item("Points")

                            dtbComp.Rows.Add(drwCom)
                            ' Saving each row right after adding it lets RowUpdated fill in its
                            ' CompID.
                            objDA.Update(objDS, "tabCom")
                            intCompAmount += 1
                        End If
                    End If

                    txtImp.Text = intCompAmount
                Next

            Else
                MessageBox.Show("Import aborted!", Application.ProductName)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Overwrites each competitor's discipline points and position with values from an Excel
    ''' standings sheet, matched on FIScode. The source columns are named after the discipline, so a
    ''' strDisc of GS reads GSpoints_value and GSpos. Competitors without a match keep their old
    ''' values.
    ''' </summary>
    Private Sub mnuImpFISEcPoints_Click(sender As Object, e As EventArgs) Handles mnuImpFISEcPoints.Click
        'Importing selected Excelfile by using dataview fo importing record
        Dim objOFD As New OpenFileDialog
        Dim objDTB As DataTable = objDS.Tables("tabCom")
        Dim drwCom As DataRow

        ' The wait cursor is set before the dialog as well as after it, and it is reset on both
        ' paths below.
        Cursor.Current = Cursors.WaitCursor

        With objOFD
            .Title = "Select a FIS-Standing-...-ECSL-List:"
            .InitialDirectory = My.Settings.strImpPath
            .DefaultExt = "*.xlsx"

            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor
                Dim strImpPath As String = IO.Path.GetDirectoryName(.FileName)
                My.Settings.strImpPath = strImpPath

                Dim dtbPtsImp As DataTable = xls2Datatable(.FileName, "")
                Dim dvRaceCom As New DataView(dtbPtsImp)


                For Each drwCom In objDTB.Rows
                    dvRaceCom.RowFilter = "[FIScode] = " & drwCom.Item("txtCode")
                    If dvRaceCom.Count <> 0 Then
                        ' BeginEdit and EndEdit apply both column changes to the row together.
                        drwCom.BeginEdit()
                        drwCom.Item("numPtsEcDisc") = dvRaceCom(0).Item(My.Settings.strDisc & "points_value")
                        drwCom.Item("numPtsECDiscPos") = dvRaceCom(0).Item(My.Settings.strDisc & "pos")
                        drwCom.EndEdit()
                        ' Each matched row triggers a full Update of tabCom, which writes every
                        ' pending change up to this point.
                        objDA.Update(objDS, "tabCom")
                    End If
                Next

                Cursor.Current = Cursors.Default
            Else
                Cursor.Current = Cursors.Default
                MessageBox.Show("Import aborted!", Application.ProductName)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same matching as the discipline standings import, but reads the fixed ALLpoints_value and
    ''' ALLpos columns into the overall points and position.
    ''' </summary>
    Private Sub mnuImpFISEcOaPoints_Click(sender As Object, e As EventArgs) Handles mnuImpFISEcOaPoints.Click
        'Importing selected Excelfile by using dataview fo importing record
        Dim objOFD As New OpenFileDialog
        Dim objDTB As DataTable = objDS.Tables("tabCom")
        Dim drwCom As DataRow


        With objOFD
            .Title = "Select a FIS-Standing-...-EC-List:"
            .InitialDirectory = My.Settings.strImpPath
            .DefaultExt = "*.xlsx"

            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor
                Dim strImpPath As String = IO.Path.GetDirectoryName(.FileName)
                My.Settings.strImpPath = strImpPath

                Dim dtbPtsImp As DataTable = xls2Datatable(.FileName, "")
                Dim dvRaceCom As New DataView(dtbPtsImp)

                For Each drwCom In objDTB.Rows
                    dvRaceCom.RowFilter = "[FIScode] = " & drwCom.Item("txtCode")
                    If dvRaceCom.Count <> 0 Then
                        drwCom.BeginEdit()
                        drwCom.Item("numPtsECOA") = dvRaceCom(0).Item("ALLpoints_value")
                        drwCom.Item("numPtsECOAPos") = dvRaceCom(0).Item("ALLpos")
                        drwCom.EndEdit()
                        objDA.Update(objDS, "tabCom")
                    End If
                Next
            Else
                MessageBox.Show("Import aborted!", Application.ProductName)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same matching as the discipline standings import, with the values written to the WCSL points
    ''' and rank columns.
    ''' </summary>
    Private Sub mnuImpFISWcslRnk_Click(sender As Object, e As EventArgs) Handles mnuImpFISWcslRnk.Click
        'Importing selected Excelfile by using dataview fo importing record
        Dim objOFD As New OpenFileDialog
        Dim objDTB As DataTable = objDS.Tables("tabCom")
        Dim drwCom As DataRow


        With objOFD
            .Title = "Select a FIS-Standing-...-WCSL-List:"
            .InitialDirectory = My.Settings.strImpPath
            .DefaultExt = "*.xlsx"

            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Cursor.Current = Cursors.WaitCursor
                Dim strImpPath As String = IO.Path.GetDirectoryName(.FileName)
                My.Settings.strImpPath = strImpPath

                Dim dtbPtsImp As DataTable = xls2Datatable(.FileName, "")
                Dim dvRaceCom As New DataView(dtbPtsImp)


                For Each drwCom In objDTB.Rows
                    dvRaceCom.RowFilter = "[FIScode] = " & drwCom.Item("txtCode")
                    If dvRaceCom.Count <> 0 Then
                        drwCom.BeginEdit()
                        drwCom.Item("numPtsWCSL") = dvRaceCom(0).Item(My.Settings.strDisc & "points_value")
                        drwCom.Item("numPtsWCSLPos") = dvRaceCom(0).Item(My.Settings.strDisc & "pos")
                        drwCom.EndEdit()
                        objDA.Update(objDS, "tabCom")
                    End If
                Next

            Else
                MessageBox.Show("Import aborted!", Application.ProductName)
            End If
        End With
    End Sub

    Private Sub mnuFormatLstUpper_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFormatLstUpper.Click
        ' Cell 3 is txtLstName by its position in the SELECT. Hidden columns count toward the
        ' index, so changing the column list shifts it. Empty cells throw on conversion and are
        ' skipped by the empty Catch.
        For Each dgvRow As DataGridViewRow In dgvComp.Rows
            Try
                dgvRow.Cells(3).Value = UCase(dgvRow.Cells(3).Value)
            Catch

            End Try
        Next
    End Sub

    Private Sub mnuFormatLstNormal_Click(sender As Object, e As EventArgs) Handles mnuFormatLstNormal.Click
        For Each dgvRow As DataGridViewRow In dgvComp.Rows
            Try
                ' ProperCase capitalises the first letter of each word and lowercases the rest, so
                ' VAN DER BERG becomes Van Der Berg.
                dgvRow.Cells(3).Value = StrConv(dgvRow.Cells(3).Value, VbStrConv.ProperCase)
            Catch

            End Try
        Next
    End Sub

    Private Sub mnuFormatFstUpper_Click(sender As Object, e As EventArgs) Handles mnuFormatFstUpper.Click
        ' Cell 4 is txtFstName by its position in the SELECT. The changes reach the database at
        ' the next Update, for example when the form closes.
        For Each dgvRow As DataGridViewRow In dgvComp.Rows
            Try
                dgvRow.Cells(4).Value = UCase(dgvRow.Cells(4).Value)
            Catch

            End Try
        Next
    End Sub

    Private Sub mnuFormatFstNormal_Click(sender As Object, e As EventArgs) Handles mnuFormatFstNormal.Click
        For Each dgvRow As DataGridViewRow In dgvComp.Rows
            Try
                dgvRow.Cells(4).Value = StrConv(dgvRow.Cells(4).Value, VbStrConv.ProperCase)
            Catch

            End Try
        Next
    End Sub

    ''' <summary>
    ''' Replaces every competitor's current points and position with values looked up in the loaded
    ''' list by FIS-Code. The changes stay in the DataSet until the next Update.
    ''' </summary>
    Private Sub mnuPtsUpdate_Click(sender As Object, e As EventArgs) Handles mnuPtsUpdate.Click
        'Updating all points in the actual competitornames-datatable
        Dim dtbComp As DataTable = objDS.Tables("tabCom")
        Dim drwComp As DataRow

        ' An import grid without columns means no list was loaded from the XML file or imported in
        ' this session.
        If dgvImport.Columns.Count = 0 Then
            MessageBox.Show("There is no FIS-List imported!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            For Each drwComp In dtbComp.Rows
                Try
                    drwComp.Item("numPtsAct") = System.DBNull.Value
                Catch

                End Try
            Next
            ' Repaints the form, so the grid shows the cleared points before the lookup loop
            ' starts.
            Refresh()

            For Each drwComp In dtbComp.Rows
                Try
                    ' A code not in the list makes objDV(0) throw, and the Catch stores the
                    ' points 9999.99. The filter is reset only on success, so after the loop the
                    ' import grid may stay filtered to the last missing code.
                    objDV.RowFilter = "[FIS-Code] = " & drwComp.Item("txtCode")
                    ' Items 6 and 7 are the Points and Position columns in the order the import
                    ' creates them.
                    drwComp.Item("numPtsAct") = objDV(0).Item(6)
                    drwComp.Item("numPtsActPos") = objDV(0).Item(7)
                    objDV.RowFilter = ""
                Catch
                    ' A competitor missing from the list keeps its previous position; only the
                    ' points are replaced.
                    drwComp.Item("numPtsAct") = 9999.99
                End Try
            Next
        End If
    End Sub

    Private Sub numPtsDelete_Click(sender As Object, e As EventArgs) Handles numPtsDelete.Click
        ' Clears every ranking and points column and the first and fifth info fields of all
        ' competitors. Info 2 to 4 stay as they are, and nothing is saved until the next Update.
        Dim dtbComp As DataTable = objDS.Tables("tabCom")
        Dim drwComp As DataRow

        For Each drwComp In dtbComp.Rows
            Try
                drwComp.Item("numPtsAct") = System.DBNull.Value
                drwComp.Item("numPtsActPos") = System.DBNull.Value
                drwComp.Item("numPtsECDisc") = System.DBNull.Value
                drwComp.Item("numPtsECDiscPos") = System.DBNull.Value
                drwComp.Item("numPtsWCSL") = System.DBNull.Value
                drwComp.Item("numPtsWCSLPos") = System.DBNull.Value
                drwComp.Item("numPtsECOA") = System.DBNull.Value
                drwComp.Item("numPtsECOAPos") = System.DBNull.Value
                drwComp.Item("numPtsSpGrp") = System.DBNull.Value
                drwComp.Item("txtInf1") = ""
                drwComp.Item("txtInf5") = ""
            Catch

            End Try
        Next
        Refresh()
    End Sub

    Private Sub mnuEdit_Click(sender As Object, e As EventArgs) Handles mnuEdit.Click
        'Setting the edit-mode ON or OFF
        If mnuEdit.Text = "Edit OFF" Then
            dgvComp.Enabled = True
            mnuEdit.Text = "Edit ON"
            mnuEdit.BackColor = Color.DarkGreen
            mnuEdit.ForeColor = Color.White
        Else
            dgvComp.Enabled = False
            mnuEdit.Text = "Edit OFF"
            mnuEdit.BackColor = Color.White
            mnuEdit.ForeColor = Color.Navy
        End If
    End Sub

    ''' <summary>
    ''' Reads the first worksheet of an Excel file into a new DataTable with typed columns. It
    ''' returns Nothing if the file is missing. The sheet-name parameter is not used.
    ''' </summary>
    Public Function xls2Datatable(ByVal Dateiname As String, ByVal Blattname As String) As DataTable
        ' Würde es für einen Dataset geschrieben, könnte man aus jedem Blatt eine eigene Tabelle machen.
        ' So greifen wir halt mit Gewalt das 1. Blatt auf und machen daraus unsere Datatable

        If Not IO.File.Exists(Dateiname) Then Return Nothing ' Die existiert nicht
        Dim dtiDatei As New IO.FileInfo(Dateiname)

        ' Funktionswerte initialisieren
        Dim dtbBlatt As New DataTable

        ' Verbindung aufbauen
        Dim strConnString As String
        Dim ConnXls As New OleDbConnection

        ' Verbindungsstring 
        If Dateiname.Contains(".xlsx") Then
            strConnString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & Dateiname &
         ";Extended Properties=""Excel 12.0 Xml;HDR=YES"";"  '".xlsx"
        Else
            ' IMEX=1 makes the driver read columns with mixed content as text, and HDR=Yes takes
            ' the first sheet row as column names.
            strConnString = "Provider=Microsoft.Jet.OLEDB.4.0;" _
        & "Data Source=" & Dateiname & _
        ";Extended Properties=""Excel 8.0;HDR=Yes;IMEX=1"";" '".xls"
        End If

        With ConnXls
            .ConnectionString = strConnString
            .Open()

            ' jetzt wird's ein bisschen kitzelig:
            ' Wir holen uns Informationen über die Struktur unseres Excel-Arbeitsblattes
            ' und übergeben diese an unsere Datatable, unserem Funktionswert.
            ' Dazu lassen wir uns die Struktur von dem ersten Blatt zeigen.
            ' Wir gehen davon aus, dass die genutzten Spaltenüberschriften enthält,die dann den Spaltennamen in der DT entsprechen.

            ' Wenn wir mehrere Tabellen haben (Arbeitsblatt-Kopien) wählen wir das gewünschte aus.
            ' Gibt es nur eine, nehmen wir einfach die erste:

            Dim dtbBlattVerzeichnis As DataTable = .GetOleDbSchemaTable(OleDbSchemaGuid.Tables, Nothing)
            ' The first table the provider lists is used as the sheet, so a workbook with several
            ' sheets may not yield the expected one.
            Dim strBlattName As String = dtbBlattVerzeichnis.Rows(0)("TABLE_NAME")

            ' Jetzt fragen wir unser Excel nach der Struktur: (Genial, diese .Net-Dinger!)
            Dim cmdSQL As New OleDbCommand("SELECT * FROM [" & strBlattName & "]", ConnXls)

            ' Schemafilter (nur die Metadaten) setzen wir als Parameter:
            Dim drZiel As OleDbDataReader = cmdSQL.ExecuteReader(CommandBehavior.KeyInfo Or CommandBehavior.CloseConnection)

            ' Struktur in Spaltendefinitionen überführen:
            Dim dtbMeta As DataTable = drZiel.GetSchemaTable
            ' The schema table has one row per result column in result order, so index i describes
            ' column i of the reader.
            Dim dtcSpalten(dtbMeta.Rows.Count - 1) As DataColumn
            Dim dtcSpalte As DataColumn
            For rwnZiel As Integer = 0 To dtcSpalten.GetUpperBound(0)
                dtcSpalte = New DataColumn
                With dtcSpalte
                    .AllowDBNull = CBool(dtbMeta.Rows(rwnZiel).Item("AllowDBNull"))
                    .AutoIncrement = CBool(dtbMeta.Rows(rwnZiel).Item("IsAutoIncrement"))
                    .ColumnName = CType(dtbMeta.Rows(rwnZiel).Item("ColumnName"), String)
                    .DataType = CType(dtbMeta.Rows(rwnZiel).Item("DataType"), System.Type)
                    If .DataType Is GetType(String) Then
                        ' String columns get the reported size as MaxLength, and a longer value
                        ' would raise an error when copied.
                        .MaxLength = CInt(dtbMeta.Rows(rwnZiel).Item("ColumnSize"))
                    End If
                    .ReadOnly = CBool(dtbMeta.Rows(rwnZiel).Item("IsReadOnly"))
                    ' Columns reported as unique reject duplicate values when rows are added
                    ' below.
                    .Unique = CBool(dtbMeta.Rows(rwnZiel).Item("IsUnique"))
                End With
                dtcSpalten(rwnZiel) = dtcSpalte
            Next

            ' Zielspalten an die Zieltabelle weitergeben.
            Dim dtbZiel As New DataTable ' Unsere Funktionstabelle
            dtbZiel.Columns.AddRange(dtcSpalten)

            ' Zieldatensätze erzeugen:
            Dim drwZiel2 As DataRow
            While drZiel.Read
                drwZiel2 = dtbZiel.NewRow
                ' Inhalte Spaltenweise übertragen
                For rwnZiel As Integer = 0 To dtcSpalten.GetUpperBound(0)
                    ' Values are copied by ordinal, which works because the columns were built in
                    ' reader order. A DBNull is accepted only where AllowDBNull was set.
                    drwZiel2.Item(rwnZiel) = drZiel.Item(rwnZiel)
                Next
                ' Zieldatensatz an Zieltabelle anhängen.
                dtbZiel.Rows.Add(drwZiel2)
            End While
            ' Datenreader schließen -> Verbindung freigeben!
            drZiel.Close()
            ' The connection is already closed together with the reader, so this second close has
            ' no further effect.
            .Close()
            ' Unser Funktionswert:
            Return dtbZiel
        End With
    End Function
End Class
