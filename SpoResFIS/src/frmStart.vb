''' <summary>
''' Start page that manages the race working copy and the license display. Every race is edited
''' through one working database, SpoRes.accdb in the program folder: New copies the SpoResNEW.accdb
''' template over it, Open copies a chosen file over it, and Save and Save As copy it back out to
''' strDataPath and strFileName. My.Settings.blnRaceSaved is the shared flag that New, Open and End
''' read to decide whether the working copy may be dropped without asking; the save paths set it
''' True after their copy. License state lives in strLicenseHolder and strLicenseCode, checked by
''' clsGeneral.CheckLicense, which decides whether the parent title shows DEMO-Version.
''' </summary>
Public Class frmStart

    Private Sub frmStart_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim sName As String = ""
        Dim sCode As String = ""
        sName = My.Settings.strLicenseHolder
        sCode = My.Settings.strLicenseCode

        ' An empty holder or code is reset to the DEMO-Version marker without calling
        ' CheckLicense. Only a filled pair is checked, and a failed check changes just the title,
        ' leaving the stored settings as they are.
        If IsDBNull(sName) Or sName = "" Or IsDBNull(sCode) Or sCode = "" Then
            My.Settings.strLicenseHolder = "DEMO-Version"
            My.Settings.strLicenseCode = ""
            Me.ParentForm.Text = Application.ProductName & " - " & Application.ProductVersion & " - " & "DEMO-Version" & " - " & My.Settings.strRaceFile
        Else
            If clsGeneral.CheckLicense(sName, sCode) = True Then
                Me.ParentForm.Text = Application.ProductName & " - " & Application.ProductVersion & " - " & My.Settings.strRaceFile
            Else
                Me.ParentForm.Text = Application.ProductName & " - " & Application.ProductVersion & " - " & "DEMO-Version" & " - " & My.Settings.strRaceFile
            End If
        End If
        lblVersion.Text = "Version: " & Application.ProductVersion
        ' sName is the value read at load, so a license that was just reset shows a blank holder
        ' here rather than DEMO-Version.
        lblLicenseInfo.Text = "Licensed to  " & sName
        ' Info.txt must exist in the program folder, because ReadAllText throws when the file is
        ' missing.
        txtInfo.Text = System.IO.File.ReadAllText(Application.StartupPath & "\Info.txt")
    End Sub

    Private Sub mnuCreate_Click(sender As Object, e As EventArgs) Handles mnuCreate.Click

        ' A working copy that is not marked saved is discarded only after the user agrees. The
        ' FisLiveTiming folder is emptied with it and the sequence set to 0. Answering No leaves
        ' everything untouched.
        If System.IO.File.Exists(Application.StartupPath & "\SpoRes.accdb") And My.Settings.blnRaceSaved = False Then
            If MessageBox.Show("There is a race-file still open." & vbNewLine & "Do you want to close this race?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                IO.File.Delete(Application.StartupPath & "\SpoRes.accdb")
                Dim asFiles() As String
                asFiles = IO.Directory.GetFiles(Application.StartupPath & "\FisLiveTiming")

                For Each sFile In asFiles
                    IO.File.Delete(sFile)
                Next
                My.Settings.intFisSequence = 0
            Else
                Exit Sub
            End If
        End If

        ' Both DATA files are deleted whether or not an earlier race was discarded. The Exists
        ' checks keep Delete from running on absent files.
        If System.IO.File.Exists(Application.StartupPath & "\DATA\ImpComp.xml") Then
            System.IO.File.Delete(Application.StartupPath & "\DATA\ImpComp.xml")
        End If

        If System.IO.File.Exists(Application.StartupPath & "\DATA\PenaltyCalculation.xml") Then
            System.IO.File.Delete(Application.StartupPath & "\DATA\PenaltyCalculation.xml")
        End If

        My.Settings.dblPenAppl = 0.0
        ' A new race starts the sequence at 1, so after a discard the 0 set above is replaced
        ' here.
        My.Settings.intFisSequence = 1

        Me.Cursor = Cursors.WaitCursor

        ' The template overwrites any existing working copy, and LoadSysPara is called only once
        ' the copy has finished.
        System.IO.File.Copy(Application.StartupPath & "\SpoResNEW.accdb", Application.StartupPath & "\SpoRes.accdb", True)
        Call frmMain.LoadSysPara()

        ' strRaceFile is not changed here, so the title keeps whatever race path was last stored.
        My.Settings.strVersion = Application.ProductVersion
        My.Settings.strDisc = ""
        My.Settings.strGender = ""
        Me.ParentForm.Text = Application.ProductName & " - " & Application.ProductVersion & " - " & My.Settings.strRaceFile
        clsGeneral.MainStatusInfo("New race generated!")
        ' pnlMain is found by name on the parent form and enabled only once a working copy exists.
        Me.ParentForm.Controls("pnlMain").Enabled = True
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub mnuOpen_Click(sender As Object, e As EventArgs) Handles mnuOpen.Click

        ' Uses the same discard rule as New, but intFisSequence is not set to 1 later. It stays 0
        ' after a discard, or keeps its earlier value otherwise.
        If System.IO.File.Exists(Application.StartupPath & "\SpoRes.accdb") And My.Settings.blnRaceSaved = False Then
            If MessageBox.Show("There is a race-file still open." & vbNewLine & "Do you want to close this race without save the datas?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                IO.File.Delete(Application.StartupPath & "\SpoRes.accdb")
                Dim asFiles() As String
                asFiles = IO.Directory.GetFiles(Application.StartupPath & "\FisLiveTiming")

                For Each sFile In asFiles
                    IO.File.Delete(sFile)
                Next
                My.Settings.intFisSequence = 0
            Else
                Exit Sub
            End If
        End If

        If System.IO.File.Exists(Application.StartupPath & "\DATA\ImpComp.xml") Then
            System.IO.File.Delete(Application.StartupPath & "\DATA\ImpComp.xml")
        End If

        If System.IO.File.Exists(Application.StartupPath & "\DATA\PenaltyCalculation.xml") Then
            System.IO.File.Delete(Application.StartupPath & "\DATA\PenaltyCalculation.xml")
        End If

        My.Settings.dblPenAppl = 0.0

        Dim ofdRace As New OpenFileDialog
        With ofdRace
            .Title = "Select a race-file:"
            .InitialDirectory = My.Settings.strDataPath
            .Filter = "SpoRes-race-file|*.accdb"
            .Multiselect = False
            ' Cancelling the dialog still leaves the DATA files deleted and the penalty value at
            ' 0, with no race loaded.
            If .ShowDialog = DialogResult.OK Then
                My.Settings.strRaceFile = ofdRace.FileName
                Me.Cursor = Cursors.WaitCursor
                ' The chosen file is copied, not opened in place. Edits go to the working copy
                ' until Save writes it back to the path stored in the settings.
                System.IO.File.Copy(My.Settings.strRaceFile, Application.StartupPath & "\SpoRes.accdb", True)
                Call frmMain.LoadSysPara()
                Me.ParentForm.Text = Application.ProductName & " - " & Application.ProductVersion & " - " & My.Settings.strRaceFile
                Me.ParentForm.Controls("pnlMain").Enabled = True
                Me.Cursor = Cursors.Default
            End If
        End With
    End Sub

    Private Sub mnuSave_Click(sender As Object, e As EventArgs) Handles mnuSave.Click
        Me.Cursor = Cursors.WaitCursor

        ' Without a working copy nothing is saved, and only the message below is shown.
        If System.IO.File.Exists(Application.StartupPath & "\SpoRes.accdb") Then
            ' SaveSysPara is called before any file copy. In the NEW RACE branch it is called
            ' again after the new name has been stored.
            Call frmMain.SaveSysPara()

            ' The literal NEW RACE in strFileName marks a race with no chosen file yet, and that
            ' case is handled like Save As.
            If My.Settings.strFileName = "NEW RACE" Then
                Dim sfdRace As New SaveFileDialog
                Dim sFile As String = ""
                Dim sPath As String = ""
                With sfdRace
                    .Title = "Save race as - Select a race-file:"
                    .InitialDirectory = My.Settings.strDataPath
                    .Filter = "SpoRes-race-file|*.accdb"
                    If .ShowDialog = DialogResult.OK Then
                        sFile = sfdRace.FileName
                        sPath = IO.Path.GetDirectoryName(sFile)
                        sFile = IO.Path.GetFileName(sFile)

                        If IO.File.Exists(sFile) Then
                            If MessageBox.Show("A race with this name is already in existance." & vbNewLine & "Do you want to overwrite the existing race?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                        End If
                        ' The path, name and full race path are stored before the copy, so the
                        ' SaveSysPara call below runs with the new name.
                        My.Settings.strDataPath = sPath
                        My.Settings.strFileName = sFile
                        My.Settings.strRaceFile = sfdRace.FileName
                        Call frmMain.SaveSysPara()

                        ' Copy overwrites the target, and blnRaceSaved becomes True only after the
                        ' copy returns.
                        System.IO.File.Copy(Application.StartupPath & "\SpoRes.accdb", sPath & "\" & sFile, True)
                        My.Settings.blnRaceSaved = True
                    End If
                End With
                Me.Cursor = Cursors.Default
                Me.ParentForm.Text = Application.ProductName & " - " & Application.ProductVersion & " - " & My.Settings.strRaceFile
            Else
                ' A saved race is written back to strDataPath plus strFileName. For example,
                ' D:\Races and Slalom.accdb give D:\Races\Slalom.accdb. A missing folder shows an
                ' error and leaves blnRaceSaved unchanged.
                If System.IO.Directory.Exists(My.Settings.strDataPath) Then
                    System.IO.File.Copy(Application.StartupPath & "\SpoRes.accdb", My.Settings.strDataPath & "\" & My.Settings.strFileName, True)
                    Me.ParentForm.Text = Application.ProductName & " - " & Application.ProductVersion & " - " & My.Settings.strRaceFile
                    My.Settings.blnRaceSaved = True
                Else
                    MessageBox.Show("Destination-File not correct!", "SpoResFIS", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                End If
            End If
        Else
            MessageBox.Show("There is no race open!", "Missing Race", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub mnuSaveAs_Click(sender As Object, e As EventArgs) Handles mnuSaveAs.Click
        Dim sfdRace As New SaveFileDialog
        Dim sFile As String = ""
        Dim sPath As String = ""
        With sfdRace
            .Title = "Save race as - Select a race-file:"
            .InitialDirectory = My.Settings.strDataPath
            .Filter = "SpoRes-race-file|*.accdb"
            ' OverwritePrompt is off, so the only overwrite question is the message box below,
            ' which checks the full chosen path.
            .OverwritePrompt = False
            If .ShowDialog = DialogResult.OK Then
                sFile = sfdRace.FileName
                sPath = IO.Path.GetDirectoryName(sFile)
                sFile = IO.Path.GetFileName(sFile)

                If IO.File.Exists(sPath & "\" & sFile) Then
                    ' Answering No exits before any setting changes.
                    If MessageBox.Show("A race with this name is already in existance." & vbNewLine & "Do you want to overwrite the existing race?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                        Exit Sub
                    End If
                End If
                My.Settings.strDataPath = sPath
                My.Settings.strFileName = sFile
                My.Settings.strRaceFile = sfdRace.FileName
                Call frmMain.SaveSysPara()

                System.IO.File.Copy(Application.StartupPath & "\SpoRes.accdb", sPath & "\" & sFile, True)
                My.Settings.blnRaceSaved = True
            End If
        End With
        ' The title is refreshed even when the dialog was cancelled, showing the unchanged
        ' strRaceFile.
        Me.ParentForm.Text = Application.ProductName & " - " & Application.ProductVersion & " - " & My.Settings.strRaceFile
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub mnuInfo_Click(sender As Object, e As EventArgs) Handles mnuInfo.Click
        ' CBool of CheckState maps Unchecked (0) to False, and Checked (1) or Indeterminate (2) to
        ' True.
        txtInfo.Visible = CBool(mnuInfo.CheckState)
    End Sub

    Private Sub mnuRegistration_Click(sender As Object, e As EventArgs) Handles mnuRegistration.Click
        grpRegistration.Visible = CBool(mnuRegistration.CheckState)

        ' The text boxes are refilled from the stored settings on every click, which discards any
        ' unsaved typing in them.
        txtLicenseHolder.Text = My.Settings.strLicenseHolder
        txtLicenseCode.Text = My.Settings.strLicenseCode

        ' The button colour shows whether the stored pair, not the typed one, passes the license
        ' check.
        If clsGeneral.CheckLicense(My.Settings.strLicenseHolder, My.Settings.strLicenseCode) = True Then
            btnRegistration.BackColor = Color.DarkGreen
        Else
            btnRegistration.BackColor = Color.DarkRed
        End If
    End Sub


    Private Sub btnRegistration_Click(sender As Object, e As EventArgs) Handles btnRegistration.Click
        Const conTrue As Boolean = True

        ' blnKeyOK is the constant True, so the inner comparison holds whenever the outer check
        ' passed.
        Dim blnKeyOK = conTrue
        Dim blnKeyIfo = clsGeneral.CheckLicense(txtLicenseHolder.Text, txtLicenseCode.Text)
        ' A failed check discards the stored license, not only the typed entry, and returns the
        ' program to DEMO-Version.
        If blnKeyIfo = False Then
            My.Settings.strLicenseHolder = "DEMO-Version"
            My.Settings.strLicenseCode = ""
            btnRegistration.BackColor = Color.DarkRed
            Me.ParentForm.Text = Application.ProductName & " - " & Application.ProductVersion & " - " & "DEMO-Version" & " - " & My.Settings.strRaceFile
        Else
            If blnKeyIfo = blnKeyOK Then
                ' A valid key stores the typed holder and code exactly as entered.
                My.Settings.strLicenseHolder = txtLicenseHolder.Text
                My.Settings.strLicenseCode = txtLicenseCode.Text
                btnRegistration.BackColor = Color.DarkGreen
                Me.ParentForm.Text = Application.ProductName & " - " & Application.ProductVersion & " - " & My.Settings.strRaceFile
            End If
        End If

        ' After a failed check the label reads Licensed to DEMO-Version.
        lblLicenseInfo.Text = "Licensed to  " & My.Settings.strLicenseHolder

    End Sub

    Private Sub mnuEnd_Click(sender As Object, e As EventArgs) Handles mnuEnd.Click
        ' Unsaved data needs confirmation, and answering No cancels the exit.
        If My.Settings.blnRaceSaved = False Then
            If MessageBox.Show("There are not stored data on the system." & vbNewLine & "Do you want to erase this data?", Application.ProductName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
        End If
        ' On every confirmed exit the working copy is deleted, whether it was saved or not.
        If System.IO.File.Exists(Application.StartupPath & "\SpoRes.accdb") Then
            System.IO.File.Delete(Application.StartupPath & "\SpoRes.accdb")
        End If
        ' The flag is left True for the next session, when no working copy remains.
        My.Settings.blnRaceSaved = True
        Application.Exit()
    End Sub
End Class
