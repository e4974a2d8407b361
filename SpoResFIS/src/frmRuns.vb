' Edits a race's course data and the course data of up to three runs in one form, backed by the
' Access file SpoRes.accdb in the startup folder. On load, one adapter per table fills a shared
' DataSet with the race table and three subsets of tabRns split by RunID. Each table gets a
' BindingSource, text boxes are bound to its columns, and command builders then supply the write
' commands. Settings flags decide whether Runs 2 and 3 can be edited, and the toggle buttons flip
' and save them. Leaving a Run 1 or Run 2 course field rebuilds the matching race summary field
' from the run fields, and closing the form writes all four tables back.
Imports System.Data.OleDb

Public Class frmRuns
    ''' <summary>
    ''' Starts as an empty connection and is replaced by the one from clsDB.getConn in the Load
    ''' handler.
    ''' </summary>
    Private connRac As New OleDbConnection
    ''' <summary>
    ''' Holds four tables, tabRac and tabRun1 to tabRun3, so every binding source and every Update
    ''' in FormClosing works against this one DataSet.
    ''' </summary>
    Private ds As New DataSet("Runs")
    ''' <summary>
    ''' One adapter per DataSet table. Each keeps its own SELECT, which the command builders in Load
    ''' turn into write commands.
    ''' </summary>
    Private daRac, daRun1, daRun2, daRun3 As OleDbDataAdapter
    ''' <summary>
    ''' One binding source per table. Bound controls show and edit the current row, which is the
    ''' first row filled unless the position is moved.
    ''' </summary>
    Private bsRac, bsRun1, bsRun2, bsRun3 As BindingSource

    Private Sub frmRuns_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The file name is fixed relative to the executable's folder, so the database must sit
        ' next to the program.
        connRac = clsDB.getConn(Application.StartupPath & "\SpoRes.accdb") 'Connection erstellen

        'DataAdapter erstellen
        daRac = clsDB.getDA("tabRac", connRac)
        ' The race table is filled before its binding source is made, so the source can find the
        ' named table in the DataSet.
        daRac.Fill(ds, "tabRac")
        bsRac = clsDB.getBS(ds, "tabRac")

        ' tabRns is split into three DataSet tables by RunID, so each run's controls edit only the
        ' rows with that run number.
        daRun1 = clsDB.getDA1("SELECT * FROM tabRns WHERE RunID = 1", connRac)
        daRun1.Fill(ds, "tabRun1")
        bsRun1 = clsDB.getBS(ds, "tabRun1")

        daRun2 = clsDB.getDA1("SELECT * FROM tabRns WHERE RunID = 2", connRac)
        daRun2.Fill(ds, "tabRun2")
        bsRun2 = clsDB.getBS(ds, "tabRun2")

        daRun3 = clsDB.getDA1("SELECT * FROM tabRns WHERE RunID = 3", connRac)
        daRun3.Fill(ds, "tabRun3")
        bsRun3 = clsDB.getBS(ds, "tabRun3")

        'füllen vom Dataadapter dammit bei CreateCommand Spaltenzuordnung stimmt
        daRac.Fill(ds, "tabRac")
        daRun1.Fill(ds, "tabRun1")
        daRun2.Fill(ds, "tabRun2")
        daRun3.Fill(ds, "tabRun3")

        'Controls zuweissen zum Binding Source
        txtFRAName.DataBindings.Add("Text", bsRac, "txtFRAName")
        ' DataBindings.Add throws ArgumentException if the named column does not exist in the
        ' table, so these names must match the filled columns exactly.
        txtFRANation.DataBindings.Add("Text", bsRac, "txtFRANat")
        txtFRBName.DataBindings.Add("Text", bsRac, "txtFRBName")
        txtFRBNation.DataBindings.Add("Text", bsRac, "txtFRBNat")
        txtFRCName.DataBindings.Add("Text", bsRac, "txtFRCName")
        txtFRCNation.DataBindings.Add("Text", bsRac, "txtFRCNat")
        txtFRDName.DataBindings.Add("Text", bsRac, "txtFRDName")
        txtFRDNation.DataBindings.Add("Text", bsRac, "txtFRDNat")
        txtFREName.DataBindings.Add("Text", bsRac, "txtFREName")
        txtFRENation.DataBindings.Add("Text", bsRac, "txtFRENat")
        txtFRFName.DataBindings.Add("Text", bsRac, "txtFRFName")
        txtFRFNation.DataBindings.Add("Text", bsRac, "txtFRFNat")

        ' These summary boxes are bound to the race table. The Set methods below write into them,
        ' so a rebuilt summary ends up in tabRac.
        txtSloapName.DataBindings.Add("Text", bsRac, "txtSloapName")
        txtStaElev.DataBindings.Add("Text", bsRac, "txtStaElev")
        txtFinElev.DataBindings.Add("Text", bsRac, "txtFinElev")
        txtVertDrop.DataBindings.Add("Text", bsRac, "txtVertDrop")
        txtRunLength.DataBindings.Add("Text", bsRac, "txtLengthRun")
        txtHomologNr.DataBindings.Add("Text", bsRac, "txtHomologNr")

        txtR1Ident.DataBindings.Add("Text", bsRun1, "txtRIdent")
        txtR1StT.DataBindings.Add("Text", bsRun1, "txtRStT")
        txtR1Gates.DataBindings.Add("Text", bsRun1, "txtRGates")
        txtR1DirChanges.DataBindings.Add("Text", bsRun1, "txtRDirChanges")
        txtR1CSName.DataBindings.Add("Text", bsRun1, "txtRCSName")
        txtR1CSNation.DataBindings.Add("Text", bsRun1, "txtRCSNat")

        ' The run tables use the same column names as the race summary fields, so each run keeps
        ' its own course values and the race row holds the combined text.
        txtR1SloapName.DataBindings.Add("Text", bsRun1, "txtSloapName")
        txtR1ElevationStart.DataBindings.Add("Text", bsRun1, "txtStaElev")
        txtR1ElevationFin.DataBindings.Add("Text", bsRun1, "txtFinElev")
        txtR1VertDrop.DataBindings.Add("Text", bsRun1, "txtVertDrop")
        txtR1RunLength.DataBindings.Add("Text", bsRun1, "txtLengthRun")
        txtR1Homologation.DataBindings.Add("Text", bsRun1, "txtHomologNr")

        txtR2Ident.DataBindings.Add("Text", bsRun2, "txtRIdent")
        txtR2StT.DataBindings.Add("Text", bsRun2, "txtRStT")
        txtR2Gates.DataBindings.Add("Text", bsRun2, "txtRGates")
        txtR2DirChanges.DataBindings.Add("Text", bsRun2, "txtRDirChanges")
        txtR2CSName.DataBindings.Add("Text", bsRun2, "txtRCSName")
        txtR2CSNation.DataBindings.Add("Text", bsRun2, "txtRCSNat")

        txtR2SloapName.DataBindings.Add("Text", bsRun2, "txtSloapName")
        txtR2ElevationStart.DataBindings.Add("Text", bsRun2, "txtStaElev")
        txtR2ElevationFin.DataBindings.Add("Text", bsRun2, "txtFinElev")
        txtR2VertDrop.DataBindings.Add("Text", bsRun2, "txtVertDrop")
        txtR2RunLength.DataBindings.Add("Text", bsRun2, "txtLengthRun")
        txtR2Homologation.DataBindings.Add("Text", bsRun2, "txtHomologNr")

        txtR3Ident.DataBindings.Add("Text", bsRun3, "txtRIdent")
        txtR3StT.DataBindings.Add("Text", bsRun3, "txtRStT")
        txtR3Gates.DataBindings.Add("Text", bsRun3, "txtRGates")
        txtR3DirChanges.DataBindings.Add("Text", bsRun3, "txtRDirChanges")
        txtR3CSName.DataBindings.Add("Text", bsRun3, "txtRCSName")
        txtR3CSNation.DataBindings.Add("Text", bsRun3, "txtRCSNat")

        txtR3SloapName.DataBindings.Add("Text", bsRun3, "txtSloapName")
        txtR3ElevationStart.DataBindings.Add("Text", bsRun3, "txtStaElev")
        txtR3ElevationFin.DataBindings.Add("Text", bsRun3, "txtFinElev")
        txtR3VertDrop.DataBindings.Add("Text", bsRun3, "txtVertDrop")
        txtR3RunLength.DataBindings.Add("Text", bsRun3, "txtLengthRun")
        txtR3Homologation.DataBindings.Add("Text", bsRun3, "txtHomologNr")

        ' Appends the discipline code from the settings to the title, separated by three spaces.
        lblTitel.Text = lblTitel.Text & "   " & My.Settings.strDisc
        ' Drops the last six characters of the stored file name; a 14-character name shows its
        ' first 8. A name shorter than six characters gives Strings.Left a negative length, which
        ' throws ArgumentException.
        lblFileName.Text = Strings.Left(My.Settings.strFileName, Len(My.Settings.strFileName) - 6)

        'Anhand System.Settings die Runs 1/2/3 ein- bzw. ausstellen
        'Run2
        Select Case My.Settings.blnRun2
            ' The Run 3 toggle is enabled only while Run 2 is active, as in the click handler.
            Case Is = False
                btnR2Active.Text = "Run 2 disabled"
                btnR2Copy.Enabled = False
                My.Settings.blnRun2 = False
                grbRun2.Enabled = False
                btnR3Active.Enabled = False
            Case Is = True
                btnR2Active.Text = "Run 2 activated"
                btnR2Copy.Enabled = True
                My.Settings.blnRun2 = True
                grbRun2.Enabled = True
                btnR3Active.Enabled = True
        End Select

        'Run3
        Select Case My.Settings.blnRun3
            Case Is = False
                btnR3Active.Text = "Run 3 disabled"
                btnR3Copy.Enabled = False
                My.Settings.blnRun3 = False
                grbRun3.Enabled = False
            Case Is = True
                btnR3Active.Text = "Run 3 activated"
                btnR3Copy.Enabled = True
                My.Settings.blnRun3 = True
                grbRun3.Enabled = True
        End Select

        ' Both connections are closed here. DataAdapter.Update opens a closed connection for the
        ' write and closes it again, so the save in FormClosing still works.
        clsDB.objConnMAS.Close()
        connRac.Close()

        'missing Schema-Bug. mit Builder gehts
        Dim cmdBuilder As OleDbCommandBuilder = New OleDbCommandBuilder(daRac)
        ' AddWithKey affects only fills made after this point. The fills above have already run.
        daRac.MissingSchemaAction = MissingSchemaAction.AddWithKey
        daRac.UpdateCommand = cmdBuilder.GetUpdateCommand
        daRac.InsertCommand = cmdBuilder.GetInsertCommand
        daRac.DeleteCommand = cmdBuilder.GetDeleteCommand

        cmdBuilder = New OleDbCommandBuilder(daRun1)
        daRun1.MissingSchemaAction = MissingSchemaAction.AddWithKey
        daRun1.UpdateCommand = cmdBuilder.GetUpdateCommand
        daRun1.InsertCommand = cmdBuilder.GetInsertCommand
        daRun1.DeleteCommand = cmdBuilder.GetDeleteCommand

        cmdBuilder = New OleDbCommandBuilder(daRun2)
        daRun2.MissingSchemaAction = MissingSchemaAction.AddWithKey
        daRun2.UpdateCommand = cmdBuilder.GetUpdateCommand
        daRun2.InsertCommand = cmdBuilder.GetInsertCommand
        daRun2.DeleteCommand = cmdBuilder.GetDeleteCommand

        cmdBuilder = New OleDbCommandBuilder(daRun3)
        daRun3.MissingSchemaAction = MissingSchemaAction.AddWithKey
        daRun3.UpdateCommand = cmdBuilder.GetUpdateCommand
        daRun3.InsertCommand = cmdBuilder.GetInsertCommand
        daRun3.DeleteCommand = cmdBuilder.GetDeleteCommand
    End Sub

    Private Sub frmRuns_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' EndEdit commits the pending edit on the current row, so edits still held in the bound
        ' controls reach the DataTable before it is written.
        bsRac.EndEdit()
        ' Relies on the binding source's DataSource being the DataSet. Any other type would fail
        ' this conversion at run time.
        Dim dsR As DataSet = bsRac.DataSource
        Dim drDelRac() As DataRow = dsR.Tables("tabRac").Select()
        ' Select() returns the table's current rows. Update sends only those marked added or
        ' modified and skips unchanged ones. An exception here ends the handler, so the run tables
        ' below are not written.
        daRac.Update(drDelRac)

        bsRun1.EndEdit()
        dsR = bsRun1.DataSource
        Dim drDel1() As DataRow = dsR.Tables("tabRun1").Select()
        daRun1.Update(drDel1)

        bsRun2.EndEdit()
        dsR = bsRun2.DataSource
        Dim drDel2() As DataRow = dsR.Tables("tabRun2").Select()
        daRun2.Update(drDel2)

        bsRun3.EndEdit()
        dsR = bsRun3.DataSource
        Dim drDel3() As DataRow = dsR.Tables("tabRun3").Select()
        daRun3.Update(drDel3)
    End Sub

    ''' <summary>
    ''' Flips the Run 2 flag. Turning Run 2 off also disables the Run 3 button, but leaves blnRun3
    ''' and the Run 3 group box as they are.
    ''' </summary>
    Private Sub btnR2Active_Click(sender As Object, e As EventArgs) Handles btnR2Active.Click
        Select Case My.Settings.blnRun2
            Case Is = False
                btnR2Active.Text = "Run 2 activated"
                btnR2Copy.Enabled = True
                My.Settings.blnRun2 = True
                grbRun2.Enabled = True
                btnR3Active.Enabled = True
            Case Else
                btnR2Active.Text = "Run 2 disabled"
                btnR2Copy.Enabled = False
                My.Settings.blnRun2 = False
                grbRun2.Enabled = False
                btnR3Active.Enabled = False
        End Select
        ' Runs after the flag changes, so the call sees the new value.
        frmMain.SaveSysPara()
    End Sub

    ''' <summary>
    ''' Flips the Run 3 flag and its controls, the same way the Run 2 handler does, without touching
    ''' Run 2.
    ''' </summary>
    Private Sub btnR3Active_Click(sender As Object, e As EventArgs) Handles btnR3Active.Click
        Select Case My.Settings.blnRun3
            Case Is = False
                btnR3Active.Text = "Run 3 activated"
                btnR3Copy.Enabled = True
                My.Settings.blnRun3 = True
                grbRun3.Enabled = True
            Case Else
                btnR3Active.Text = "Run 3 disabled"
                btnR3Copy.Enabled = False
                My.Settings.blnRun3 = False
                grbRun3.Enabled = False
        End Select
        frmMain.SaveSysPara()
    End Sub

    Private Sub btnR2Copy_Click(sender As Object, e As EventArgs) Handles btnR2Copy.Click
        ' Setting Text in code does not raise the Leave events, so the summary rebuild below is
        ' called explicitly after the six copies.
        txtR2SloapName.Text = txtR1SloapName.Text
        txtR2ElevationStart.Text = txtR1ElevationStart.Text
        txtR2ElevationFin.Text = txtR1ElevationFin.Text
        txtR2VertDrop.Text = txtR1VertDrop.Text
        txtR2RunLength.Text = txtR1RunLength.Text
        txtR2Homologation.Text = txtR1Homologation.Text

        ' Rebuilds each summary field in turn, using the Run 2 values that were just copied.
        SetSloapname()
        SetStaElev()
        SetFinElev()
        SetVertDrop()
        SetRunLength()
        SetHomologNr()
    End Sub

    Private Sub btnR3Copy_Click(sender As Object, e As EventArgs) Handles btnR3Copy.Click
        ' No summary refresh follows this copy; the summary is rebuilt when a Run 1 or Run 2
        ' field loses focus.
        txtR3SloapName.Text = txtR2SloapName.Text
        txtR3ElevationStart.Text = txtR2ElevationStart.Text
        txtR3ElevationFin.Text = txtR2ElevationFin.Text
        txtR3VertDrop.Text = txtR2VertDrop.Text
        txtR3RunLength.Text = txtR2RunLength.Text
        txtR3Homologation.Text = txtR2Homologation.Text
    End Sub

    ''' <summary>
    ''' Each of these Leave handlers rebuilds only the summary field that matches the run field just
    ''' left.
    ''' </summary>
    Private Sub txtR1SloapName_Leave(sender As Object, e As EventArgs) Handles txtR1SloapName.Leave
        Call SetSloapname()
    End Sub

    Private Sub txtR2SloapName_Leave(sender As Object, e As EventArgs) Handles txtR2SloapName.Leave
        Call SetSloapname()
    End Sub

    Private Sub txtR1ElevationStart_Leave(sender As Object, e As EventArgs) Handles txtR1ElevationStart.Leave
        Call SetStaElev()
    End Sub

    Private Sub txtR2ElevationStart_Leave(sender As Object, e As EventArgs) Handles txtR2ElevationStart.Leave
        Call SetStaElev()
    End Sub

    Private Sub txtR1ElevationFin_Leave(sender As Object, e As EventArgs) Handles txtR1ElevationFin.Leave
        Call SetFinElev()
    End Sub

    Private Sub txtR2ElevationFin_Leave(sender As Object, e As EventArgs) Handles txtR2ElevationFin.Leave
        Call SetFinElev()
    End Sub

    Private Sub txtR1VertDrop_Leave(sender As Object, e As EventArgs) Handles txtR1VertDrop.Leave
        Call SetVertDrop()
    End Sub

    Private Sub txtR2VertDrop_Leave(sender As Object, e As EventArgs) Handles txtR2VertDrop.Leave
        Call SetVertDrop()
    End Sub

    Private Sub txtR1RunLength_Leave(sender As Object, e As EventArgs) Handles txtR1RunLength.Leave
        Call SetRunLength()
    End Sub

    Private Sub txtR2RunLength_Leave(sender As Object, e As EventArgs) Handles txtR2RunLength.Leave
        Call SetRunLength()
    End Sub

    Private Sub txtR1Homologation_Leave(sender As Object, e As EventArgs) Handles txtR1Homologation.Leave
        Call SetHomologNr()
    End Sub

    Private Sub txtR2Homologation_Leave(sender As Object, e As EventArgs) Handles txtR2Homologation.Leave
        Call SetHomologNr()
    End Sub

    ''' <summary>
    ''' Under any discipline code other than "AC", only the Run 1 value is used and the Run 2 and
    ''' Run 3 values are ignored.
    ''' </summary>
    Private Sub SetSloapname()
        If My.Settings.strDisc = "AC" Then
            ' A single-line If with Else If: an empty Run 2 gives Run 1 alone, else an empty Run 3
            ' gives "Run1 - Run2", e.g. "1850" and "1720" become "1850 - 1720". Once Run 3 holds
            ' text all three runs are joined the same way.
            If txtR2SloapName.Text = "" Then txtSloapName.Text = txtR1SloapName.Text Else If txtR3SloapName.Text = "" Then txtSloapName.Text = txtR1SloapName.Text & " - " & txtR2SloapName.Text Else txtSloapName.Text = txtR1SloapName.Text & " - " & txtR2SloapName.Text & " - " & txtR3SloapName.Text
        Else
            txtSloapName.Text = txtR1SloapName.Text
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as SetSloapname. With Run 2 empty, Run 3 is ignored even if it holds text:
    ''' "1850", "" and "1500" give "1850". The values are joined as text and are never checked as
    ''' numbers.
    ''' </summary>
    Private Sub SetStaElev()
        If My.Settings.strDisc = "AC" Then
            If txtR2ElevationStart.Text = "" Then txtStaElev.Text = txtR1ElevationStart.Text Else If txtR3ElevationStart.Text = "" Then txtStaElev.Text = txtR1ElevationStart.Text & " - " & txtR2ElevationStart.Text Else txtStaElev.Text = txtR1ElevationStart.Text & " - " & txtR2ElevationStart.Text & " - " & txtR3ElevationStart.Text
        Else
            txtStaElev.Text = txtR1ElevationStart.Text
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, used for the finish elevation fields.
    ''' </summary>
    Private Sub SetFinElev()
        If My.Settings.strDisc = "AC" Then
            If txtR2ElevationFin.Text = "" Then txtFinElev.Text = txtR1ElevationFin.Text Else If txtR3ElevationFin.Text = "" Then txtFinElev.Text = txtR1ElevationFin.Text & " - " & txtR2ElevationFin.Text Else txtFinElev.Text = txtR1ElevationFin.Text & " - " & txtR2ElevationFin.Text & " - " & txtR3ElevationFin.Text
        Else
            txtFinElev.Text = txtR1ElevationFin.Text
        End If
    End Sub

    ''' <summary>
    ''' Same pattern. The vertical drop is copied from each run's own field, not worked out from the
    ''' two elevations.
    ''' </summary>
    Private Sub SetVertDrop()
        If My.Settings.strDisc = "AC" Then
            If txtR2VertDrop.Text = "" Then txtVertDrop.Text = txtR1VertDrop.Text Else If txtR3VertDrop.Text = "" Then txtVertDrop.Text = txtR1VertDrop.Text & " - " & txtR2VertDrop.Text Else txtVertDrop.Text = txtR1VertDrop.Text & " - " & txtR2VertDrop.Text & " - " & txtR3VertDrop.Text
        Else
            txtVertDrop.Text = txtR1VertDrop.Text
        End If
    End Sub

    ''' <summary>
    ''' Same pattern, used for the run length fields.
    ''' </summary>
    Private Sub SetRunLength()
        If My.Settings.strDisc = "AC" Then
            If txtR2RunLength.Text = "" Then txtRunLength.Text = txtR1RunLength.Text Else If txtR3RunLength.Text = "" Then txtRunLength.Text = txtR1RunLength.Text & " - " & txtR2RunLength.Text Else txtRunLength.Text = txtR1RunLength.Text & " - " & txtR2RunLength.Text & " - " & txtR3RunLength.Text
        Else
            txtRunLength.Text = txtR1RunLength.Text
        End If
    End Sub

    ''' <summary>
    ''' Same pattern. A homologation number that is the same in every run still appears once for
    ''' each run, for example "A - A".
    ''' </summary>
    Private Sub SetHomologNr()
        If My.Settings.strDisc = "AC" Then
            If txtR2Homologation.Text = "" Then txtHomologNr.Text = txtR1Homologation.Text Else If txtR3Homologation.Text = "" Then txtHomologNr.Text = txtR1Homologation.Text & " - " & txtR2Homologation.Text Else txtHomologNr.Text = txtR1Homologation.Text & " - " & txtR2Homologation.Text & " - " & txtR3Homologation.Text
        Else
            txtHomologNr.Text = txtR1Homologation.Text
        End If
    End Sub
End Class
