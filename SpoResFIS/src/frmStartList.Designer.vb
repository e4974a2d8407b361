<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStartList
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
        Me.btnSL1Run = New System.Windows.Forms.Button()
        Me.btnSL2Run = New System.Windows.Forms.Button()
        Me.chkDesign = New System.Windows.Forms.CheckBox()
        Me.btnSL3Run = New System.Windows.Forms.Button()
        Me.btnSLCustomized = New System.Windows.Forms.Button()
        Me.llpcPrintEntryList = New combit.ListLabel22.ListLabelPreviewControl(Me.components)
        Me.LL = New combit.ListLabel22.ListLabel(Me.components)
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.btnSL1Nation = New System.Windows.Forms.Button()
        Me.btnDL = New System.Windows.Forms.Button()
        Me.chkNoHeader = New System.Windows.Forms.CheckBox()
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
        Me.lblTitel.Text = "Start List:"
        Me.lblTitel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSL1Run
        '
        Me.btnSL1Run.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSL1Run.ForeColor = System.Drawing.Color.Navy
        Me.btnSL1Run.Location = New System.Drawing.Point(4, 65)
        Me.btnSL1Run.Name = "btnSL1Run"
        Me.btnSL1Run.Size = New System.Drawing.Size(140, 25)
        Me.btnSL1Run.TabIndex = 18
        Me.btnSL1Run.Text = "... 1st Run"
        Me.btnSL1Run.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSL1Run.UseVisualStyleBackColor = True
        '
        'btnSL2Run
        '
        Me.btnSL2Run.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSL2Run.ForeColor = System.Drawing.Color.Navy
        Me.btnSL2Run.Location = New System.Drawing.Point(4, 96)
        Me.btnSL2Run.Name = "btnSL2Run"
        Me.btnSL2Run.Size = New System.Drawing.Size(140, 25)
        Me.btnSL2Run.TabIndex = 19
        Me.btnSL2Run.Text = "... 2nd Run"
        Me.btnSL2Run.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSL2Run.UseVisualStyleBackColor = True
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
        'btnSL3Run
        '
        Me.btnSL3Run.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSL3Run.ForeColor = System.Drawing.Color.Navy
        Me.btnSL3Run.Location = New System.Drawing.Point(4, 152)
        Me.btnSL3Run.Name = "btnSL3Run"
        Me.btnSL3Run.Size = New System.Drawing.Size(140, 25)
        Me.btnSL3Run.TabIndex = 21
        Me.btnSL3Run.Text = "... 3rd Run"
        Me.btnSL3Run.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSL3Run.UseVisualStyleBackColor = True
        Me.btnSL3Run.Visible = False
        '
        'btnSLCustomized
        '
        Me.btnSLCustomized.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSLCustomized.Enabled = False
        Me.btnSLCustomized.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSLCustomized.ForeColor = System.Drawing.Color.Navy
        Me.btnSLCustomized.Location = New System.Drawing.Point(4, 413)
        Me.btnSLCustomized.Name = "btnSLCustomized"
        Me.btnSLCustomized.Size = New System.Drawing.Size(140, 25)
        Me.btnSLCustomized.TabIndex = 32
        Me.btnSLCustomized.Text = "... customized"
        Me.btnSLCustomized.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSLCustomized.UseVisualStyleBackColor = True
        '
        'llpcPrintEntryList
        '
        Me.llpcPrintEntryList.AllowRbuttonUsage = True
        Me.llpcPrintEntryList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.llpcPrintEntryList.BackColor = System.Drawing.SystemColors.Control
        Me.llpcPrintEntryList.CurrentPage = 0
        Me.llpcPrintEntryList.ForceReadOnly = False
        Me.llpcPrintEntryList.Location = New System.Drawing.Point(150, 33)
        Me.llpcPrintEntryList.Name = "llpcPrintEntryList"
        Me.llpcPrintEntryList.Size = New System.Drawing.Size(334, 430)
        Me.llpcPrintEntryList.SlideshowMode = False
        Me.llpcPrintEntryList.TabIndex = 33
        Me.llpcPrintEntryList.Text = "ListLabelPreviewControl1"
        Me.llpcPrintEntryList.ToolbarButtons.Exit = combit.ListLabel22.LlButtonState.[On]
        Me.llpcPrintEntryList.ToolbarButtons.GotoFirst = combit.ListLabel22.LlButtonState.[On]
        Me.llpcPrintEntryList.ToolbarButtons.GotoLast = combit.ListLabel22.LlButtonState.[On]
        Me.llpcPrintEntryList.ToolbarButtons.GotoNext = combit.ListLabel22.LlButtonState.[On]
        Me.llpcPrintEntryList.ToolbarButtons.GotoPrev = combit.ListLabel22.LlButtonState.[On]
        Me.llpcPrintEntryList.ToolbarButtons.MouseModeMove = combit.ListLabel22.LlButtonState.[On]
        Me.llpcPrintEntryList.ToolbarButtons.MouseModeZoom = combit.ListLabel22.LlButtonState.[On]
        Me.llpcPrintEntryList.ToolbarButtons.NextFile = combit.ListLabel22.LlButtonState.[On]
        Me.llpcPrintEntryList.ToolbarButtons.PageRange = combit.ListLabel22.LlButtonState.[On]
        Me.llpcPrintEntryList.ToolbarButtons.PreviousFile = combit.ListLabel22.LlButtonState.[On]
        Me.llpcPrintEntryList.ToolbarButtons.PrintAllPages = combit.ListLabel22.LlButtonState.[On]
        Me.llpcPrintEntryList.ToolbarButtons.PrintCurrentPage = combit.ListLabel22.LlButtonState.[On]
        Me.llpcPrintEntryList.ToolbarButtons.PrintToFax = combit.ListLabel22.LlButtonState.[On]
        Me.llpcPrintEntryList.ToolbarButtons.SaveAs = combit.ListLabel22.LlButtonState.[On]
        Me.llpcPrintEntryList.ToolbarButtons.SearchNext = combit.ListLabel22.LlButtonState.[On]
        Me.llpcPrintEntryList.ToolbarButtons.SearchOptions = combit.ListLabel22.LlButtonState.[On]
        Me.llpcPrintEntryList.ToolbarButtons.SearchStart = combit.ListLabel22.LlButtonState.[On]
        Me.llpcPrintEntryList.ToolbarButtons.SearchText = combit.ListLabel22.LlButtonState.[On]
        Me.llpcPrintEntryList.ToolbarButtons.SendTo = combit.ListLabel22.LlButtonState.[On]
        Me.llpcPrintEntryList.ToolbarButtons.SlideshowMode = combit.ListLabel22.LlButtonState.[On]
        Me.llpcPrintEntryList.ToolbarButtons.ZoomCombo = combit.ListLabel22.LlButtonState.[On]
        Me.llpcPrintEntryList.ToolbarButtons.ZoomReset = combit.ListLabel22.LlButtonState.[On]
        Me.llpcPrintEntryList.ToolbarButtons.ZoomRevert = combit.ListLabel22.LlButtonState.[On]
        Me.llpcPrintEntryList.ToolbarButtons.ZoomTimes2 = combit.ListLabel22.LlButtonState.[On]
        '
        'LL
        '
        Me.LL.AutoDestination = combit.ListLabel22.LlPrintMode.ShowModal
        Me.LL.AutoPrinterSettingsStream = Nothing
        Me.LL.AutoProjectStream = Nothing
        Me.LL.AutoShowSelectFile = False
        Me.LL.DrilldownAvailable = True
        Me.LL.EMFResolution = 100
        Me.LL.FileRepository = Nothing
        Me.LL.LicensingInfo = "YOUR_LICENSING_INFO"
        Me.LL.LockNextChar = Global.Microsoft.VisualBasic.ChrW(8288)
        Me.LL.MaxRTFVersion = 65280
        Me.LL.NewDataBindingMode = False
        Me.LL.PhantomSpace = Global.Microsoft.VisualBasic.ChrW(8203)
        Me.LL.PreviewControl = Nothing
        Me.LL.Unit = combit.ListLabel22.LlUnits.Mm
        Me.LL.UseHardwareCopiesForLabels = False
        Me.LL.UseTableSchemaForDesignMode = False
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
        'btnSL1Nation
        '
        Me.btnSL1Nation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSL1Nation.ForeColor = System.Drawing.Color.Navy
        Me.btnSL1Nation.Location = New System.Drawing.Point(4, 183)
        Me.btnSL1Nation.Name = "btnSL1Nation"
        Me.btnSL1Nation.Size = New System.Drawing.Size(140, 25)
        Me.btnSL1Nation.TabIndex = 35
        Me.btnSL1Nation.Text = "... 1st Run by Nation"
        Me.btnSL1Nation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSL1Nation.UseVisualStyleBackColor = True
        '
        'btnDL
        '
        Me.btnDL.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDL.ForeColor = System.Drawing.Color.Navy
        Me.btnDL.Location = New System.Drawing.Point(4, 245)
        Me.btnDL.Name = "btnDL"
        Me.btnDL.Size = New System.Drawing.Size(140, 25)
        Me.btnDL.TabIndex = 36
        Me.btnDL.Text = "Draw List"
        Me.btnDL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDL.UseVisualStyleBackColor = True
        '
        'chkNoHeader
        '
        Me.chkNoHeader.AutoSize = True
        Me.chkNoHeader.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNoHeader.ForeColor = System.Drawing.Color.Navy
        Me.chkNoHeader.Location = New System.Drawing.Point(4, 127)
        Me.chkNoHeader.Name = "chkNoHeader"
        Me.chkNoHeader.Size = New System.Drawing.Size(85, 19)
        Me.chkNoHeader.TabIndex = 37
        Me.chkNoHeader.Text = "No Header"
        Me.chkNoHeader.UseVisualStyleBackColor = True
        '
        'frmStartList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(484, 464)
        Me.Controls.Add(Me.chkNoHeader)
        Me.Controls.Add(Me.btnDL)
        Me.Controls.Add(Me.btnSL1Nation)
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.llpcPrintEntryList)
        Me.Controls.Add(Me.btnSLCustomized)
        Me.Controls.Add(Me.btnSL3Run)
        Me.Controls.Add(Me.chkDesign)
        Me.Controls.Add(Me.btnSL2Run)
        Me.Controls.Add(Me.btnSL1Run)
        Me.Controls.Add(Me.lblTitel)
        Me.Name = "frmStartList"
        Me.Text = "Start List"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitel As Label
    Friend WithEvents btnSL1Run As Button
    Friend WithEvents btnSL2Run As Button
    Friend WithEvents chkDesign As CheckBox
    Friend WithEvents btnSL3Run As Button
    Friend WithEvents btnSLCustomized As Button
    Friend WithEvents llpcPrintEntryList As combit.ListLabel22.ListLabelPreviewControl
    Friend WithEvents LL As combit.ListLabel22.ListLabel
    Friend WithEvents lblFileName As Label
    Friend WithEvents btnSL1Nation As Button
    Friend WithEvents btnDL As Button
    Friend WithEvents chkNoHeader As CheckBox
End Class
