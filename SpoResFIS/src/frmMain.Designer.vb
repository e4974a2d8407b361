<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ilstMain = New System.Windows.Forms.ImageList(Me.components)
        Me.lblTime = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sstMain = New System.Windows.Forms.StatusStrip()
        Me.lblSeperator1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblPort1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblSeperator2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblPort2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblSeperator3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblUSB = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblSeperator4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ddbInfoSystem = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnuShowIP = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuConnectionOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuConnectionClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuClientsConnected = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblSeperator5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblStatusInfo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.btnCalculation = New System.Windows.Forms.Button()
        Me.btnResultList = New System.Windows.Forms.Button()
        Me.btnStartList = New System.Windows.Forms.Button()
        Me.btnEntryList = New System.Windows.Forms.Button()
        Me.lblOutput = New System.Windows.Forms.Label()
        Me.btnTiming = New System.Windows.Forms.Button()
        Me.lblTiming = New System.Windows.Forms.Label()
        Me.btnBIBs = New System.Windows.Forms.Button()
        Me.btnComp = New System.Windows.Forms.Button()
        Me.btnRuns = New System.Windows.Forms.Button()
        Me.btnRacInf = New System.Windows.Forms.Button()
        Me.lblRacDat = New System.Windows.Forms.Label()
        Me.btnPrgSet = New System.Windows.Forms.Button()
        Me.btnMainMenu = New System.Windows.Forms.Button()
        Me.lblProgram = New System.Windows.Forms.Label()
        Me.ilstFlags = New System.Windows.Forms.ImageList(Me.components)
        Me.timMain = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.spPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.spPort2 = New System.IO.Ports.SerialPort(Me.components)
        Me.spSB = New System.IO.Ports.SerialPort(Me.components)
        Me.sstMain.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'ilstMain
        '
        Me.ilstMain.ImageStream = CType(resources.GetObject("ilstMain.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilstMain.TransparentColor = System.Drawing.Color.Transparent
        Me.ilstMain.Images.SetKeyName(0, "applications-system.ico")
        Me.ilstMain.Images.SetKeyName(1, "RaceCreate.ico")
        Me.ilstMain.Images.SetKeyName(2, "RaceDelete.ico")
        Me.ilstMain.Images.SetKeyName(3, "RaceLoad.ico")
        Me.ilstMain.Images.SetKeyName(4, "RaceSave.ico")
        Me.ilstMain.Images.SetKeyName(5, "RaceSetting.ico")
        Me.ilstMain.Images.SetKeyName(6, "Settings.png")
        Me.ilstMain.Images.SetKeyName(7, "BIBs.png")
        Me.ilstMain.Images.SetKeyName(8, "Alarm.png")
        Me.ilstMain.Images.SetKeyName(9, "Users.png")
        Me.ilstMain.Images.SetKeyName(10, "RaceInfos.png")
        Me.ilstMain.Images.SetKeyName(11, "MainMenu.png")
        Me.ilstMain.Images.SetKeyName(12, "Runs.png")
        Me.ilstMain.Images.SetKeyName(13, "Timing.png")
        Me.ilstMain.Images.SetKeyName(14, "PrintEntry.png")
        Me.ilstMain.Images.SetKeyName(15, "PrintResult.png")
        Me.ilstMain.Images.SetKeyName(16, "PrintStart.png")
        Me.ilstMain.Images.SetKeyName(17, "PrgInf.png")
        Me.ilstMain.Images.SetKeyName(18, "Calculation.png")
        Me.ilstMain.Images.SetKeyName(19, "Export.png")
        '
        'lblTime
        '
        Me.lblTime.AutoSize = False
        Me.lblTime.BackColor = System.Drawing.Color.Black
        Me.lblTime.Font = New System.Drawing.Font("Auto Digital", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTime.ForeColor = System.Drawing.Color.Cyan
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.lblTime.Size = New System.Drawing.Size(150, 25)
        Me.lblTime.Text = "00:00:00.0"
        '
        'sstMain
        '
        Me.sstMain.AutoSize = False
        Me.sstMain.BackColor = System.Drawing.Color.LightBlue
        Me.sstMain.ImageScalingSize = New System.Drawing.Size(20, 30)
        Me.sstMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblTime, Me.lblSeperator1, Me.lblPort1, Me.lblSeperator2, Me.lblPort2, Me.lblSeperator3, Me.lblUSB, Me.lblSeperator4, Me.ddbInfoSystem, Me.lblSeperator5, Me.lblStatusInfo})
        Me.sstMain.Location = New System.Drawing.Point(0, 731)
        Me.sstMain.Name = "sstMain"
        Me.sstMain.Size = New System.Drawing.Size(784, 30)
        Me.sstMain.TabIndex = 0
        Me.sstMain.Text = "StatusStrip1"
        '
        'lblSeperator1
        '
        Me.lblSeperator1.AutoSize = False
        Me.lblSeperator1.Name = "lblSeperator1"
        Me.lblSeperator1.Size = New System.Drawing.Size(5, 25)
        '
        'lblPort1
        '
        Me.lblPort1.AutoSize = False
        Me.lblPort1.BackColor = System.Drawing.Color.IndianRed
        Me.lblPort1.DoubleClickEnabled = True
        Me.lblPort1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblPort1.ForeColor = System.Drawing.Color.Black
        Me.lblPort1.Name = "lblPort1"
        Me.lblPort1.Size = New System.Drawing.Size(100, 25)
        Me.lblPort1.Text = "Port 1"
        Me.lblPort1.Visible = False
        '
        'lblSeperator2
        '
        Me.lblSeperator2.AutoSize = False
        Me.lblSeperator2.Name = "lblSeperator2"
        Me.lblSeperator2.Size = New System.Drawing.Size(5, 25)
        '
        'lblPort2
        '
        Me.lblPort2.AutoSize = False
        Me.lblPort2.BackColor = System.Drawing.Color.IndianRed
        Me.lblPort2.DoubleClickEnabled = True
        Me.lblPort2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblPort2.ForeColor = System.Drawing.Color.Black
        Me.lblPort2.Name = "lblPort2"
        Me.lblPort2.Size = New System.Drawing.Size(100, 25)
        Me.lblPort2.Text = "Port 2"
        Me.lblPort2.Visible = False
        '
        'lblSeperator3
        '
        Me.lblSeperator3.AutoSize = False
        Me.lblSeperator3.Name = "lblSeperator3"
        Me.lblSeperator3.Size = New System.Drawing.Size(5, 25)
        '
        'lblUSB
        '
        Me.lblUSB.AutoSize = False
        Me.lblUSB.BackColor = System.Drawing.Color.IndianRed
        Me.lblUSB.DoubleClickEnabled = True
        Me.lblUSB.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblUSB.ForeColor = System.Drawing.Color.Black
        Me.lblUSB.Name = "lblUSB"
        Me.lblUSB.Size = New System.Drawing.Size(100, 25)
        Me.lblUSB.Text = "USB"
        Me.lblUSB.Visible = False
        '
        'lblSeperator4
        '
        Me.lblSeperator4.AutoSize = False
        Me.lblSeperator4.Name = "lblSeperator4"
        Me.lblSeperator4.Size = New System.Drawing.Size(5, 25)
        '
        'ddbInfoSystem
        '
        Me.ddbInfoSystem.AutoSize = False
        Me.ddbInfoSystem.BackColor = System.Drawing.Color.IndianRed
        Me.ddbInfoSystem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ddbInfoSystem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuShowIP, Me.ToolStripSeparator1, Me.mnuConnectionOpen, Me.mnuConnectionClose, Me.ToolStripSeparator2, Me.mnuClientsConnected})
        Me.ddbInfoSystem.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ddbInfoSystem.ForeColor = System.Drawing.Color.Black
        Me.ddbInfoSystem.Image = CType(resources.GetObject("ddbInfoSystem.Image"), System.Drawing.Image)
        Me.ddbInfoSystem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ddbInfoSystem.Name = "ddbInfoSystem"
        Me.ddbInfoSystem.ShowDropDownArrow = False
        Me.ddbInfoSystem.Size = New System.Drawing.Size(150, 28)
        Me.ddbInfoSystem.Text = "Info System"
        Me.ddbInfoSystem.Visible = False
        '
        'mnuShowIP
        '
        Me.mnuShowIP.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.mnuShowIP.ForeColor = System.Drawing.Color.Navy
        Me.mnuShowIP.Name = "mnuShowIP"
        Me.mnuShowIP.Size = New System.Drawing.Size(201, 22)
        Me.mnuShowIP.Text = "Show IP-Adress"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(198, 6)
        Me.ToolStripSeparator1.Visible = False
        '
        'mnuConnectionOpen
        '
        Me.mnuConnectionOpen.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.mnuConnectionOpen.ForeColor = System.Drawing.Color.Navy
        Me.mnuConnectionOpen.Name = "mnuConnectionOpen"
        Me.mnuConnectionOpen.Size = New System.Drawing.Size(201, 22)
        Me.mnuConnectionOpen.Text = "Open Connection"
        '
        'mnuConnectionClose
        '
        Me.mnuConnectionClose.BackColor = System.Drawing.Color.White
        Me.mnuConnectionClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.mnuConnectionClose.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.mnuConnectionClose.ForeColor = System.Drawing.Color.Navy
        Me.mnuConnectionClose.Name = "mnuConnectionClose"
        Me.mnuConnectionClose.Size = New System.Drawing.Size(201, 22)
        Me.mnuConnectionClose.Text = "Close Connection"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(198, 6)
        Me.ToolStripSeparator2.Visible = False
        '
        'mnuClientsConnected
        '
        Me.mnuClientsConnected.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.mnuClientsConnected.ForeColor = System.Drawing.Color.Navy
        Me.mnuClientsConnected.Name = "mnuClientsConnected"
        Me.mnuClientsConnected.Size = New System.Drawing.Size(201, 22)
        Me.mnuClientsConnected.Text = "Show connected Clients"
        '
        'lblSeperator5
        '
        Me.lblSeperator5.AutoSize = False
        Me.lblSeperator5.Name = "lblSeperator5"
        Me.lblSeperator5.Size = New System.Drawing.Size(1, 25)
        '
        'lblStatusInfo
        '
        Me.lblStatusInfo.AutoSize = False
        Me.lblStatusInfo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatusInfo.ForeColor = System.Drawing.Color.Navy
        Me.lblStatusInfo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.lblStatusInfo.Name = "lblStatusInfo"
        Me.lblStatusInfo.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.lblStatusInfo.Size = New System.Drawing.Size(598, 25)
        Me.lblStatusInfo.Spring = True
        Me.lblStatusInfo.Tag = ""
        Me.lblStatusInfo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.White
        Me.pnlMain.Controls.Add(Me.btnExport)
        Me.pnlMain.Controls.Add(Me.btnCalculation)
        Me.pnlMain.Controls.Add(Me.btnResultList)
        Me.pnlMain.Controls.Add(Me.btnStartList)
        Me.pnlMain.Controls.Add(Me.btnEntryList)
        Me.pnlMain.Controls.Add(Me.lblOutput)
        Me.pnlMain.Controls.Add(Me.btnTiming)
        Me.pnlMain.Controls.Add(Me.lblTiming)
        Me.pnlMain.Controls.Add(Me.btnBIBs)
        Me.pnlMain.Controls.Add(Me.btnComp)
        Me.pnlMain.Controls.Add(Me.btnRuns)
        Me.pnlMain.Controls.Add(Me.btnRacInf)
        Me.pnlMain.Controls.Add(Me.lblRacDat)
        Me.pnlMain.Controls.Add(Me.btnPrgSet)
        Me.pnlMain.Controls.Add(Me.btnMainMenu)
        Me.pnlMain.Controls.Add(Me.lblProgram)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlMain.Enabled = False
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(150, 731)
        Me.pnlMain.TabIndex = 1
        '
        'btnExport
        '
        Me.btnExport.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExport.BackColor = System.Drawing.Color.White
        Me.btnExport.FlatAppearance.BorderSize = 0
        Me.btnExport.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnExport.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.btnExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExport.ImageIndex = 19
        Me.btnExport.ImageList = Me.ilstMain
        Me.btnExport.Location = New System.Drawing.Point(3, 396)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(144, 25)
        Me.btnExport.TabIndex = 18
        Me.btnExport.Text = "Export"
        Me.btnExport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExport.UseVisualStyleBackColor = False
        '
        'btnCalculation
        '
        Me.btnCalculation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCalculation.BackColor = System.Drawing.Color.White
        Me.btnCalculation.FlatAppearance.BorderSize = 0
        Me.btnCalculation.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCalculation.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.btnCalculation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCalculation.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCalculation.ImageKey = "Calculation.png"
        Me.btnCalculation.ImageList = Me.ilstMain
        Me.btnCalculation.Location = New System.Drawing.Point(3, 266)
        Me.btnCalculation.Name = "btnCalculation"
        Me.btnCalculation.Size = New System.Drawing.Size(144, 25)
        Me.btnCalculation.TabIndex = 17
        Me.btnCalculation.Text = "Calculation"
        Me.btnCalculation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCalculation.UseVisualStyleBackColor = False
        '
        'btnResultList
        '
        Me.btnResultList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnResultList.BackColor = System.Drawing.Color.White
        Me.btnResultList.FlatAppearance.BorderSize = 0
        Me.btnResultList.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnResultList.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.btnResultList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnResultList.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnResultList.ImageKey = "PrintResult.png"
        Me.btnResultList.ImageList = Me.ilstMain
        Me.btnResultList.Location = New System.Drawing.Point(3, 370)
        Me.btnResultList.Name = "btnResultList"
        Me.btnResultList.Size = New System.Drawing.Size(144, 25)
        Me.btnResultList.TabIndex = 14
        Me.btnResultList.Text = "Result List"
        Me.btnResultList.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnResultList.UseVisualStyleBackColor = False
        '
        'btnStartList
        '
        Me.btnStartList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStartList.BackColor = System.Drawing.Color.White
        Me.btnStartList.FlatAppearance.BorderSize = 0
        Me.btnStartList.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnStartList.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.btnStartList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStartList.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnStartList.ImageKey = "PrintStart.png"
        Me.btnStartList.ImageList = Me.ilstMain
        Me.btnStartList.Location = New System.Drawing.Point(3, 344)
        Me.btnStartList.Name = "btnStartList"
        Me.btnStartList.Size = New System.Drawing.Size(144, 25)
        Me.btnStartList.TabIndex = 13
        Me.btnStartList.Text = "Start List"
        Me.btnStartList.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnStartList.UseVisualStyleBackColor = False
        '
        'btnEntryList
        '
        Me.btnEntryList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEntryList.BackColor = System.Drawing.Color.White
        Me.btnEntryList.FlatAppearance.BorderSize = 0
        Me.btnEntryList.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnEntryList.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.btnEntryList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEntryList.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEntryList.ImageKey = "PrintEntry.png"
        Me.btnEntryList.ImageList = Me.ilstMain
        Me.btnEntryList.Location = New System.Drawing.Point(3, 318)
        Me.btnEntryList.Name = "btnEntryList"
        Me.btnEntryList.Size = New System.Drawing.Size(144, 25)
        Me.btnEntryList.TabIndex = 12
        Me.btnEntryList.Text = "Entry List"
        Me.btnEntryList.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEntryList.UseVisualStyleBackColor = False
        '
        'lblOutput
        '
        Me.lblOutput.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOutput.BackColor = System.Drawing.Color.Navy
        Me.lblOutput.Font = New System.Drawing.Font("Arial Black", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOutput.ForeColor = System.Drawing.Color.White
        Me.lblOutput.Location = New System.Drawing.Point(3, 292)
        Me.lblOutput.Name = "lblOutput"
        Me.lblOutput.Size = New System.Drawing.Size(144, 22)
        Me.lblOutput.TabIndex = 11
        Me.lblOutput.Text = "Output"
        Me.lblOutput.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnTiming
        '
        Me.btnTiming.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTiming.BackColor = System.Drawing.Color.White
        Me.btnTiming.FlatAppearance.BorderSize = 0
        Me.btnTiming.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnTiming.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.btnTiming.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTiming.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTiming.ImageKey = "Timing.png"
        Me.btnTiming.ImageList = Me.ilstMain
        Me.btnTiming.Location = New System.Drawing.Point(3, 240)
        Me.btnTiming.Name = "btnTiming"
        Me.btnTiming.Size = New System.Drawing.Size(144, 25)
        Me.btnTiming.TabIndex = 10
        Me.btnTiming.Text = "Timing"
        Me.btnTiming.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTiming.UseVisualStyleBackColor = False
        '
        'lblTiming
        '
        Me.lblTiming.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTiming.BackColor = System.Drawing.Color.Navy
        Me.lblTiming.Font = New System.Drawing.Font("Arial Black", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTiming.ForeColor = System.Drawing.Color.White
        Me.lblTiming.Location = New System.Drawing.Point(3, 214)
        Me.lblTiming.Name = "lblTiming"
        Me.lblTiming.Size = New System.Drawing.Size(144, 22)
        Me.lblTiming.TabIndex = 9
        Me.lblTiming.Text = "Timing"
        Me.lblTiming.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnBIBs
        '
        Me.btnBIBs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBIBs.BackColor = System.Drawing.Color.White
        Me.btnBIBs.FlatAppearance.BorderSize = 0
        Me.btnBIBs.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnBIBs.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.btnBIBs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBIBs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnBIBs.ImageKey = "BIBs.png"
        Me.btnBIBs.ImageList = Me.ilstMain
        Me.btnBIBs.Location = New System.Drawing.Point(3, 188)
        Me.btnBIBs.Name = "btnBIBs"
        Me.btnBIBs.Size = New System.Drawing.Size(144, 25)
        Me.btnBIBs.TabIndex = 8
        Me.btnBIBs.Text = "BIB's / Start Order"
        Me.btnBIBs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnBIBs.UseVisualStyleBackColor = False
        '
        'btnComp
        '
        Me.btnComp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnComp.BackColor = System.Drawing.Color.White
        Me.btnComp.FlatAppearance.BorderSize = 0
        Me.btnComp.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnComp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.btnComp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnComp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnComp.ImageKey = "Users.png"
        Me.btnComp.ImageList = Me.ilstMain
        Me.btnComp.Location = New System.Drawing.Point(3, 162)
        Me.btnComp.Name = "btnComp"
        Me.btnComp.Size = New System.Drawing.Size(144, 25)
        Me.btnComp.TabIndex = 7
        Me.btnComp.Text = "Competitors"
        Me.btnComp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnComp.UseVisualStyleBackColor = False
        '
        'btnRuns
        '
        Me.btnRuns.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRuns.BackColor = System.Drawing.Color.White
        Me.btnRuns.FlatAppearance.BorderSize = 0
        Me.btnRuns.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnRuns.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.btnRuns.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRuns.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRuns.ImageKey = "Runs.png"
        Me.btnRuns.ImageList = Me.ilstMain
        Me.btnRuns.Location = New System.Drawing.Point(3, 136)
        Me.btnRuns.Name = "btnRuns"
        Me.btnRuns.Size = New System.Drawing.Size(144, 25)
        Me.btnRuns.TabIndex = 6
        Me.btnRuns.Text = "Runs"
        Me.btnRuns.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRuns.UseVisualStyleBackColor = False
        '
        'btnRacInf
        '
        Me.btnRacInf.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRacInf.BackColor = System.Drawing.Color.White
        Me.btnRacInf.FlatAppearance.BorderSize = 0
        Me.btnRacInf.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnRacInf.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.btnRacInf.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRacInf.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRacInf.ImageKey = "RaceInfos.png"
        Me.btnRacInf.ImageList = Me.ilstMain
        Me.btnRacInf.Location = New System.Drawing.Point(3, 110)
        Me.btnRacInf.Name = "btnRacInf"
        Me.btnRacInf.Size = New System.Drawing.Size(144, 25)
        Me.btnRacInf.TabIndex = 5
        Me.btnRacInf.Text = "Race Info's"
        Me.btnRacInf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRacInf.UseVisualStyleBackColor = False
        '
        'lblRacDat
        '
        Me.lblRacDat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRacDat.BackColor = System.Drawing.Color.Navy
        Me.lblRacDat.Font = New System.Drawing.Font("Arial Black", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRacDat.ForeColor = System.Drawing.Color.White
        Me.lblRacDat.Location = New System.Drawing.Point(3, 84)
        Me.lblRacDat.Name = "lblRacDat"
        Me.lblRacDat.Size = New System.Drawing.Size(144, 22)
        Me.lblRacDat.TabIndex = 4
        Me.lblRacDat.Text = "Race Data"
        Me.lblRacDat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnPrgSet
        '
        Me.btnPrgSet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrgSet.BackColor = System.Drawing.Color.White
        Me.btnPrgSet.FlatAppearance.BorderSize = 0
        Me.btnPrgSet.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnPrgSet.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.btnPrgSet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrgSet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrgSet.ImageKey = "Settings.png"
        Me.btnPrgSet.ImageList = Me.ilstMain
        Me.btnPrgSet.Location = New System.Drawing.Point(3, 55)
        Me.btnPrgSet.Name = "btnPrgSet"
        Me.btnPrgSet.Size = New System.Drawing.Size(144, 25)
        Me.btnPrgSet.TabIndex = 2
        Me.btnPrgSet.Text = "Program Settings"
        Me.btnPrgSet.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPrgSet.UseVisualStyleBackColor = False
        '
        'btnMainMenu
        '
        Me.btnMainMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMainMenu.BackColor = System.Drawing.Color.White
        Me.btnMainMenu.FlatAppearance.BorderSize = 0
        Me.btnMainMenu.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnMainMenu.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightBlue
        Me.btnMainMenu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMainMenu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMainMenu.ImageKey = "MainMenu.png"
        Me.btnMainMenu.ImageList = Me.ilstMain
        Me.btnMainMenu.Location = New System.Drawing.Point(3, 30)
        Me.btnMainMenu.Name = "btnMainMenu"
        Me.btnMainMenu.Size = New System.Drawing.Size(144, 25)
        Me.btnMainMenu.TabIndex = 1
        Me.btnMainMenu.Text = "Main Menu"
        Me.btnMainMenu.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnMainMenu.UseVisualStyleBackColor = False
        '
        'lblProgram
        '
        Me.lblProgram.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProgram.BackColor = System.Drawing.Color.Navy
        Me.lblProgram.Font = New System.Drawing.Font("Arial Black", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgram.ForeColor = System.Drawing.Color.White
        Me.lblProgram.Location = New System.Drawing.Point(3, 4)
        Me.lblProgram.Name = "lblProgram"
        Me.lblProgram.Size = New System.Drawing.Size(144, 22)
        Me.lblProgram.TabIndex = 0
        Me.lblProgram.Text = "Program"
        Me.lblProgram.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ilstFlags
        '
        Me.ilstFlags.ImageStream = CType(resources.GetObject("ilstFlags.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilstFlags.TransparentColor = System.Drawing.Color.Transparent
        Me.ilstFlags.Images.SetKeyName(0, "AFG.ico")
        Me.ilstFlags.Images.SetKeyName(1, "AGO.ico")
        Me.ilstFlags.Images.SetKeyName(2, "ALB.ico")
        Me.ilstFlags.Images.SetKeyName(3, "ALG.ico")
        Me.ilstFlags.Images.SetKeyName(4, "AND.ico")
        Me.ilstFlags.Images.SetKeyName(5, "ANG.ico")
        Me.ilstFlags.Images.SetKeyName(6, "ANT.ico")
        Me.ilstFlags.Images.SetKeyName(7, "ARG.ico")
        Me.ilstFlags.Images.SetKeyName(8, "ARM.ico")
        Me.ilstFlags.Images.SetKeyName(9, "ASA.ico")
        Me.ilstFlags.Images.SetKeyName(10, "AUS.ico")
        Me.ilstFlags.Images.SetKeyName(11, "AUT.ico")
        Me.ilstFlags.Images.SetKeyName(12, "AZE.ico")
        Me.ilstFlags.Images.SetKeyName(13, "BAR.ico")
        Me.ilstFlags.Images.SetKeyName(14, "BEL.ico")
        Me.ilstFlags.Images.SetKeyName(15, "BER.ico")
        Me.ilstFlags.Images.SetKeyName(16, "BHA.ico")
        Me.ilstFlags.Images.SetKeyName(17, "BIH.ico")
        Me.ilstFlags.Images.SetKeyName(18, "BLR.ico")
        Me.ilstFlags.Images.SetKeyName(19, "BOL.ico")
        Me.ilstFlags.Images.SetKeyName(20, "BRA.ico")
        Me.ilstFlags.Images.SetKeyName(21, "BUL.ico")
        Me.ilstFlags.Images.SetKeyName(22, "CAN.ico")
        Me.ilstFlags.Images.SetKeyName(23, "CAY.ico")
        Me.ilstFlags.Images.SetKeyName(24, "CHI.ico")
        Me.ilstFlags.Images.SetKeyName(25, "CHN.ico")
        Me.ilstFlags.Images.SetKeyName(26, "CMR.ico")
        Me.ilstFlags.Images.SetKeyName(27, "COL.ico")
        Me.ilstFlags.Images.SetKeyName(28, "CRC.ico")
        Me.ilstFlags.Images.SetKeyName(29, "CRO.ico")
        Me.ilstFlags.Images.SetKeyName(30, "CYP.ico")
        Me.ilstFlags.Images.SetKeyName(31, "CZE.ico")
        Me.ilstFlags.Images.SetKeyName(32, "DAN.ico")
        Me.ilstFlags.Images.SetKeyName(33, "EGY.ico")
        Me.ilstFlags.Images.SetKeyName(34, "ESA.ico")
        Me.ilstFlags.Images.SetKeyName(35, "EST.ico")
        Me.ilstFlags.Images.SetKeyName(36, "ETH.ico")
        Me.ilstFlags.Images.SetKeyName(37, "FIJ.ico")
        Me.ilstFlags.Images.SetKeyName(38, "FIN.ico")
        Me.ilstFlags.Images.SetKeyName(39, "FRA.ico")
        Me.ilstFlags.Images.SetKeyName(40, "GBR.ico")
        Me.ilstFlags.Images.SetKeyName(41, "GEO.ico")
        Me.ilstFlags.Images.SetKeyName(42, "GER.ico")
        Me.ilstFlags.Images.SetKeyName(43, "GHA.ico")
        Me.ilstFlags.Images.SetKeyName(44, "GRE.ico")
        Me.ilstFlags.Images.SetKeyName(45, "GRN.ico")
        Me.ilstFlags.Images.SetKeyName(46, "GUA.ico")
        Me.ilstFlags.Images.SetKeyName(47, "HKG.ico")
        Me.ilstFlags.Images.SetKeyName(48, "HON.ico")
        Me.ilstFlags.Images.SetKeyName(49, "HUN.ico")
        Me.ilstFlags.Images.SetKeyName(50, "IND.ico")
        Me.ilstFlags.Images.SetKeyName(51, "IRA.ico")
        Me.ilstFlags.Images.SetKeyName(52, "IRE.ico")
        Me.ilstFlags.Images.SetKeyName(53, "ISL.ico")
        Me.ilstFlags.Images.SetKeyName(54, "ISR.ico")
        Me.ilstFlags.Images.SetKeyName(55, "ISV.ico")
        Me.ilstFlags.Images.SetKeyName(56, "ITA.ico")
        Me.ilstFlags.Images.SetKeyName(57, "JAM.ico")
        Me.ilstFlags.Images.SetKeyName(58, "JPN.ico")
        Me.ilstFlags.Images.SetKeyName(59, "KAZ.ico")
        Me.ilstFlags.Images.SetKeyName(60, "KEN.ico")
        Me.ilstFlags.Images.SetKeyName(61, "KGZ.ico")
        Me.ilstFlags.Images.SetKeyName(62, "KOR.ico")
        Me.ilstFlags.Images.SetKeyName(63, "KOS.ico")
        Me.ilstFlags.Images.SetKeyName(64, "KUW.ico")
        Me.ilstFlags.Images.SetKeyName(65, "LAT.ico")
        Me.ilstFlags.Images.SetKeyName(66, "LES.ico")
        Me.ilstFlags.Images.SetKeyName(67, "LIB.ico")
        Me.ilstFlags.Images.SetKeyName(68, "LIE.ico")
        Me.ilstFlags.Images.SetKeyName(69, "LTU.ico")
        Me.ilstFlags.Images.SetKeyName(70, "LUX.ico")
        Me.ilstFlags.Images.SetKeyName(71, "MAD.ico")
        Me.ilstFlags.Images.SetKeyName(72, "MAR.ico")
        Me.ilstFlags.Images.SetKeyName(73, "MDA.ico")
        Me.ilstFlags.Images.SetKeyName(74, "MEX.ico")
        Me.ilstFlags.Images.SetKeyName(75, "MGL.ico")
        Me.ilstFlags.Images.SetKeyName(76, "MKD.ico")
        Me.ilstFlags.Images.SetKeyName(77, "MLT.ico")
        Me.ilstFlags.Images.SetKeyName(78, "MNE.ico")
        Me.ilstFlags.Images.SetKeyName(79, "MON.ico")
        Me.ilstFlags.Images.SetKeyName(80, "NED.ico")
        Me.ilstFlags.Images.SetKeyName(81, "NEP.ico")
        Me.ilstFlags.Images.SetKeyName(82, "NOR.ico")
        Me.ilstFlags.Images.SetKeyName(83, "NZL.ico")
        Me.ilstFlags.Images.SetKeyName(84, "OLY.ico")
        Me.ilstFlags.Images.SetKeyName(85, "PAK.ico")
        Me.ilstFlags.Images.SetKeyName(86, "PER.ico")
        Me.ilstFlags.Images.SetKeyName(87, "PHI.ico")
        Me.ilstFlags.Images.SetKeyName(88, "POL.ico")
        Me.ilstFlags.Images.SetKeyName(89, "POR.ico")
        Me.ilstFlags.Images.SetKeyName(90, "PRK.ico")
        Me.ilstFlags.Images.SetKeyName(91, "PUR.ico")
        Me.ilstFlags.Images.SetKeyName(92, "ROU.ico")
        Me.ilstFlags.Images.SetKeyName(93, "RSA.ico")
        Me.ilstFlags.Images.SetKeyName(94, "RSM.ico")
        Me.ilstFlags.Images.SetKeyName(95, "RUS.ico")
        Me.ilstFlags.Images.SetKeyName(96, "SEN.ico")
        Me.ilstFlags.Images.SetKeyName(97, "SLO.ico")
        Me.ilstFlags.Images.SetKeyName(98, "SPA.ico")
        Me.ilstFlags.Images.SetKeyName(99, "SRB.ico")
        Me.ilstFlags.Images.SetKeyName(100, "SUD.ico")
        Me.ilstFlags.Images.SetKeyName(101, "SUI.ico")
        Me.ilstFlags.Images.SetKeyName(102, "SVK.ico")
        Me.ilstFlags.Images.SetKeyName(103, "SWE.ico")
        Me.ilstFlags.Images.SetKeyName(104, "SWZ.ico")
        Me.ilstFlags.Images.SetKeyName(105, "THA.ico")
        Me.ilstFlags.Images.SetKeyName(106, "TJK.ico")
        Me.ilstFlags.Images.SetKeyName(107, "TPE.ico")
        Me.ilstFlags.Images.SetKeyName(108, "TRI.ico")
        Me.ilstFlags.Images.SetKeyName(109, "TUR.ico")
        Me.ilstFlags.Images.SetKeyName(110, "UKR.ico")
        Me.ilstFlags.Images.SetKeyName(111, "UNK.ico")
        Me.ilstFlags.Images.SetKeyName(112, "URU.ico")
        Me.ilstFlags.Images.SetKeyName(113, "USA.ico")
        Me.ilstFlags.Images.SetKeyName(114, "UZB.ico")
        Me.ilstFlags.Images.SetKeyName(115, "VEN.ico")
        Me.ilstFlags.Images.SetKeyName(116, "ZIM.ico")
        '
        'timMain
        '
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripSplitButton1.Image = CType(resources.GetObject("ToolStripSplitButton1.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(36, 33)
        Me.ToolStripSplitButton1.Text = "ToolStripSplitButton1"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ClientSize = New System.Drawing.Size(784, 761)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.sstMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MinimumSize = New System.Drawing.Size(800, 756)
        Me.Name = "frmMain"
        Me.Text = "SpoResFIS"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.sstMain.ResumeLayout(False)
        Me.sstMain.PerformLayout()
        Me.pnlMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents sstMain As System.Windows.Forms.StatusStrip
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents lblProgram As System.Windows.Forms.Label
    Friend WithEvents btnMainMenu As System.Windows.Forms.Button
    Friend WithEvents btnPrgSet As System.Windows.Forms.Button
    Friend WithEvents lblRacDat As System.Windows.Forms.Label
    Friend WithEvents btnComp As System.Windows.Forms.Button
    Friend WithEvents btnRuns As System.Windows.Forms.Button
    Friend WithEvents btnRacInf As System.Windows.Forms.Button
    Friend WithEvents timMain As System.Windows.Forms.Timer
    Friend WithEvents lblTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ilstMain As System.Windows.Forms.ImageList
    Friend WithEvents ilstFlags As System.Windows.Forms.ImageList
    Friend WithEvents btnBIBs As System.Windows.Forms.Button
    Friend WithEvents btnTiming As System.Windows.Forms.Button
    Friend WithEvents lblTiming As System.Windows.Forms.Label
    Friend WithEvents btnEntryList As System.Windows.Forms.Button
    Friend WithEvents lblOutput As System.Windows.Forms.Label
    Friend WithEvents btnStartList As System.Windows.Forms.Button
    Friend WithEvents btnResultList As System.Windows.Forms.Button
    Friend WithEvents btnCalculation As System.Windows.Forms.Button
    Friend WithEvents lblPort1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblPort2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblUSB As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents lblSeperator1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblSeperator2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblSeperator3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents spPort1 As System.IO.Ports.SerialPort
    Friend WithEvents spPort2 As System.IO.Ports.SerialPort
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents spSB As System.IO.Ports.SerialPort
    Friend WithEvents lblStatusInfo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ddbInfoSystem As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuShowIP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConnectionOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConnectionClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblSeperator4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblSeperator5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuClientsConnected As System.Windows.Forms.ToolStripMenuItem

End Class
