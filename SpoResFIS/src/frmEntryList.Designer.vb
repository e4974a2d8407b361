<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntryList
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblTitel = New System.Windows.Forms.Label()
        Me.btnELPoints = New System.Windows.Forms.Button()
        Me.btnELNationAZ = New System.Windows.Forms.Button()
        Me.chkDesign = New System.Windows.Forms.CheckBox()
        Me.btnELPageNation = New System.Windows.Forms.Button()
        Me.btnELCustomized = New System.Windows.Forms.Button()
        Me.btnELLabel1 = New System.Windows.Forms.Button()
        Me.LL = New combit.ListLabel22.ListLabel(Me.components)
        Me.llpcPrintEntryList = New combit.ListLabel22.ListLabelPreviewControl(Me.components)
        Me.btnELLabel2 = New System.Windows.Forms.Button()
        Me.ttEntryList = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnELLabel3 = New System.Windows.Forms.Button()
        Me.btnELNationList = New System.Windows.Forms.Button()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.btnELNationRnk = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblTitel
        '
        Me.lblTitel.BackColor = System.Drawing.Color.Navy
        Me.lblTitel.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitel.Font = New System.Drawing.Font("Arial Black", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitel.ForeColor = System.Drawing.Color.White
        Me.lblTitel.Location = New System.Drawing.Point(0, 0)
        Me.lblTitel.Name = "lblTitel"
        Me.lblTitel.Size = New System.Drawing.Size(484, 30)
        Me.lblTitel.TabIndex = 1
        Me.lblTitel.Text = "Entry List:"
        Me.lblTitel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnELPoints
        '
        Me.btnELPoints.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnELPoints.ForeColor = System.Drawing.Color.Navy
        Me.btnELPoints.Location = New System.Drawing.Point(4, 65)
        Me.btnELPoints.Name = "btnELPoints"
        Me.btnELPoints.Size = New System.Drawing.Size(140, 25)
        Me.btnELPoints.TabIndex = 18
        Me.btnELPoints.Text = "... by Points"
        Me.btnELPoints.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnELPoints.UseVisualStyleBackColor = True
        '
        'btnELNationAZ
        '
        Me.btnELNationAZ.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnELNationAZ.ForeColor = System.Drawing.Color.Navy
        Me.btnELNationAZ.Location = New System.Drawing.Point(4, 96)
        Me.btnELNationAZ.Name = "btnELNationAZ"
        Me.btnELNationAZ.Size = New System.Drawing.Size(140, 25)
        Me.btnELNationAZ.TabIndex = 19
        Me.btnELNationAZ.Text = "... by Nation / A-Z"
        Me.btnELNationAZ.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnELNationAZ.UseVisualStyleBackColor = True
        '
        'chkDesign
        '
        Me.chkDesign.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkDesign.AutoSize = True
        Me.chkDesign.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDesign.ForeColor = System.Drawing.Color.Navy
        Me.chkDesign.Location = New System.Drawing.Point(4, 444)
        Me.chkDesign.Name = "chkDesign"
        Me.chkDesign.Size = New System.Drawing.Size(65, 19)
        Me.chkDesign.TabIndex = 20
        Me.chkDesign.Text = "Design"
        Me.chkDesign.UseVisualStyleBackColor = True
        '
        'btnELPageNation
        '
        Me.btnELPageNation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnELPageNation.ForeColor = System.Drawing.Color.Navy
        Me.btnELPageNation.Location = New System.Drawing.Point(4, 158)
        Me.btnELPageNation.Name = "btnELPageNation"
        Me.btnELPageNation.Size = New System.Drawing.Size(140, 25)
        Me.btnELPageNation.TabIndex = 21
        Me.btnELPageNation.Text = "... Page by Nation"
        Me.btnELPageNation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnELPageNation.UseVisualStyleBackColor = True
        '
        'btnELCustomized
        '
        Me.btnELCustomized.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnELCustomized.Enabled = False
        Me.btnELCustomized.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnELCustomized.ForeColor = System.Drawing.Color.Navy
        Me.btnELCustomized.Location = New System.Drawing.Point(4, 413)
        Me.btnELCustomized.Name = "btnELCustomized"
        Me.btnELCustomized.Size = New System.Drawing.Size(140, 25)
        Me.btnELCustomized.TabIndex = 32
        Me.btnELCustomized.Text = "... customized"
        Me.btnELCustomized.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnELCustomized.UseVisualStyleBackColor = True
        '
        'btnELLabel1
        '
        Me.btnELLabel1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnELLabel1.ForeColor = System.Drawing.Color.Navy
        Me.btnELLabel1.Location = New System.Drawing.Point(4, 189)
        Me.btnELLabel1.Name = "btnELLabel1"
        Me.btnELLabel1.Size = New System.Drawing.Size(140, 25)
        Me.btnELLabel1.TabIndex = 33
        Me.btnELLabel1.Text = "Label: 210/70 mm"
        Me.btnELLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttEntryList.SetToolTip(Me.btnELLabel1, "A4 breit" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4   Zeilen")
        Me.btnELLabel1.UseVisualStyleBackColor = True
        '
        'LL
        '
        Me.LL.AutoDestination = CType(512, combit.ListLabel22.LlPrintMode)
        Me.LL.AutoPrinterSettingsStream = Nothing
        Me.LL.AutoProjectStream = Nothing
        Me.LL.AutoShowSelectFile = False
        Me.LL.DrilldownAvailable = True
        Me.LL.EMFResolution = 100
        Me.LL.FileRepository = Nothing
        Me.LL.LicensingInfo = "OMqjD"
        Me.LL.LockNextChar = CType(8288, Short)
        Me.LL.MaxRTFVersion = 65280
        Me.LL.NewDataBindingMode = True
        Me.LL.PhantomSpace = CType(8203, Short)
        Me.LL.PreviewControl = Nothing
        Me.LL.Unit = CType(5, combit.ListLabel22.LlUnits)
        Me.LL.UseHardwareCopiesForLabels = False
        Me.LL.UseTableSchemaForDesignMode = False
        '
        'llpcPrintEntryList
        '
        Me.llpcPrintEntryList.AllowRbuttonUsage = True
        Me.llpcPrintEntryList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.llpcPrintEntryList.BackColor = System.Drawing.Color.White
        Me.llpcPrintEntryList.CurrentPage = 0
        Me.llpcPrintEntryList.ForceReadOnly = False
        Me.llpcPrintEntryList.Location = New System.Drawing.Point(150, 33)
        Me.llpcPrintEntryList.Name = "llpcPrintEntryList"
        Me.llpcPrintEntryList.Size = New System.Drawing.Size(334, 430)
        Me.llpcPrintEntryList.SlideshowMode = False
        Me.llpcPrintEntryList.TabIndex = 34
        Me.llpcPrintEntryList.Text = "Entry List"
        Me.llpcPrintEntryList.ToolbarButtons.Exit = CType(1, combit.ListLabel22.LlButtonState)
        Me.llpcPrintEntryList.ToolbarButtons.GotoFirst = CType(1, combit.ListLabel22.LlButtonState)
        Me.llpcPrintEntryList.ToolbarButtons.GotoLast = CType(1, combit.ListLabel22.LlButtonState)
        Me.llpcPrintEntryList.ToolbarButtons.GotoNext = CType(1, combit.ListLabel22.LlButtonState)
        Me.llpcPrintEntryList.ToolbarButtons.GotoPrev = CType(1, combit.ListLabel22.LlButtonState)
        Me.llpcPrintEntryList.ToolbarButtons.MouseModeMove = CType(1, combit.ListLabel22.LlButtonState)
        Me.llpcPrintEntryList.ToolbarButtons.MouseModeZoom = CType(1, combit.ListLabel22.LlButtonState)
        Me.llpcPrintEntryList.ToolbarButtons.NextFile = CType(1, combit.ListLabel22.LlButtonState)
        Me.llpcPrintEntryList.ToolbarButtons.PageRange = CType(1, combit.ListLabel22.LlButtonState)
        Me.llpcPrintEntryList.ToolbarButtons.PreviousFile = CType(1, combit.ListLabel22.LlButtonState)
        Me.llpcPrintEntryList.ToolbarButtons.PrintAllPages = CType(1, combit.ListLabel22.LlButtonState)
        Me.llpcPrintEntryList.ToolbarButtons.PrintCurrentPage = CType(1, combit.ListLabel22.LlButtonState)
        Me.llpcPrintEntryList.ToolbarButtons.PrintToFax = CType(1, combit.ListLabel22.LlButtonState)
        Me.llpcPrintEntryList.ToolbarButtons.SaveAs = CType(1, combit.ListLabel22.LlButtonState)
        Me.llpcPrintEntryList.ToolbarButtons.SearchNext = CType(1, combit.ListLabel22.LlButtonState)
        Me.llpcPrintEntryList.ToolbarButtons.SearchOptions = CType(1, combit.ListLabel22.LlButtonState)
        Me.llpcPrintEntryList.ToolbarButtons.SearchStart = CType(1, combit.ListLabel22.LlButtonState)
        Me.llpcPrintEntryList.ToolbarButtons.SearchText = CType(1, combit.ListLabel22.LlButtonState)
        Me.llpcPrintEntryList.ToolbarButtons.SendTo = CType(1, combit.ListLabel22.LlButtonState)
        Me.llpcPrintEntryList.ToolbarButtons.SlideshowMode = CType(1, combit.ListLabel22.LlButtonState)
        Me.llpcPrintEntryList.ToolbarButtons.ZoomCombo = CType(1, combit.ListLabel22.LlButtonState)
        Me.llpcPrintEntryList.ToolbarButtons.ZoomReset = CType(1, combit.ListLabel22.LlButtonState)
        Me.llpcPrintEntryList.ToolbarButtons.ZoomRevert = CType(1, combit.ListLabel22.LlButtonState)
        Me.llpcPrintEntryList.ToolbarButtons.ZoomTimes2 = CType(1, combit.ListLabel22.LlButtonState)
        '
        'btnELLabel2
        '
        Me.btnELLabel2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnELLabel2.ForeColor = System.Drawing.Color.Navy
        Me.btnELLabel2.Location = New System.Drawing.Point(4, 220)
        Me.btnELLabel2.Name = "btnELLabel2"
        Me.btnELLabel2.Size = New System.Drawing.Size(140, 25)
        Me.btnELLabel2.TabIndex = 35
        Me.btnELLabel2.Text = "Label: 70/36 mm"
        Me.btnELLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttEntryList.SetToolTip(Me.btnELLabel2, "Zweckform Nr. 3475" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3   Spalten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "8   Zeile" & _
        "n")
        Me.btnELLabel2.UseVisualStyleBackColor = True
        '
        'ttEntryList
        '
        Me.ttEntryList.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ttEntryList.IsBalloon = True
        Me.ttEntryList.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'btnELLabel3
        '
        Me.btnELLabel3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnELLabel3.ForeColor = System.Drawing.Color.Navy
        Me.btnELLabel3.Location = New System.Drawing.Point(4, 251)
        Me.btnELLabel3.Name = "btnELLabel3"
        Me.btnELLabel3.Size = New System.Drawing.Size(140, 25)
        Me.btnELLabel3.TabIndex = 36
        Me.btnELLabel3.Text = "Label: 97/42 mm"
        Me.btnELLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttEntryList.SetToolTip(Me.btnELLabel3, "Zweckform Nr. 4781" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2  Spalten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "6   Zei" & _
        "len")
        Me.btnELLabel3.UseVisualStyleBackColor = True
        '
        'btnELNationList
        '
        Me.btnELNationList.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnELNationList.ForeColor = System.Drawing.Color.Navy
        Me.btnELNationList.Location = New System.Drawing.Point(4, 282)
        Me.btnELNationList.Name = "btnELNationList"
        Me.btnELNationList.Size = New System.Drawing.Size(140, 25)
        Me.btnELNationList.TabIndex = 37
        Me.btnELNationList.Text = "Nation List"
        Me.btnELNationList.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ttEntryList.SetToolTip(Me.btnELNationList, "Zweckform Nr. 4781" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2  Spalten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "6   Zei" & _
        "len")
        Me.btnELNationList.UseVisualStyleBackColor = True
        '
        'lblFileName
        '
        Me.lblFileName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFileName.BackColor = System.Drawing.Color.Navy
        Me.lblFileName.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileName.ForeColor = System.Drawing.Color.White
        Me.lblFileName.Location = New System.Drawing.Point(234, 5)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(250, 23)
        Me.lblFileName.TabIndex = 38
        Me.lblFileName.Text = "FileName"
        Me.lblFileName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnELNationRnk
        '
        Me.btnELNationRnk.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnELNationRnk.ForeColor = System.Drawing.Color.Navy
        Me.btnELNationRnk.Location = New System.Drawing.Point(4, 127)
        Me.btnELNationRnk.Name = "btnELNationRnk"
        Me.btnELNationRnk.Size = New System.Drawing.Size(140, 25)
        Me.btnELNationRnk.TabIndex = 39
        Me.btnELNationRnk.Text = "... by Nation / Rank"
        Me.btnELNationRnk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnELNationRnk.UseVisualStyleBackColor = True
        '
        'frmEntryList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(484, 464)
        Me.Controls.Add(Me.btnELNationRnk)
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.btnELNationList)
        Me.Controls.Add(Me.btnELLabel3)
        Me.Controls.Add(Me.btnELLabel2)
        Me.Controls.Add(Me.llpcPrintEntryList)
        Me.Controls.Add(Me.btnELLabel1)
        Me.Controls.Add(Me.btnELCustomized)
        Me.Controls.Add(Me.btnELPageNation)
        Me.Controls.Add(Me.chkDesign)
        Me.Controls.Add(Me.btnELNationAZ)
        Me.Controls.Add(Me.btnELPoints)
        Me.Controls.Add(Me.lblTitel)
        Me.Name = "frmEntryList"
        Me.Text = "Entry List"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitel As System.Windows.Forms.Label
    Friend WithEvents btnELPoints As System.Windows.Forms.Button
    Friend WithEvents btnELNationAZ As System.Windows.Forms.Button
    Friend WithEvents chkDesign As System.Windows.Forms.CheckBox
    Friend WithEvents btnELPageNation As System.Windows.Forms.Button
    Friend WithEvents btnELCustomized As System.Windows.Forms.Button
    Friend WithEvents btnELLabel1 As System.Windows.Forms.Button
    Friend WithEvents LL As combit.ListLabel22.ListLabel
    Friend WithEvents llpcPrintEntryList As combit.ListLabel22.ListLabelPreviewControl
    Friend WithEvents btnELLabel2 As System.Windows.Forms.Button
    Friend WithEvents ttEntryList As System.Windows.Forms.ToolTip
    Friend WithEvents btnELLabel3 As System.Windows.Forms.Button
    Friend WithEvents btnELNationList As System.Windows.Forms.Button
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents btnELNationRnk As System.Windows.Forms.Button
End Class
