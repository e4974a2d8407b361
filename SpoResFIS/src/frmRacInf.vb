' Edits the race information held in the current row of tabRac in SpoRes.accdb, which sits beside
' the executable, and resets or rearranges competitor run data in tabCom. Load fills tabRac
' through objDA, binds the form's controls to it through objBS, and locks the discipline and
' gender choices when tabCom already has rows. FormClosing commits the current edit and writes
' tabRac back through the commands attached at the end of Load. The discipline-change and the two
' extract handlers each load a column subset of tabCom into the shared objDS, rewrite every row in
' memory, push the changes back with a command builder and then reset run and penalty settings.
' Leave handlers copy field values into My.Settings or turn combo wording into short codes held in
' bound text boxes.
Imports System.Data.OleDb
Imports System.IO

Public Class frmRacInf

    ''' <summary>
    ''' Binding source over tabRac in objDS. Every bound control follows its current row, and
    ''' FormClosing ends the pending edit through it before saving.
    ''' </summary>
    Dim objBS As BindingSource
    ''' <summary>
    ''' Holds tabRac for the life of the form. While a button handler runs, it also holds the tabCom
    ''' subset that handler loaded.
    ''' </summary>
    Dim objDS As DataSet
    ''' <summary>
    ''' Adapter for tabRac. The update, insert and delete commands attached at the end of Load are
    ''' the ones FormClosing uses to write the row back.
    ''' </summary>
    Dim objDA As OleDbDataAdapter
    ''' <summary>
    ''' This instance is replaced by the connection's own command in Load before it is ever
    ''' executed.
    ''' </summary>
    Dim objCmd As New OleDbCommand
    ''' <summary>
    ''' Reader used only in Load, to test whether tabCom holds any rows.
    ''' </summary>
    Dim objDR As OleDbDataReader

    Dim strTab As String
    Dim intID As Integer

    ''' <summary>
    ''' Sets up the lists and bindings, decides from tabCom whether the discipline may still be
    ''' changed, and prepares objDA so edits can be saved on closing.
    ''' </summary>
    Private Sub frmRacInf_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Appends three spaces and the stored discipline to the caption text set in the designer.
        lblTitel.Text = lblTitel.Text & Space(3) & My.Settings.strDisc

        Dim FILE_NAME As String = My.Settings.strFileName
        ' Drops the last six characters of the stored file name. For example, "Race01.accdb" (12
        ' characters) shows as "Race01". A name shorter than six characters gives Strings.Left a
        ' negative length, which it rejects with an exception.
        lblFileName.Text = Strings.Left(FILE_NAME, Len(FILE_NAME) - 6)

        ' Race categories offered. cboRacCat_Leave assigns each of these 19 entries to exactly one
        ' race level.
        With cboRacCat
            .Items.Add("OWG")
            .Items.Add("WSC")
            .Items.Add("WC")
            .Items.Add("WJC")
            .Items.Add("ANC")
            .Items.Add("EC")
            .Items.Add("FEC")
            .Items.Add("NAC")
            .Items.Add("SAC")
            .Items.Add("UVS")
            .Items.Add("NC")
            .Items.Add("FIS")
            .Items.Add("JUN")
            .Items.Add("NJC")
            .Items.Add("NJR")
            .Items.Add("CIT")
            .Items.Add("UNI")
            .Items.Add("CHI")
            .Items.Add("ENL")
        End With

        ' The weather wording offered here matches, entry for entry, the cases cboWeather_Leave
        ' turns into three-letter codes.
        With cboWeather
            .Items.Add("sunny")
            .Items.Add("partially cloudy")
            .Items.Add("cloudy")
            .Items.Add("snowing")
            .Items.Add("raining")
            .Items.Add("foggy")
            .Items.Add("clear night")
        End With

        ' Each snow description here has a matching case in cboSnow_Leave that writes its short
        ' code.
        With cboSnow
            .Items.Add("soft")
            .Items.Add("wet & powder")
            .Items.Add("wet")
            .Items.Add("compact")
            .Items.Add("fine grained")
            .Items.Add("granular")
            .Items.Add("hard")
            .Items.Add("hard packed")
            .Items.Add("hard packed variable")
            .Items.Add("icy")
            .Items.Add("packed")
            .Items.Add("packed powder")
            .Items.Add("powder")
            .Items.Add("spring conditions")
            .Items.Add("salted")
        End With

        ' objConnRAC is shared beyond this form. It is used below for both the tabRac adapter and
        ' the tabCom check.
        objConnRAC = getConn(Application.StartupPath & "\SpoRes.accdb")

        objDA = getDA("tabRac", objConnRAC)

        objDS = getDS("tabRac", "")

        objBS = getBS(objDS, "tabRac")

        ' Fill must run before the bindings are added, so the controls pick up the values of the
        ' first row.
        Me.objDA.Fill(objDS, "tabRac")

        ' Each control's Text is bound to a tabRac column. Edits go into objBS's current row and
        ' reach the database only when FormClosing calls Update.
        Me.cboDisc.DataBindings.Add("Text", objBS, "txtDiscID")
        Me.txtGen.DataBindings.Add("Text", objBS, "txtRaceGen")
        Me.cboRacCat.DataBindings.Add("Text", objBS, "txtRacCat")
        Me.txtRacName1.DataBindings.Add("Text", objBS, "txtRacName1")
        Me.txtRacName2.DataBindings.Add("Text", objBS, "txtRacName2")
        Me.txtPlace.DataBindings.Add("Text", objBS, "txtPlace")
        Me.txtArea.DataBindings.Add("Text", objBS, "txtArea")
        ' The date picker is bound through its Text, so the column receives and supplies the date
        ' as text in the picker's display format.
        Me.dtpDate.DataBindings.Add("Text", objBS, "datDate")
        Me.txtCodex.DataBindings.Add("Text", objBS, "txtCodex")
        Me.cboTim.DataBindings.Add("Text", objBS, "txtTim")
        Me.txtData.DataBindings.Add("Text", objBS, "txtData")
        Me.txtCT.DataBindings.Add("Text", objBS, "txtCTName")
        Me.txtCTNat.DataBindings.Add("Text", objBS, "txtCTNat")
        Me.txtCTMail.DataBindings.Add("Text", objBS, "txtCTMail")
        Me.txtCTPhone.DataBindings.Add("Text", objBS, "txtCTPhone")
        Me.txtTD.DataBindings.Add("Text", objBS, "txtTDName")
        Me.txtTDNat.DataBindings.Add("Text", objBS, "txtTDNat")
        Me.txtTDNr.DataBindings.Add("Text", objBS, "txtTDNr")
        Me.txtRE.DataBindings.Add("Text", objBS, "txtREName")
        Me.txtRENat.DataBindings.Add("Text", objBS, "txtRENat")
        Me.txtAR.DataBindings.Add("Text", objBS, "txtARName")
        Me.txtARNat.DataBindings.Add("Text", objBS, "txtARNat")
        Me.txtCR.DataBindings.Add("Text", objBS, "txtCRName")
        Me.txtCRNat.DataBindings.Add("Text", objBS, "txtCRNat")
        Me.txtSR.DataBindings.Add("Text", objBS, "txtSRName")
        Me.txtSRNat.DataBindings.Add("Text", objBS, "txtSRNat")
        Me.txtFR.DataBindings.Add("Text", objBS, "txtFRName")
        Me.txtFRNat.DataBindings.Add("Text", objBS, "txtFRNat")
        ' Weather and snow each use a pair of controls. The combo holds the readable wording, and
        ' the text box holds the short code the Leave handlers write into it.
        Me.txtWeather.DataBindings.Add("Text", objBS, "txtWeatherValue")
        Me.cboWeather.DataBindings.Add("Text", objBS, "txtWeather")
        Me.txtSnow.DataBindings.Add("Text", objBS, "txtSnowValue")
        Me.cboSnow.DataBindings.Add("Text", objBS, "txtSnow")
        Me.txtTempSt.DataBindings.Add("Text", objBS, "txtTempSt")
        Me.txtTempFin.DataBindings.Add("Text", objBS, "txtTempFin")

        ' The command is taken from the connection so that it runs on objConnRAC.
        objCmd = objConnRAC.CreateCommand

        ' Only whether rows exist matters; the row values themselves are never read.
        objCmd.CommandText = "Select * from tabCom"
        objDR = objCmd.ExecuteReader

        ' Existing competitor rows lock the discipline combo and both gender buttons, and reveal
        ' the buttons that reset or rearrange those rows. An empty tabCom does the opposite.
        If objDR.HasRows Then
            Me.cboDisc.Enabled = False
            Me.rbtL.Enabled = False
            Me.rbtM.Enabled = False
            Me.btnChangeDisc.Visible = True
            Me.btnExtractRun1.Visible = True
            Me.btnExtractRun2.Visible = True
        Else
            Me.cboDisc.Enabled = True
            Me.rbtL.Enabled = True
            Me.rbtM.Enabled = True
            Me.btnChangeDisc.Visible = False
            Me.btnExtractRun1.Visible = False
            Me.btnExtractRun2.Visible = False
        End If

        ' The reader is closed before its connection. The adapters later open and close the
        ' connection themselves during Fill and Update, so leaving it closed here does not stop
        ' the button handlers.
        objDR.Close()

        objConnRAC.Close()

        ' txtGen already shows the bound row's value here. Any value other than "M" or "W",
        ' including an empty one, leaves both radio buttons unchecked.
        If Me.txtGen.Text = "M" Then
            Me.rbtM.Checked = True
        ElseIf Me.txtGen.Text = "W" Then
            Me.rbtL.Checked = True
        End If

        ' The setting takes the bound text as it is, even when it is neither "M" nor "W".
        My.Settings.strGender = Me.txtGen.Text

        ' Timing device choices. The selection is stored through cboTim's binding to txtTim.
        Me.cboTim.Items.Add("ALGE TDC 8000")
        Me.cboTim.Items.Add("ALGE TDC 8001")
        Me.cboTim.Items.Add("ALGE Timy")

        objConnMAS.Close()

        Me.txtRacName1.Select()

        ' The builder derives the UPDATE, INSERT and DELETE statements from objDA's select
        ' command. Storing them on objDA lets FormClosing save tabRac.
        Dim dbUpdate As OleDbCommandBuilder
        dbUpdate = New OleDbCommandBuilder(objDA)
        ' This setting only affects fills that happen after this point; the tabRac fill above has
        ' already run.
        Me.objDA.MissingSchemaAction = MissingSchemaAction.AddWithKey
        Me.objDA.UpdateCommand = dbUpdate.GetUpdateCommand
        Me.objDA.InsertCommand = dbUpdate.GetInsertCommand
        Me.objDA.DeleteCommand = dbUpdate.GetDeleteCommand
    End Sub

    ''' <summary>
    ''' Wipes every run, total and points value in tabCom for all competitors, then unlocks the
    ''' discipline combo. Nothing changes unless the user confirms.
    ''' </summary>
    Private Sub btnChangeDisc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeDisc.Click
        If MessageBox.Show("Attention!" & vbCrLf & "If you change the discipline, then all runtimes and all points will be erased." & vbCrLf & vbCrLf & "Do you really want to change the discipline?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then

            ' The handlers that rewrite tabCom all remove this file first, when it exists.
            If File.Exists(Application.StartupPath & "\DATA\ImpComp.xml") Then
                File.Delete(Application.StartupPath & "\DATA\ImpComp.xml")
            End If


            Dim sqlSel As String
            ' Lists every column the loop below writes, plus CompID and numBIB, which are loaded
            ' but left as they are. The command builder generates its update from this column
            ' list, so only these columns are written back.
            sqlSel = "SELECT CompID, numBIB, numR1N, numPtsAct, numPtsRace, numPtsECDisc, " + _
                                    "numPtsECOA, numPtsWCSL, txtR1SToD, numR1SToD, txtR1I1ToD, " + _
                                    "numR1I1T, txtR1I1T, txtR1I1D, numR1I1R, txtR1I2ToD, " + _
                                    "numR1I2T, txtR1I2T, txtR1I2D, numR1I2R, txtR1I3ToD, " + _
                                    "numR1I3T, txtR1I3T, txtR1I3D, numR1I3R, txtR1FToD, " + _
                                    "numR1FT, txtR1FT, txtR1D, numR1R, txtStatus1, numR1Sort, " + _
                                    "numR2N, txtR2SToD, numR2SToD, txtR2I1ToD, numR2I1T, txtR2I1T, " + _
                                    "txtR2I1D, numR2I1R, txtR2I2ToD, numR2I2T, txtR2I2T, txtR2I2D, " + _
                                    "numR2I2R, txtR2I3ToD, numR2I3T, txtR2I3T, txtR2I3D, numR2I3R, " + _
                                    "txtR2FToD, numR2FT, txtR2FT, txtR2D, numR2R, txtStatus2, " + _
                                    "numR2Sort, numR3N, txtR3SToD, numR3SToD, txtR3I1ToD, numR3I1T, " + _
                                    "txtR3I1T, txtR3I1D, numR3I1R, txtR3I2ToD, numR3I2T, txtR3I2T, " + _
                                    "txtR3I2D, numR3I2R, txtR3I3ToD, numR3I3T, txtR3I3T, txtR3I3D, " + _
                                    "numR3I3R, txtR3FToD, numR3FT, txtR3FT, txtR3D, numR3R, " + _
                                    "txtStatus3, numR3Sort, numT1T, txtT1T, txtT1D, numT1R, " + _
                                    "numT2T, txtT2T, txtT2D, numT2R, numT3T, txtT3T, txtT3D, numT3R, " + _
                                    "numR1I2PT, txtR1I2PT, txtR1I2PD, numR1I2PR, numR1I3PT, txtR1I3PT, txtR1I3PD, numR1I3PR, " + _
                                    "numR1FPT, txtR1FPT, txtR1FPD, numR1FPR, numR2I2PT, txtR2I2PT, txtR2I2PD, numR2I2PR, " + _
                                    "numR2I3PT, txtR2I3PT, txtR2I3PD, numR2I3PR, numR2FPT, txtR2FPT, txtR2FPD, numR2FPR, " + _
                                    "numR3I2PT, txtR3I2PT, txtR3I2PD, numR3I2PR, numR3I3PT, txtR3I3PT, txtR3I3PD, numR3I3PR, " + _
                                    "numR3FPT, txtR3FPT, txtR3FPD, numR3FPR, " + _
                                    "txtStatusT, txtStatusR FROM tabCom"

            ' The adapter works on objConnRAC, which Load left closed. Fill and Update open and
            ' close it as needed.
            Dim SqlDa As OleDbDataAdapter = New OleDbDataAdapter(sqlSel, objConnRAC)
            ' The extract handlers fill the same table name into objDS, so a table left by an
            ' earlier click is removed first.
            If objDS.Tables.Contains("tabCom") Then objDS.Tables.Remove("tabCom")
            SqlDa.Fill(objDS, "tabCom")
            Dim dt As DataTable = objDS.Tables("tabCom")
            ' Numeric time, rank and points columns become DBNull, and text columns become empty
            ' strings. Each row is therefore modified, and Update writes every row back.
            For Each row As DataRow In dt.Rows
                row("numR1N") = DBNull.Value
                row("numPtsAct") = DBNull.Value
                row("numPtsRace") = DBNull.Value
                row("numPtsECDisc") = DBNull.Value
                row("numPtsECOA") = DBNull.Value
                row("numPtsWCSL") = DBNull.Value
                row("txtR1SToD") = ""
                row("numR1SToD") = DBNull.Value
                row("txtR1I1ToD") = ""
                row("numR1I1T") = DBNull.Value
                row("txtR1I1T") = ""
                row("txtR1I1D") = ""
                row("numR1I1R") = DBNull.Value
                row("txtR1I2ToD") = ""
                row("numR1I2T") = DBNull.Value
                row("txtR1I2T") = ""
                row("txtR1I2D") = ""
                row("numR1I2R") = DBNull.Value
                row("txtR1I3ToD") = ""
                row("numR1I3T") = DBNull.Value
                row("txtR1I3T") = ""
                row("txtR1I3D") = ""
                row("numR1I3R") = DBNull.Value
                row("txtR1FToD") = ""
                row("numR1FT") = DBNull.Value
                row("txtR1FT") = ""
                row("txtR1D") = ""
                row("numR1R") = DBNull.Value
                ' Each run gets its own marker ("PRE1", "PRE2", "PRE3") with sort value 0. The
                ' total status below gets "PRE".
                row("txtStatus1") = "PRE1"
                row("numR1Sort") = 0
                row("numR2N") = DBNull.Value
                row("txtR2SToD") = ""
                row("numR2SToD") = DBNull.Value
                row("txtR2I1ToD") = ""
                row("numR2I1T") = DBNull.Value
                row("txtR2I1T") = ""
                row("txtR2I1D") = ""
                row("numR2I1R") = DBNull.Value
                row("txtR2I2ToD") = ""
                row("numR2I2T") = DBNull.Value
                row("txtR2I2T") = ""
                row("txtR2I2D") = ""
                row("numR2I2R") = DBNull.Value
                row("txtR2I3ToD") = ""
                row("numR2I3T") = DBNull.Value
                row("txtR2I3T") = ""
                row("txtR2I3D") = ""
                row("numR2I3R") = DBNull.Value
                row("txtR2FToD") = ""
                row("numR2FT") = DBNull.Value
                row("txtR2FT") = ""
                row("txtR2D") = ""
                row("numR2R") = DBNull.Value
                row("txtStatus2") = "PRE2"
                row("numR2Sort") = 0
                row("numR3N") = DBNull.Value
                row("txtR3SToD") = ""
                row("numR3SToD") = DBNull.Value
                row("txtR3I1ToD") = ""
                row("numR3I1T") = DBNull.Value
                row("txtR3I1T") = ""
                row("txtR3I1D") = ""
                row("numR3I1R") = DBNull.Value
                row("txtR3I2ToD") = ""
                row("numR3I2T") = DBNull.Value
                row("txtR3I2T") = ""
                row("txtR3I2D") = ""
                row("numR3I2R") = DBNull.Value
                row("txtR3I3ToD") = ""
                row("numR3I3T") = DBNull.Value
                row("txtR3I3T") = ""
                row("txtR3I3D") = ""
                row("numR3I3R") = DBNull.Value
                row("txtR3FToD") = ""
                row("numR3FT") = DBNull.Value
                row("txtR3FT") = ""
                row("txtR3D") = ""
                row("numR3R") = DBNull.Value
                row("txtStatus3") = "PRE3"
                row("numR3Sort") = 0
                row("numT1T") = DBNull.Value
                row("txtT1T") = ""
                row("txtT1D") = ""
                row("numT1R") = DBNull.Value
                row("numT2T") = DBNull.Value
                row("txtT2T") = ""
                row("txtT2D") = ""
                row("numT2R") = DBNull.Value
                row("numT3T") = DBNull.Value
                row("txtT3T") = ""
                row("txtT3D") = ""
                row("numT3R") = DBNull.Value
                row("txtStatusT") = "PRE"
                row("txtStatusR") = ""
                row("numR1I2PT") = DBNull.Value
                row("txtR1I2PT") = ""
                row("txtR1I2PD") = ""
                row("numR1I2PR") = DBNull.Value
                row("numR1I3PT") = DBNull.Value
                row("txtR1I3PT") = ""
                row("txtR1I3PD") = ""
                row("numR1I3PR") = DBNull.Value
                row("numR1FPT") = DBNull.Value
                row("txtR1FPT") = ""
                row("txtR1FPD") = ""
                row("numR1FPR") = DBNull.Value
                row("numR2I2PT") = DBNull.Value
                row("txtR2I2PT") = ""
                row("txtR2I2PD") = ""
                row("numR2I2PR") = DBNull.Value
                row("numR2I3PT") = DBNull.Value
                row("txtR2I3PT") = ""
                row("txtR2I3PD") = ""
                row("numR2I3PR") = DBNull.Value
                row("numR2FPT") = DBNull.Value
                row("txtR2FPT") = ""
                row("txtR2FPD") = ""
                row("numR2FPR") = DBNull.Value
                row("numR3I2PT") = DBNull.Value
                row("txtR3I2PT") = ""
                row("txtR3I2PD") = ""
                row("numR3I2PR") = DBNull.Value
                row("numR3I3PT") = DBNull.Value
                row("txtR3I3PT") = ""
                row("txtR3I3PD") = ""
                row("numR3I3PR") = DBNull.Value
                row("numR3FPT") = DBNull.Value
                row("txtR3FPT") = ""
                row("txtR3FPD") = ""
                row("numR3FPR") = DBNull.Value
            Next
            ' The builder must exist before Update. It attaches to SqlDa and supplies the UPDATE
            ' statement built from sqlSel.
            Dim dbUpdate As OleDbCommandBuilder
            dbUpdate = New OleDbCommandBuilder(SqlDa)
            ' Sends one update per modified row, which here means every row of tabCom.
            SqlDa.Update(dt)
            ' Run state in the settings goes back to run 1, with no later runs prepared or started
            ' and the penalty flag cleared.
            My.Settings.blnPenCalc = False
            My.Settings.intRun = 1
            My.Settings.blnPreRun2 = False
            My.Settings.blnPreRun3 = False
            My.Settings.blnRun2 = False
            My.Settings.blnRun3 = False

            ' Only the discipline combo is unlocked. The gender buttons stay disabled, and the
            ' three action buttons stay visible.
            Me.cboDisc.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' Keeps run 1 as the only result. It clears points, run 2, run 3 and the second and third
    ''' totals, then copies run 1's status and sort value onto the later runs and the total.
    ''' </summary>
    Private Sub btnExtractRun1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExtractRun1.Click
        If MessageBox.Show("Attention!" & vbCrLf & "If you extract run 1, all runtimes of run 2 will be erased." & vbCrLf & "The status of the race will set after run 1." & vbCrLf & vbCrLf & "Do you really want to extract run 1?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then

            Cursor.Current = Cursors.WaitCursor

            If File.Exists(Application.StartupPath & "\DATA\ImpComp.xml") Then
                File.Delete(Application.StartupPath & "\DATA\ImpComp.xml")
            End If

            Dim sqlSel As String
            ' None of run 1's timing columns or the first total's columns are selected, so they
            ' stay as stored. Of run 1, only numR1N, txtStatus1 and numR1Sort are loaded; numR1N
            ' is not changed, and the other two are read as the source for the copies at the end
            ' of the loop.
            sqlSel = "SELECT CompID, numBIB, numR1N, numPtsAct, numPtsRace, numPtsECDisc, " + _
                                    "numPtsECOA, numPtsWCSL, txtStatus1, numR1Sort, " + _
                                    "numR2N, txtR2SToD, numR2SToD, txtR2I1ToD, numR2I1T, txtR2I1T, " + _
                                    "txtR2I1D, numR2I1R, txtR2I2ToD, numR2I2T, txtR2I2T, txtR2I2D, " + _
                                    "numR2I2R, numR2I2PT, txtR2I2PT, txtR2I2PD, numR2I2PR, " + _
                                    "txtR2I3ToD, numR2I3T, txtR2I3T, txtR2I3D, numR2I3R, " + _
                                    "numR2I3PT, txtR2I3PT, txtR2I3PD, numR2I3PR, txtR2FToD, numR2FT, " + _
                                    "txtR2FT, txtR2D, numR2R, numR2FPT, txtR2FPT, txtR2FPD, numR2FPR, txtStatus2, " + _
                                    "numR2Sort, numR3N, txtR3SToD, numR3SToD, txtR3I1ToD, numR3I1T, " + _
                                    "txtR3I1T, txtR3I1D, numR3I1R, txtR3I2ToD, numR3I2T, txtR3I2T, " + _
                                    "txtR3I2D, numR3I2R, numR3I2PT, txtR3I2PT, txtR3I2PD, numR3I2PR, " + _
                                    "txtR3I3ToD, numR3I3T, txtR3I3T, txtR3I3D, numR3I3R, numR3I3PT, " + _
                                    "txtR3I3PT, txtR3I3PD, numR3I3PR, txtR3FToD, numR3FT, txtR3FT, txtR3D, " + _
                                    "numR3R, numR3FPT, txtR3FPT, txtR3FPD, numR3FPR, txtStatus3, " + _
                                    "numR3Sort, numT2T, txtT2T, txtT2D, numT2R, numT3T, txtT3T, " + _
                                    "txtT3D, numT3R, txtStatusT, txtStatusR FROM tabCom"

            Dim SqlDa As OleDbDataAdapter = New OleDbDataAdapter(sqlSel, objConnRAC)
            If objDS.Tables.Contains("tabCom") Then objDS.Tables.Remove("tabCom")
            SqlDa.Fill(objDS, "tabCom")
            Dim dt As DataTable = objDS.Tables("tabCom")
            For Each row As DataRow In dt.Rows
                ' All points columns are cleared.
                row("numPtsAct") = DBNull.Value
                row("numPtsRace") = DBNull.Value
                row("numPtsECDisc") = DBNull.Value
                row("numPtsECOA") = DBNull.Value
                row("numPtsWCSL") = DBNull.Value
                ' Run 2's start, intermediate, penalty and final columns are emptied in the same
                ' pattern used for run 3 below.
                row("numR2N") = DBNull.Value
                row("txtR2SToD") = ""
                row("numR2SToD") = DBNull.Value
                row("txtR2I1ToD") = ""
                row("numR2I1T") = DBNull.Value
                row("txtR2I1T") = ""
                row("txtR2I1D") = ""
                row("numR2I1R") = DBNull.Value
                row("txtR2I2ToD") = ""
                row("numR2I2T") = DBNull.Value
                row("txtR2I2T") = ""
                row("txtR2I2D") = ""
                row("numR2I2R") = DBNull.Value
                row("numR2I2PT") = DBNull.Value
                row("txtR2I2PT") = ""
                row("txtR2I2PD") = ""
                row("numR2I2PR") = DBNull.Value
                row("txtR2I3ToD") = ""
                row("numR2I3T") = DBNull.Value
                row("txtR2I3T") = ""
                row("txtR2I3D") = ""
                row("numR2I3R") = DBNull.Value
                row("numR2I3PT") = DBNull.Value
                row("txtR2I3PT") = ""
                row("txtR2I3PD") = ""
                row("numR2I3PR") = DBNull.Value
                row("txtR2FToD") = DBNull.Value
                row("numR2FT") = DBNull.Value
                row("txtR2FT") = ""
                row("txtR2D") = ""
                row("numR2R") = DBNull.Value
                row("numR2FPT") = DBNull.Value
                row("txtR2FPT") = ""
                row("txtR2FPD") = ""
                row("numR2FPR") = DBNull.Value
                row("txtStatus2") = "PRE2"
                row("numR2Sort") = 0
                ' The second total is cleared together with run 2.
                row("numT2T") = DBNull.Value
                row("txtT2T") = ""
                row("txtT2D") = ""
                row("numT2R") = DBNull.Value

                ' Run 3 and the third total are emptied exactly as run 2 was.
                row("numR3N") = DBNull.Value
                row("txtR3SToD") = ""
                row("numR3SToD") = DBNull.Value
                row("txtR3I1ToD") = ""
                row("numR3I1T") = DBNull.Value
                row("txtR3I1T") = ""
                row("txtR3I1D") = ""
                row("numR3I1R") = DBNull.Value
                row("txtR3I2ToD") = ""
                row("numR3I2T") = DBNull.Value
                row("txtR3I2T") = ""
                row("txtR3I2D") = ""
                row("numR3I2R") = DBNull.Value
                row("numR3I2PT") = DBNull.Value
                row("txtR3I2PT") = ""
                row("txtR3I2PD") = ""
                row("numR3I2PR") = DBNull.Value
                row("txtR3I3ToD") = ""
                row("numR3I3T") = DBNull.Value
                row("txtR3I3T") = ""
                row("txtR3I3D") = ""
                row("numR3I3R") = DBNull.Value
                row("numR3I3PT") = DBNull.Value
                row("txtR3I3PT") = ""
                row("txtR3I3PD") = ""
                row("numR3I3PR") = DBNull.Value
                row("txtR3FToD") = DBNull.Value
                row("numR3FT") = DBNull.Value
                row("txtR3FT") = ""
                row("txtR3D") = ""
                row("numR3R") = DBNull.Value
                row("numR3FPT") = DBNull.Value
                row("txtR3FPT") = ""
                row("txtR3FPD") = ""
                row("numR3FPR") = DBNull.Value
                row("txtStatus3") = "PRE3"
                row("numR3Sort") = 0
                row("numT3T") = DBNull.Value
                row("txtT3T") = ""
                row("txtT3D") = ""
                row("numT3R") = DBNull.Value
                ' These copies run last, so run 2, run 3 and the total end with run 1's status and
                ' sort value, replacing the markers written above. For example, txtStatus1 "DNF1"
                ' with numR1Sort 4 leaves txtStatus2, txtStatus3 and txtStatusT as "DNF1", and
                ' both sort columns as 4.
                row("txtStatus2") = row("txtStatus1")
                row("numR2Sort") = row("numR1Sort")
                row("txtStatus3") = row("txtStatus1")
                row("numR3Sort") = row("numR1Sort")
                row("txtStatusT") = row("txtStatus1")
            Next
            ' The builder bases its update on this handler's column list, so columns that were not
            ' selected are left as they are in the database.
            Dim dbUpdate As OleDbCommandBuilder
            dbUpdate = New OleDbCommandBuilder(SqlDa)
            SqlDa.Update(dt)

            ' Besides the run flags, the three penalty values are zeroed here; the discipline
            ' change does not zero them.
            My.Settings.intRun = 1
            My.Settings.blnPenCalc = False
            My.Settings.dblPenAppl = 0
            My.Settings.dblPenCalculated = 0
            My.Settings.dblPenCalculation = 0
            My.Settings.blnPreRun2 = False
            My.Settings.blnPreRun3 = False
            My.Settings.blnRun2 = False
            My.Settings.blnRun3 = False

            Me.cboDisc.Enabled = True

            Cursor.Current = Cursors.Default

            MessageBox.Show("Extraction of run 1 completed!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End Sub

    ''' <summary>
    ''' Makes run 2 the new run 1. It copies run 2's columns into run 1, translates run 2's status
    ''' into a run-1 status, fills the first total from run 2's final values, then clears run 2 and
    ''' the second total.
    ''' </summary>
    Private Sub btnExtractRun2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExtractRun2.Click
        If MessageBox.Show("Attention!" & vbCrLf & "If you extract run 2, all runtimes of run 1 will be erased." & vbCrLf & "All run-informations of run 2 will take over to run 1, the status of the race will set after run 1." & vbCrLf & vbCrLf & "Do you really want to extract run 2?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then

            Cursor.Current = Cursors.WaitCursor

            If File.Exists(Application.StartupPath & "\DATA\ImpComp.xml") Then
                File.Delete(Application.StartupPath & "\DATA\ImpComp.xml")
            End If

            Dim sqlSel As String
            ' No run-3 columns are selected, so run 3 stays as stored. The third total is selected
            ' but never written, so it keeps its values.
            sqlSel = "SELECT CompID, numBIB, numPtsAct, numPtsRace, numPtsECDisc, " + _
                                    "numPtsECOA, numPtsWCSL, numR1N, txtR1SToD, numR1SToD, " + _
                                    "txtR1I1ToD, numR1I1T, txtR1I1T, txtR1I1D, numR1I1R, " + _
                                    "txtR1I2ToD, numR1I2T, txtR1I2T, txtR1I2D, numR1I2R, numR1I2PT, " + _
                                    "txtR1I2PT, txtR1I2PD, numR1I2PR, txtR1I3ToD, numR1I3T, " + _
                                    "txtR1I3T, txtR1I3D, numR1I3R, numR1I3PT, txtR1I3PT, txtR1I3PD, " + _
                                    "numR1I3PR, txtR1FToD, numR1FT, txtR1FT, txtR1D, numR1R, " + _
                                    "numR1FPT, txtR1FPT, txtR1FPD, numR1FPR, txtStatus1, " + _
                                    "numR1Sort, numR2N, txtR2SToD, numR2SToD, txtR2I1ToD, numR2I1T, " + _
                                    "txtR2I1T, txtR2I1D, numR2I1R, txtR2I2ToD, numR2I2T, txtR2I2T, " + _
                                    "txtR2I2D, numR2I2R, numR2I2PT, txtR2I2PT, txtR2I2PD, numR2I2PR, " + _
                                    "txtR2I3ToD, numR2I3T, txtR2I3T, txtR2I3D, numR2I3R, numR2I3PT, " + _
                                    "txtR2I3PT, txtR2I3PD, numR2I3PR, txtR2FToD, numR2FT, txtR2FT, " + _
                                    "txtR2D, numR2R, numR2FPT, txtR2FPT, txtR2FPD, numR2FPR, " + _
                                    "txtStatus2, numR2Sort, numT1T, txtT1T, txtT1D, numT1R, numT2T, " + _
                                    "txtT2T, txtT2D, numT2R, numT3T, txtT3T, txtT3D, numT3R, " + _
                                    "txtStatusT, txtStatusR FROM tabCom"

            Dim SqlDa As OleDbDataAdapter = New OleDbDataAdapter(sqlSel, objConnRAC)
            If objDS.Tables.Contains("tabCom") Then objDS.Tables.Remove("tabCom")
            SqlDa.Fill(objDS, "tabCom")
            Dim dt As DataTable = objDS.Tables("tabCom")
            For Each row As DataRow In dt.Rows
                row("numPtsAct") = DBNull.Value
                row("numPtsRace") = DBNull.Value
                row("numPtsECDisc") = DBNull.Value
                row("numPtsECOA") = DBNull.Value
                row("numPtsWCSL") = DBNull.Value
                ' Copying happens before the clearing further down. Reversing the order would copy
                ' empty values into run 1.
                row("numR1N") = row("numR2N")
                row("txtR1SToD") = row("txtR2SToD")
                row("numR1SToD") = row("numR2SToD")
                row("txtR1I1ToD") = row("txtR2I1ToD")
                row("numR1I1T") = row("numR2I1T")
                row("txtR1I1T") = row("txtR2I1T")
                row("txtR1I1D") = row("txtR2I1D")
                row("numR1I1R") = row("numR2I1R")
                row("txtR1I2ToD") = row("txtR2I2ToD")
                row("numR1I2T") = row("numR2I2T")
                row("txtR1I2T") = row("txtR2I2T")
                row("txtR1I2D") = row("txtR2I2D")
                row("numR1I2R") = row("numR2I2R")
                row("numR1I2PT") = row("numR2I2PT")
                row("txtR1I2PT") = row("txtR2I2PT")
                row("txtR1I2PD") = row("txtR2I2PD")
                row("numR1I2PR") = row("numR2I2PR")
                row("txtR1I3ToD") = row("txtR2I3ToD")
                row("numR1I3T") = row("numR2I3T")
                row("txtR1I3T") = row("txtR2I3T")
                row("txtR1I3D") = row("txtR2I3D")
                row("numR1I3R") = row("numR2I3R")
                row("numR1I3PT") = row("numR2I3PT")
                row("txtR1I3PT") = row("txtR2I3PT")
                row("txtR1I3PD") = row("txtR2I3PD")
                row("numR1I3PR") = row("numR2I3PR")
                row("txtR1FToD") = row("txtR2FToD")
                row("numR1FT") = row("numR2FT")
                row("txtR1FT") = row("txtR2FT")
                row("txtR1D") = row("txtR2D")
                row("numR1R") = row("numR2R")
                row("numR1FPT") = row("numR2FPT")
                row("txtR1FPT") = row("txtR2FPT")
                row("txtR1FPD") = row("txtR2FPD")
                row("numR1FPR") = row("numR2FPR")
                ' Translates run 2's status into its run-1 form and sets the run-1 sort value. For
                ' example, "OK2" becomes "OK1" with 1, "DNF2" becomes "DNF1" with 4, and "DSQ2"
                ' becomes "DSQ1" with 5. "DNS2", and the run-1 forms "DNF1", "DSQ1" and "DNS1",
                ' all become "DNS1" with 7. Both "NPS1" and "NPS2" become "NPS1" with 6.
                Select Case row("txtStatus2")
                    Case "OK1"
                        row("txtStatus1") = "OK1"
                        row("numR1Sort") = 1
                    Case "OK2"
                        row("txtStatus1") = "OK1"
                        row("numR1Sort") = 1
                    Case "DNS1"
                        row("txtStatus1") = "DNS1"
                        row("numR1Sort") = 7
                    Case "DNS2"
                        row("txtStatus1") = "DNS1"
                        row("numR1Sort") = 7
                    Case "DNF1"
                        row("txtStatus1") = "DNS1"
                        row("numR1Sort") = 7
                    Case "DNF2"
                        row("txtStatus1") = "DNF1"
                        row("numR1Sort") = 4
                    Case "DSQ1"
                        row("txtStatus1") = "DNS1"
                        row("numR1Sort") = 7
                    Case "DSQ2"
                        row("txtStatus1") = "DSQ1"
                        row("numR1Sort") = 5
                    Case "NPS1"
                        row("txtStatus1") = "NPS1"
                        row("numR1Sort") = 6
                    Case "NPS2"
                        row("txtStatus1") = "NPS1"
                        row("numR1Sort") = 6
                    ' "DNQ2" is folded into "DNS1" with sort value 7, the same as a non-starter.
                    Case "DNQ2"
                        row("txtStatus1") = "DNS1"
                        row("numR1Sort") = 7
                    ' Any other status, such as "PRE2", is copied unchanged together with run 2's
                    ' sort value.
                    Case Else
                        row("txtStatus1") = row("txtStatus2")
                        row("numR1Sort") = row("numR2Sort")
                End Select

                row("numT1T") = row("numR2FT")
                row("txtT1T") = row("txtR2FT")
                row("txtT1D") = row("txtR2D")
                row("numT1R") = row("numR2R")


                ' Run 2 is emptied in the same pattern used by the run-1 extract.
                row("numR2N") = DBNull.Value
                row("txtR2SToD") = ""
                row("numR2SToD") = DBNull.Value
                row("txtR2I1ToD") = ""
                row("numR2I1T") = DBNull.Value
                row("txtR2I1T") = ""
                row("txtR2I1D") = ""
                row("numR2I1R") = DBNull.Value
                row("txtR2I2ToD") = ""
                row("numR2I2T") = DBNull.Value
                row("txtR2I2T") = ""
                row("txtR2I2D") = ""
                row("numR2I2R") = DBNull.Value
                row("numR2I2PT") = DBNull.Value
                row("txtR2I2PT") = ""
                row("txtR2I2PD") = ""
                row("numR2I2PR") = DBNull.Value
                row("txtR2I3ToD") = ""
                row("numR2I3T") = DBNull.Value
                row("txtR2I3T") = ""
                row("txtR2I3D") = ""
                row("numR2I3R") = DBNull.Value
                row("numR2I3PT") = DBNull.Value
                row("txtR2I3PT") = ""
                row("txtR2I3PD") = ""
                row("numR2I3PR") = DBNull.Value
                row("txtR2FToD") = DBNull.Value
                row("numR2FT") = DBNull.Value
                row("txtR2FT") = ""
                row("txtR2D") = ""
                row("numR2R") = DBNull.Value
                row("numR2FPT") = DBNull.Value
                row("txtR2FPT") = ""
                row("txtR2FPD") = ""
                row("numR2FPR") = DBNull.Value

                row("numT2T") = DBNull.Value
                row("txtT2T") = ""
                row("txtT2D") = ""
                row("numT2R") = DBNull.Value


                ' Run 2 and the total then take the status and sort value just computed for run 1.
                ' For example, "OK2" ends as "OK1" with sort value 1 in run 1, run 2 and the
                ' total.
                row("txtStatus2") = row("txtStatus1")
                row("numR2Sort") = row("numR1Sort")
                row("txtStatusT") = row("txtStatus1")

            Next
            ' The update covers only the columns in this handler's select list, so run 3 in the
            ' database is untouched.
            Dim dbUpdate As OleDbCommandBuilder
            dbUpdate = New OleDbCommandBuilder(SqlDa)
            SqlDa.Update(dt)

            ' The run state is reset the same way as after extracting run 1.
            My.Settings.intRun = 1
            My.Settings.blnPenCalc = False
            My.Settings.dblPenAppl = 0
            My.Settings.dblPenCalculated = 0
            My.Settings.dblPenCalculation = 0
            My.Settings.blnPreRun2 = False
            My.Settings.blnPreRun3 = False
            My.Settings.blnRun2 = False
            My.Settings.blnRun3 = False

            Me.cboDisc.Enabled = True

            Cursor.Current = Cursors.Default

            MessageBox.Show("Extraction of run 2 completed!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End Sub

    ''' <summary>
    ''' Fires on both text and selection changes. When no list item is selected, SelectedItem is
    ''' Nothing, and the setting receives Nothing.
    ''' </summary>
    Private Sub cboDisc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDisc.TextChanged, cboDisc.SelectedIndexChanged
        My.Settings.strDisc = Me.cboDisc.SelectedItem
    End Sub

    ''' <summary>
    ''' Writing "W" into txtGen also updates the bound txtRaceGen column of the current row. The
    ''' setting is changed at the same time.
    ''' </summary>
    Private Sub rbtL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtL.Click
        If Me.rbtL.Checked Then
            Me.txtGen.Text = "W"
            My.Settings.strGender = "W"
        End If
    End Sub

    ''' <summary>
    ''' Same as rbtL_Click, but with "M".
    ''' </summary>
    Private Sub rbtM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtM.Click
        If rbtM.Checked Then
            Me.txtGen.Text = "M"
            My.Settings.strGender = "M"
        End If
    End Sub

    ''' <summary>
    ''' Matches the 19 categories added in Load.
    ''' </summary>
    Private Sub cboRacCat_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboRacCat.Leave
        ' Levels run from 0 for the top categories to 4 for ENL. Text matching no case, free-typed
        ' text included, leaves intRaceLevel as it was.
        Select Case Me.cboRacCat.Text
            Case "OWG", "WSC", "WC"
                My.Settings.intRaceLevel = 0
            Case "WJC", "ANC", "EC", "FEC", "NAC", "SAC", "UVS"
                My.Settings.intRaceLevel = 1
            Case "NC"
                My.Settings.intRaceLevel = 2
            Case "FIS", "JUN", "NJC", "NJR", "CIT", "UNI", "CHI"
                My.Settings.intRaceLevel = 3
            Case "ENL"
                My.Settings.intRaceLevel = 4
        End Select
    End Sub

    ''' <summary>
    ''' The setting is updated only when the field is left. A value loaded through the binding does
    ''' not reach the setting until the user passes through the field.
    ''' </summary>
    Private Sub txtRacName1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRacName1.Leave
        My.Settings.strRaceName1 = Me.txtRacName1.Text
    End Sub

    ''' <summary>
    ''' Same leave-only update as the race name.
    ''' </summary>
    Private Sub txtPlace_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPlace.Leave
        My.Settings.strPlace = Me.txtPlace.Text
    End Sub

    ''' <summary>
    ''' Stores the picker's text, in its display format, rather than a date value.
    ''' </summary>
    Private Sub dtpDate_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDate.Leave
        My.Settings.datDate = Me.dtpDate.Text
    End Sub

    ''' <summary>
    ''' An empty codex is accepted without a warning. Any other length than four, for example "123",
    ''' shows a warning but is still stored in the setting.
    ''' </summary>
    Private Sub txtCodex_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodex.Leave
        If Me.txtCodex.Text = "" Then
        ElseIf Me.txtCodex.Text.Length <> 4 Then
            MessageBox.Show("ATTENTION:" & vbCrLf & vbCrLf & "The Codex has not a length of 4 characters!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        My.Settings.strCompCodex = Me.txtCodex.Text
    End Sub

    ''' <summary>
    ''' txtWeather is bound to txtWeatherValue, so the code written here ends up in tabRac, for
    ''' example "partially cloudy" as "pcl". An empty selection, or one matching no case, leaves the
    ''' existing code in place.
    ''' </summary>
    Private Sub cboWeather_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboWeather.Leave
        Select Case Me.cboWeather.SelectedItem
            Case ""
                Exit Sub
            Case "sunny"
                Me.txtWeather.Text = "sun"
            Case "partially cloudy"
                Me.txtWeather.Text = "pcl"
            Case "cloudy"
                Me.txtWeather.Text = "clo"
            Case "snowing"
                Me.txtWeather.Text = "sno"
            Case "raining"
                Me.txtWeather.Text = "rai"
            Case "foggy"
                Me.txtWeather.Text = "fog"
            Case "clear night"
                Me.txtWeather.Text = "clr"
        End Select
    End Sub

    ''' <summary>
    ''' Same scheme as the weather codes: the code goes through txtSnow's binding to txtSnowValue,
    ''' for example "wet &amp; powder" as "wt_pwd". An unmatched selection leaves txtSnow unchanged.
    ''' </summary>
    Private Sub cboSnow_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSnow.Leave
        Select Case Me.cboSnow.SelectedItem
            Case "soft"
                Me.txtSnow.Text = "sft"
            Case "wet & powder"
                Me.txtSnow.Text = "wt_pwd"
            Case "wet"
                Me.txtSnow.Text = "wt"
            Case "compact"
                Me.txtSnow.Text = "cmp"
            Case "fine grained"
                Me.txtSnow.Text = "f_g"
            Case "granular"
                Me.txtSnow.Text = "grn"
            Case "hard"
                Me.txtSnow.Text = "hrd"
            Case "hard packed"
                Me.txtSnow.Text = "hrd_p"
            Case "hard packed variable"
                Me.txtSnow.Text = "hrd_p_v"
            Case "icy"
                Me.txtSnow.Text = "icy"
            Case "packed"
                Me.txtSnow.Text = "p"
            Case "packed powder"
                Me.txtSnow.Text = "ppwd"
            Case "powder"
                Me.txtSnow.Text = "pwd"
            Case "spring conditions"
                Me.txtSnow.Text = "sp_c"
            Case "salted"
                Me.txtSnow.Text = "salt"
        End Select
    End Sub

    ''' <summary>
    ''' Saves the race information when the form closes, using the commands prepared at the end of
    ''' Load.
    ''' </summary>
    Private Sub frmRacInf_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Commits the edit still pending in the current bound row. Without this, the latest
        ' changes would not be written.
        objBS.EndEdit()
        objDS = objBS.DataSource
        ' Select with no filter returns every row of tabRac. Update writes only the rows whose
        ' state shows a change.
        Dim objrow As DataRow() = objDS.Tables("tabRac").Select()
        objDA.Update(objrow)
    End Sub

End Class
