<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmResultList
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
        Me.btnRL1Run = New System.Windows.Forms.Button()
        Me.btnRLOfficial = New System.Windows.Forms.Button()
        Me.chkDesign = New System.Windows.Forms.CheckBox()
        Me.btnRLPenaltyCalculation = New System.Windows.Forms.Button()
        Me.btnRL2Run = New System.Windows.Forms.Button()
        Me.btnRL3Run = New System.Windows.Forms.Button()
        Me.btnRLAnalysis2 = New System.Windows.Forms.Button()
        Me.btnRLAnalysis1 = New System.Windows.Forms.Button()
        Me.btnRLCustomized = New System.Windows.Forms.Button()
        Me.LL = New combit.ListLabel22.ListLabel(Me.components)
        Me.llpcPrintResultList = New combit.ListLabel22.ListLabelPreviewControl(Me.components)
        Me.chkPageBreak = New System.Windows.Forms.CheckBox()
        Me.lblFileName = New System.Windows.Forms.Label()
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
        Me.lblTitel.Text = "Result List:"
        Me.lblTitel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnRL1Run
        '
        Me.btnRL1Run.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRL1Run.ForeColor = System.Drawing.Color.Navy
        Me.btnRL1Run.Location = New System.Drawing.Point(4, 65)
        Me.btnRL1Run.Name = "btnRL1Run"
        Me.btnRL1Run.Size = New System.Drawing.Size(140, 25)
        Me.btnRL1Run.TabIndex = 18
        Me.btnRL1Run.Text = "... 1st Run"
        Me.btnRL1Run.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRL1Run.UseVisualStyleBackColor = True
        '
        'btnRLOfficial
        '
        Me.btnRLOfficial.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRLOfficial.ForeColor = System.Drawing.Color.Navy
        Me.btnRLOfficial.Location = New System.Drawing.Point(4, 158)
        Me.btnRLOfficial.Name = "btnRLOfficial"
        Me.btnRLOfficial.Size = New System.Drawing.Size(140, 25)
        Me.btnRLOfficial.TabIndex = 19
        Me.btnRLOfficial.Text = "... Official"
        Me.btnRLOfficial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRLOfficial.UseVisualStyleBackColor = True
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
        'btnRLPenaltyCalculation
        '
        Me.btnRLPenaltyCalculation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRLPenaltyCalculation.ForeColor = System.Drawing.Color.Navy
        Me.btnRLPenaltyCalculation.Location = New System.Drawing.Point(4, 189)
        Me.btnRLPenaltyCalculation.Name = "btnRLPenaltyCalculation"
        Me.btnRLPenaltyCalculation.Size = New System.Drawing.Size(140, 25)
        Me.btnRLPenaltyCalculation.TabIndex = 21
        Me.btnRLPenaltyCalculation.Text = "Penalty Calculation"
        Me.btnRLPenaltyCalculation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRLPenaltyCalculation.UseVisualStyleBackColor = True
        '
        'btnRL2Run
        '
        Me.btnRL2Run.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRL2Run.ForeColor = System.Drawing.Color.Navy
        Me.btnRL2Run.Location = New System.Drawing.Point(4, 96)
        Me.btnRL2Run.Name = "btnRL2Run"
        Me.btnRL2Run.Size = New System.Drawing.Size(140, 25)
        Me.btnRL2Run.TabIndex = 27
        Me.btnRL2Run.Text = "... 2nd Run"
        Me.btnRL2Run.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRL2Run.UseVisualStyleBackColor = True
        '
        'btnRL3Run
        '
        Me.btnRL3Run.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRL3Run.ForeColor = System.Drawing.Color.Navy
        Me.btnRL3Run.Location = New System.Drawing.Point(4, 127)
        Me.btnRL3Run.Name = "btnRL3Run"
        Me.btnRL3Run.Size = New System.Drawing.Size(140, 25)
        Me.btnRL3Run.TabIndex = 28
        Me.btnRL3Run.Text = "... 3rd Run"
        Me.btnRL3Run.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRL3Run.UseVisualStyleBackColor = True
        Me.btnRL3Run.Visible = False
        '
        'btnRLAnalysis2
        '
        Me.btnRLAnalysis2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRLAnalysis2.ForeColor = System.Drawing.Color.Navy
        Me.btnRLAnalysis2.Location = New System.Drawing.Point(4, 251)
        Me.btnRLAnalysis2.Name = "btnRLAnalysis2"
        Me.btnRLAnalysis2.Size = New System.Drawing.Size(140, 25)
        Me.btnRLAnalysis2.TabIndex = 29
        Me.btnRLAnalysis2.Text = "Analysis 2"
        Me.btnRLAnalysis2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRLAnalysis2.UseVisualStyleBackColor = True
        '
        'btnRLAnalysis1
        '
        Me.btnRLAnalysis1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRLAnalysis1.ForeColor = System.Drawing.Color.Navy
        Me.btnRLAnalysis1.Location = New System.Drawing.Point(4, 220)
        Me.btnRLAnalysis1.Name = "btnRLAnalysis1"
        Me.btnRLAnalysis1.Size = New System.Drawing.Size(140, 25)
        Me.btnRLAnalysis1.TabIndex = 30
        Me.btnRLAnalysis1.Text = "Analysis 1"
        Me.btnRLAnalysis1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRLAnalysis1.UseVisualStyleBackColor = True
        Me.btnRLAnalysis1.Visible = False
        '
        'btnRLCustomized
        '
        Me.btnRLCustomized.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRLCustomized.Enabled = False
        Me.btnRLCustomized.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRLCustomized.ForeColor = System.Drawing.Color.Navy
        Me.btnRLCustomized.Location = New System.Drawing.Point(4, 413)
        Me.btnRLCustomized.Name = "btnRLCustomized"
        Me.btnRLCustomized.Size = New System.Drawing.Size(140, 25)
        Me.btnRLCustomized.TabIndex = 31
        Me.btnRLCustomized.Text = "... customized"
        Me.btnRLCustomized.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRLCustomized.UseVisualStyleBackColor = True
        '
        'LL
        '
        Me.LL.AutoDestination = combit.ListLabel22.LlPrintMode.[Default]
        Me.LL.AutoPrinterSettingsStream = Nothing
        Me.LL.AutoProjectStream = Nothing
        Me.LL.AutoShowSelectFile = False
        Me.LL.DrilldownAvailable = True
        Me.LL.EMFResolution = 100
        Me.LL.FileRepository = Nothing
        Me.LL.LicensingInfo = "OMqjD"
        Me.LL.LockNextChar = Global.Microsoft.VisualBasic.ChrW(8288)
        Me.LL.MaxRTFVersion = 65280
        Me.LL.NewDataBindingMode = True
        Me.LL.PhantomSpace = Global.Microsoft.VisualBasic.ChrW(8203)
        Me.LL.PreviewControl = Nothing
        Me.LL.Unit = combit.ListLabel22.LlUnits.Millimeter_1_100
        Me.LL.UseHardwareCopiesForLabels = False
        Me.LL.UseTableSchemaForDesignMode = False
        '
        'llpcPrintResultList
        '
        Me.llpcPrintResultList.AllowRbuttonUsage = True
        Me.llpcPrintResultList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.llpcPrintResultList.BackColor = System.Drawing.Color.White
        Me.llpcPrintResultList.CurrentPage = 0
        Me.llpcPrintResultList.ForceReadOnly = False
        Me.llpcPrintResultList.Location = New System.Drawing.Point(150, 29)
        Me.llpcPrintResultList.Name = "llpcPrintResultList"
        Me.llpcPrintResultList.Size = New System.Drawing.Size(334, 434)
        Me.llpcPrintResultList.SlideshowMode = False
        Me.llpcPrintResultList.TabIndex = 32
        Me.llpcPrintResultList.Text = "Result List"
        Me.llpcPrintResultList.ToolbarButtons.Exit = Global.combit.ListLabel22.LlButtonState.Enabled
        Me.llpcPrintResultList.ToolbarButtons.GotoFirst = Global.combit.ListLabel22.LlButtonState.Enabled
        Me.llpcPrintResultList.ToolbarButtons.GotoLast = Global.combit.ListLabel22.LlButtonState.Enabled
        Me.llpcPrintResultList.ToolbarButtons.GotoNext = Global.combit.ListLabel22.LlButtonState.Enabled
        Me.llpcPrintResultList.ToolbarButtons.GotoPrev = Global.combit.ListLabel22.LlButtonState.Enabled
        Me.llpcPrintResultList.ToolbarButtons.MouseModeMove = Global.combit.ListLabel22.LlButtonState.Enabled
        Me.llpcPrintResultList.ToolbarButtons.MouseModeZoom = Global.combit.ListLabel22.LlButtonState.Enabled
        Me.llpcPrintResultList.ToolbarButtons.NextFile = Global.combit.ListLabel22.LlButtonState.Enabled
        Me.llpcPrintResultList.ToolbarButtons.PageRange = Global.combit.ListLabel22.LlButtonState.Enabled
        Me.llpcPrintResultList.ToolbarButtons.PreviousFile = Global.combit.ListLabel22.LlButtonState.Enabled
        Me.llpcPrintResultList.ToolbarButtons.PrintAllPages = Global.combit.ListLabel22.LlButtonState.Enabled
        Me.llpcPrintResultList.ToolbarButtons.PrintCurrentPage = Global.combit.ListLabel22.LlButtonState.Enabled
        Me.llpcPrintResultList.ToolbarButtons.PrintToFax = Global.combit.ListLabel22.LlButtonState.Enabled
        Me.llpcPrintResultList.ToolbarButtons.SaveAs = Global.combit.ListLabel22.LlButtonState.Enabled
        Me.llpcPrintResultList.ToolbarButtons.SearchNext = Global.combit.ListLabel22.LlButtonState.Enabled
        Me.llpcPrintResultList.ToolbarButtons.SearchOptions = Global.combit.ListLabel22.LlButtonState.Enabled
        Me.llpcPrintResultList.ToolbarButtons.SearchStart = Global.combit.ListLabel22.LlButtonState.Enabled
        Me.llpcPrintResultList.ToolbarButtons.SearchText = Global.combit.ListLabel22.LlButtonState.Enabled
        Me.llpcPrintResultList.ToolbarButtons.SendTo = Global.combit.ListLabel22.LlButtonState.Enabled
        Me.llpcPrintResultList.ToolbarButtons.SlideshowMode = Global.combit.ListLabel22.LlButtonState.Enabled
        Me.llpcPrintResultList.ToolbarButtons.ZoomCombo = Global.combit.ListLabel22.LlButtonState.Enabled
        Me.llpcPrintResultList.ToolbarButtons.ZoomReset = Global.combit.ListLabel22.LlButtonState.Enabled
        Me.llpcPrintResultList.ToolbarButtons.ZoomRevert = Global.combit.ListLabel22.LlButtonState.Enabled
        Me.llpcPrintResultList.ToolbarButtons.ZoomTimes2 = Global.combit.ListLabel22.LlButtonState.Enabled
        '
        'chkPageBreak
        '
        Me.chkPageBreak.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkPageBreak.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPageBreak.ForeColor = System.Drawing.Color.Navy
        Me.chkPageBreak.Location = New System.Drawing.Point(4, 371)
        Me.chkPageBreak.Name = "chkPageBreak"
        Me.chkPageBreak.Size = New System.Drawing.Size(140, 38)
        Me.chkPageBreak.TabIndex = 33
        Me.chkPageBreak.Text = "Page Break before TD-Signature"
        Me.chkPageBreak.UseVisualStyleBackColor = True
        Me.chkPageBreak.Visible = False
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
        Me.lblFileName.TabIndex = 34
        Me.lblFileName.Text = "FileName"
        Me.lblFileName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmResultList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(484, 464)
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.chkPageBreak)
        Me.Controls.Add(Me.llpcPrintResultList)
        Me.Controls.Add(Me.btnRLCustomized)
        Me.Controls.Add(Me.btnRLAnalysis1)
        Me.Controls.Add(Me.btnRLAnalysis2)
        Me.Controls.Add(Me.btnRL3Run)
        Me.Controls.Add(Me.btnRL2Run)
        Me.Controls.Add(Me.btnRLPenaltyCalculation)
        Me.Controls.Add(Me.chkDesign)
        Me.Controls.Add(Me.btnRLOfficial)
        Me.Controls.Add(Me.btnRL1Run)
        Me.Controls.Add(Me.lblTitel)
        Me.Name = "frmResultList"
        Me.Text = "Result List"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblTitel As System.Windows.Forms.Label
    Friend WithEvents btnRL1Run As System.Windows.Forms.Button
    Friend WithEvents btnRLOfficial As System.Windows.Forms.Button
    Friend WithEvents chkDesign As System.Windows.Forms.CheckBox
    Friend WithEvents btnRLPenaltyCalculation As System.Windows.Forms.Button
    Friend WithEvents btnRL2Run As System.Windows.Forms.Button
    Friend WithEvents btnRL3Run As System.Windows.Forms.Button
    Friend WithEvents btnRLAnalysis2 As System.Windows.Forms.Button
    Friend WithEvents btnRLAnalysis1 As System.Windows.Forms.Button
    Friend WithEvents btnRLCustomized As System.Windows.Forms.Button
    Friend WithEvents LL As combit.ListLabel22.ListLabel
    Friend WithEvents llpcPrintResultList As combit.ListLabel22.ListLabelPreviewControl
    Friend WithEvents chkPageBreak As System.Windows.Forms.CheckBox
    Friend WithEvents lblFileName As System.Windows.Forms.Label
End Class
