Partial Class frmTiming
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblTitel = New System.Windows.Forms.Label()
        Me.spcTim = New System.Windows.Forms.SplitContainer()
        Me.lblStartlist = New System.Windows.Forms.Label()
        Me.dgvStartlist = New System.Windows.Forms.DataGridView()
        Me.spcTimComp = New System.Windows.Forms.SplitContainer()
        Me.spcCurrent = New System.Windows.Forms.SplitContainer()
        Me.dgvCurrent = New System.Windows.Forms.DataGridView()
        Me.lblFisPackets = New System.Windows.Forms.ListBox()
        Me.btnFisConnOpen = New System.Windows.Forms.Button()
        Me.btnSendDsq = New System.Windows.Forms.Button()
        Me.btnSendDns = New System.Windows.Forms.Button()
        Me.btnSendDnf = New System.Windows.Forms.Button()
        Me.btnLivetimingSettings = New System.Windows.Forms.Button()
        Me.btnSendResult = New System.Windows.Forms.Button()
        Me.btnLivelinkOpen = New System.Windows.Forms.Button()
        Me.btnSendFisMessage = New System.Windows.Forms.Button()
        Me.txtFisMessage = New System.Windows.Forms.TextBox()
        Me.lsbFisMessages = New System.Windows.Forms.ListBox()
        Me.btnSendWeather = New System.Windows.Forms.Button()
        Me.btnRunClear = New System.Windows.Forms.Button()
        Me.btnRunInitial = New System.Windows.Forms.Button()
        Me.lblCurrent = New System.Windows.Forms.Label()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.lblFinCompFilter = New System.Windows.Forms.Label()
        Me.dgvFinished = New System.Windows.Forms.DataGridView()
        Me.cboFinCompFilter = New System.Windows.Forms.ComboBox()
        Me.lblFinished = New System.Windows.Forms.Label()
        Me.mstTiming = New System.Windows.Forms.MenuStrip()
        Me.mnuGeneral = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPreStart = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPreDns = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStartDnf = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelRun = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLoadFisMessages = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRuns = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRun1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRun2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRun3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInt = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIntNO = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInt1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInt2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInt3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSB = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSBTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSBCurrent = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSBScroll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSBErase = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInfoSystem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuConnectionOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuConnectionClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuShowIP = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInfoSystemsConnected = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuInfoSystemsInitialize = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInfoSystemsSendStartlist = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInfoSystemsSendTimes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOffTim = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuR1off = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuR2off = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsTiming = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiDNS = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDNF = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDSQ = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiNPS = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiSTART = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiPRE = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDNQ = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiOK = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblPort1 = New System.Windows.Forms.Label()
        Me.lblPort2 = New System.Windows.Forms.Label()
        Me.lblUSB = New System.Windows.Forms.Label()
        Me.spPortSB = New System.IO.Ports.SerialPort(Me.components)
        Me.lblPortSB = New System.Windows.Forms.Label()
        Me.timTiming = New System.Windows.Forms.Timer(Me.components)
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.mnuInfoSystemSendCurrent = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInfoSystemSendCurrentBIB = New System.Windows.Forms.ToolStripTextBox()
        CType(Me.spcTim, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcTim.Panel1.SuspendLayout()
        Me.spcTim.Panel2.SuspendLayout()
        Me.spcTim.SuspendLayout()
        CType(Me.dgvStartlist, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spcTimComp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcTimComp.Panel1.SuspendLayout()
        Me.spcTimComp.Panel2.SuspendLayout()
        Me.spcTimComp.SuspendLayout()
        CType(Me.spcCurrent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcCurrent.Panel1.SuspendLayout()
        Me.spcCurrent.Panel2.SuspendLayout()
        Me.spcCurrent.SuspendLayout()
        CType(Me.dgvCurrent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvFinished, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mstTiming.SuspendLayout()
        Me.cmsTiming.SuspendLayout()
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
        Me.lblTitel.Size = New System.Drawing.Size(784, 30)
        Me.lblTitel.TabIndex = 0
        Me.lblTitel.Text = "Timing:"
        Me.lblTitel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'spcTim
        '
        Me.spcTim.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spcTim.Location = New System.Drawing.Point(0, 57)
        Me.spcTim.Name = "spcTim"
        '
        'spcTim.Panel1
        '
        Me.spcTim.Panel1.Controls.Add(Me.lblStartlist)
        Me.spcTim.Panel1.Controls.Add(Me.dgvStartlist)
        '
        'spcTim.Panel2
        '
        Me.spcTim.Panel2.Controls.Add(Me.spcTimComp)
        Me.spcTim.Size = New System.Drawing.Size(784, 457)
        Me.spcTim.SplitterDistance = 182
        Me.spcTim.TabIndex = 2
        '
        'lblStartlist
        '
        Me.lblStartlist.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblStartlist.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartlist.Location = New System.Drawing.Point(0, 0)
        Me.lblStartlist.Name = "lblStartlist"
        Me.lblStartlist.Size = New System.Drawing.Size(182, 20)
        Me.lblStartlist.TabIndex = 0
        Me.lblStartlist.Text = "Startlist:"
        '
        'dgvStartlist
        '
        Me.dgvStartlist.AllowUserToAddRows = False
        Me.dgvStartlist.AllowUserToDeleteRows = False
        Me.dgvStartlist.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvStartlist.BackgroundColor = System.Drawing.Color.White
        Me.dgvStartlist.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvStartlist.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvStartlist.DefaultCellStyle = DataGridViewCellStyle20
        Me.dgvStartlist.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvStartlist.Location = New System.Drawing.Point(0, 20)
        Me.dgvStartlist.MultiSelect = False
        Me.dgvStartlist.Name = "dgvStartlist"
        Me.dgvStartlist.Size = New System.Drawing.Size(179, 437)
        Me.dgvStartlist.TabIndex = 1
        '
        'spcTimComp
        '
        Me.spcTimComp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcTimComp.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.spcTimComp.Location = New System.Drawing.Point(0, 0)
        Me.spcTimComp.Name = "spcTimComp"
        Me.spcTimComp.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcTimComp.Panel1
        '
        Me.spcTimComp.Panel1.Controls.Add(Me.spcCurrent)
        Me.spcTimComp.Panel1.Controls.Add(Me.lblCurrent)
        Me.spcTimComp.Panel1MinSize = 150
        '
        'spcTimComp.Panel2
        '
        Me.spcTimComp.Panel2.Controls.Add(Me.lblCount)
        Me.spcTimComp.Panel2.Controls.Add(Me.lblFinCompFilter)
        Me.spcTimComp.Panel2.Controls.Add(Me.dgvFinished)
        Me.spcTimComp.Panel2.Controls.Add(Me.cboFinCompFilter)
        Me.spcTimComp.Panel2.Controls.Add(Me.lblFinished)
        Me.spcTimComp.Size = New System.Drawing.Size(598, 457)
        Me.spcTimComp.SplitterDistance = 202
        Me.spcTimComp.TabIndex = 0
        '
        'spcCurrent
        '
        Me.spcCurrent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcCurrent.Location = New System.Drawing.Point(0, 20)
        Me.spcCurrent.Name = "spcCurrent"
        '
        'spcCurrent.Panel1
        '
        Me.spcCurrent.Panel1.Controls.Add(Me.dgvCurrent)
        '
        'spcCurrent.Panel2
        '
        Me.spcCurrent.Panel2.BackColor = System.Drawing.Color.Gray
        Me.spcCurrent.Panel2.Controls.Add(Me.lblFisPackets)
        Me.spcCurrent.Panel2.Controls.Add(Me.btnFisConnOpen)
        Me.spcCurrent.Panel2.Controls.Add(Me.btnSendDsq)
        Me.spcCurrent.Panel2.Controls.Add(Me.btnSendDns)
        Me.spcCurrent.Panel2.Controls.Add(Me.btnSendDnf)
        Me.spcCurrent.Panel2.Controls.Add(Me.btnLivetimingSettings)
        Me.spcCurrent.Panel2.Controls.Add(Me.btnSendResult)
        Me.spcCurrent.Panel2.Controls.Add(Me.btnLivelinkOpen)
        Me.spcCurrent.Panel2.Controls.Add(Me.btnSendFisMessage)
        Me.spcCurrent.Panel2.Controls.Add(Me.txtFisMessage)
        Me.spcCurrent.Panel2.Controls.Add(Me.lsbFisMessages)
        Me.spcCurrent.Panel2.Controls.Add(Me.btnSendWeather)
        Me.spcCurrent.Panel2.Controls.Add(Me.btnRunClear)
        Me.spcCurrent.Panel2.Controls.Add(Me.btnRunInitial)
        Me.spcCurrent.Size = New System.Drawing.Size(598, 182)
        Me.spcCurrent.SplitterDistance = 274
        Me.spcCurrent.TabIndex = 2
        '
        'dgvCurrent
        '
        Me.dgvCurrent.AllowUserToAddRows = False
        Me.dgvCurrent.AllowUserToDeleteRows = False
        Me.dgvCurrent.BackgroundColor = System.Drawing.Color.White
        Me.dgvCurrent.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvCurrent.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCurrent.DefaultCellStyle = DataGridViewCellStyle25
        Me.dgvCurrent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCurrent.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCurrent.Location = New System.Drawing.Point(0, 0)
        Me.dgvCurrent.MultiSelect = False
        Me.dgvCurrent.Name = "dgvCurrent"
        Me.dgvCurrent.Size = New System.Drawing.Size(274, 182)
        Me.dgvCurrent.TabIndex = 2
        '
        'lblFisPackets
        '
        Me.lblFisPackets.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblFisPackets.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFisPackets.FormattingEnabled = True
        Me.lblFisPackets.ItemHeight = 15
        Me.lblFisPackets.Location = New System.Drawing.Point(111, 42)
        Me.lblFisPackets.Margin = New System.Windows.Forms.Padding(2)
        Me.lblFisPackets.Name = "lblFisPackets"
        Me.lblFisPackets.Size = New System.Drawing.Size(74, 109)
        Me.lblFisPackets.TabIndex = 18
        '
        'btnFisConnOpen
        '
        Me.btnFisConnOpen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFisConnOpen.BackColor = System.Drawing.Color.IndianRed
        Me.btnFisConnOpen.FlatAppearance.BorderColor = System.Drawing.Color.DarkRed
        Me.btnFisConnOpen.FlatAppearance.BorderSize = 0
        Me.btnFisConnOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFisConnOpen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFisConnOpen.ForeColor = System.Drawing.Color.Black
        Me.btnFisConnOpen.Location = New System.Drawing.Point(111, 3)
        Me.btnFisConnOpen.Name = "btnFisConnOpen"
        Me.btnFisConnOpen.Size = New System.Drawing.Size(208, 29)
        Me.btnFisConnOpen.TabIndex = 3
        Me.btnFisConnOpen.Text = "open connection"
        Me.btnFisConnOpen.UseVisualStyleBackColor = False
        '
        'btnSendDsq
        '
        Me.btnSendDsq.BackColor = System.Drawing.SystemColors.Control
        Me.btnSendDsq.FlatAppearance.BorderColor = System.Drawing.Color.DarkRed
        Me.btnSendDsq.FlatAppearance.BorderSize = 0
        Me.btnSendDsq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendDsq.ForeColor = System.Drawing.Color.Black
        Me.btnSendDsq.Location = New System.Drawing.Point(57, 153)
        Me.btnSendDsq.Name = "btnSendDsq"
        Me.btnSendDsq.Size = New System.Drawing.Size(48, 23)
        Me.btnSendDsq.TabIndex = 17
        Me.btnSendDsq.Text = "DSQ"
        Me.btnSendDsq.UseVisualStyleBackColor = False
        '
        'btnSendDns
        '
        Me.btnSendDns.BackColor = System.Drawing.SystemColors.Control
        Me.btnSendDns.FlatAppearance.BorderColor = System.Drawing.Color.DarkRed
        Me.btnSendDns.FlatAppearance.BorderSize = 0
        Me.btnSendDns.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendDns.ForeColor = System.Drawing.Color.Black
        Me.btnSendDns.Location = New System.Drawing.Point(5, 153)
        Me.btnSendDns.Name = "btnSendDns"
        Me.btnSendDns.Size = New System.Drawing.Size(48, 23)
        Me.btnSendDns.TabIndex = 16
        Me.btnSendDns.Text = "DNS"
        Me.btnSendDns.UseVisualStyleBackColor = False
        '
        'btnSendDnf
        '
        Me.btnSendDnf.BackColor = System.Drawing.SystemColors.Control
        Me.btnSendDnf.FlatAppearance.BorderColor = System.Drawing.Color.DarkRed
        Me.btnSendDnf.FlatAppearance.BorderSize = 0
        Me.btnSendDnf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendDnf.ForeColor = System.Drawing.Color.Black
        Me.btnSendDnf.Location = New System.Drawing.Point(57, 128)
        Me.btnSendDnf.Name = "btnSendDnf"
        Me.btnSendDnf.Size = New System.Drawing.Size(48, 23)
        Me.btnSendDnf.TabIndex = 15
        Me.btnSendDnf.Text = "DNF"
        Me.btnSendDnf.UseVisualStyleBackColor = False
        '
        'btnLivetimingSettings
        '
        Me.btnLivetimingSettings.BackColor = System.Drawing.SystemColors.Control
        Me.btnLivetimingSettings.FlatAppearance.BorderColor = System.Drawing.Color.DarkRed
        Me.btnLivetimingSettings.FlatAppearance.BorderSize = 0
        Me.btnLivetimingSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLivetimingSettings.ForeColor = System.Drawing.Color.Black
        Me.btnLivetimingSettings.Location = New System.Drawing.Point(5, 3)
        Me.btnLivetimingSettings.Name = "btnLivetimingSettings"
        Me.btnLivetimingSettings.Size = New System.Drawing.Size(100, 23)
        Me.btnLivetimingSettings.TabIndex = 14
        Me.btnLivetimingSettings.Text = "settings"
        Me.btnLivetimingSettings.UseVisualStyleBackColor = False
        '
        'btnSendResult
        '
        Me.btnSendResult.BackColor = System.Drawing.SystemColors.Control
        Me.btnSendResult.FlatAppearance.BorderColor = System.Drawing.Color.DarkRed
        Me.btnSendResult.FlatAppearance.BorderSize = 0
        Me.btnSendResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendResult.ForeColor = System.Drawing.Color.Black
        Me.btnSendResult.Location = New System.Drawing.Point(5, 128)
        Me.btnSendResult.Name = "btnSendResult"
        Me.btnSendResult.Size = New System.Drawing.Size(48, 23)
        Me.btnSendResult.TabIndex = 13
        Me.btnSendResult.Text = "RES"
        Me.btnSendResult.UseVisualStyleBackColor = False
        '
        'btnLivelinkOpen
        '
        Me.btnLivelinkOpen.BackColor = System.Drawing.SystemColors.Control
        Me.btnLivelinkOpen.FlatAppearance.BorderColor = System.Drawing.Color.DarkRed
        Me.btnLivelinkOpen.FlatAppearance.BorderSize = 0
        Me.btnLivelinkOpen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLivelinkOpen.ForeColor = System.Drawing.Color.Black
        Me.btnLivelinkOpen.Location = New System.Drawing.Point(5, 28)
        Me.btnLivelinkOpen.Name = "btnLivelinkOpen"
        Me.btnLivelinkOpen.Size = New System.Drawing.Size(100, 23)
        Me.btnLivelinkOpen.TabIndex = 12
        Me.btnLivelinkOpen.Text = "open Livelink"
        Me.btnLivelinkOpen.UseVisualStyleBackColor = False
        '
        'btnSendFisMessage
        '
        Me.btnSendFisMessage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSendFisMessage.BackColor = System.Drawing.SystemColors.Control
        Me.btnSendFisMessage.FlatAppearance.BorderColor = System.Drawing.Color.DarkRed
        Me.btnSendFisMessage.FlatAppearance.BorderSize = 0
        Me.btnSendFisMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendFisMessage.ForeColor = System.Drawing.Color.Black
        Me.btnSendFisMessage.Location = New System.Drawing.Point(276, 158)
        Me.btnSendFisMessage.Name = "btnSendFisMessage"
        Me.btnSendFisMessage.Size = New System.Drawing.Size(40, 20)
        Me.btnSendFisMessage.TabIndex = 11
        Me.btnSendFisMessage.Text = ">>>"
        Me.btnSendFisMessage.UseVisualStyleBackColor = False
        '
        'txtFisMessage
        '
        Me.txtFisMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFisMessage.Location = New System.Drawing.Point(111, 158)
        Me.txtFisMessage.Name = "txtFisMessage"
        Me.txtFisMessage.Size = New System.Drawing.Size(164, 20)
        Me.txtFisMessage.TabIndex = 10
        '
        'lsbFisMessages
        '
        Me.lsbFisMessages.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lsbFisMessages.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsbFisMessages.FormattingEnabled = True
        Me.lsbFisMessages.ItemHeight = 15
        Me.lsbFisMessages.Items.AddRange(New Object() {"forerunner on course", "1. run started", "2. run started", "race started", "race in progress", "race interrupted", "1. run completed", "2. run completed", "race completed", "race cancelled", "startintervall 45 sec", "startintervall 1 min", "startintervall 1 min 30 sec"})
        Me.lsbFisMessages.Location = New System.Drawing.Point(190, 42)
        Me.lsbFisMessages.Name = "lsbFisMessages"
        Me.lsbFisMessages.Size = New System.Drawing.Size(126, 109)
        Me.lsbFisMessages.TabIndex = 9
        '
        'btnSendWeather
        '
        Me.btnSendWeather.BackColor = System.Drawing.SystemColors.Control
        Me.btnSendWeather.FlatAppearance.BorderColor = System.Drawing.Color.DarkRed
        Me.btnSendWeather.FlatAppearance.BorderSize = 0
        Me.btnSendWeather.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendWeather.ForeColor = System.Drawing.Color.Black
        Me.btnSendWeather.Location = New System.Drawing.Point(5, 103)
        Me.btnSendWeather.Name = "btnSendWeather"
        Me.btnSendWeather.Size = New System.Drawing.Size(100, 23)
        Me.btnSendWeather.TabIndex = 8
        Me.btnSendWeather.Text = "send weather"
        Me.btnSendWeather.UseVisualStyleBackColor = False
        '
        'btnRunClear
        '
        Me.btnRunClear.BackColor = System.Drawing.SystemColors.Control
        Me.btnRunClear.FlatAppearance.BorderColor = System.Drawing.Color.DarkRed
        Me.btnRunClear.FlatAppearance.BorderSize = 0
        Me.btnRunClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRunClear.ForeColor = System.Drawing.Color.Black
        Me.btnRunClear.Location = New System.Drawing.Point(5, 78)
        Me.btnRunClear.Name = "btnRunClear"
        Me.btnRunClear.Size = New System.Drawing.Size(100, 23)
        Me.btnRunClear.TabIndex = 7
        Me.btnRunClear.Text = "clear run"
        Me.btnRunClear.UseVisualStyleBackColor = False
        '
        'btnRunInitial
        '
        Me.btnRunInitial.BackColor = System.Drawing.SystemColors.Control
        Me.btnRunInitial.FlatAppearance.BorderColor = System.Drawing.Color.DarkRed
        Me.btnRunInitial.FlatAppearance.BorderSize = 0
        Me.btnRunInitial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRunInitial.ForeColor = System.Drawing.Color.Black
        Me.btnRunInitial.Location = New System.Drawing.Point(5, 53)
        Me.btnRunInitial.Name = "btnRunInitial"
        Me.btnRunInitial.Size = New System.Drawing.Size(100, 23)
        Me.btnRunInitial.TabIndex = 4
        Me.btnRunInitial.Text = "initial run"
        Me.btnRunInitial.UseVisualStyleBackColor = False
        '
        'lblCurrent
        '
        Me.lblCurrent.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblCurrent.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrent.Location = New System.Drawing.Point(0, 0)
        Me.lblCurrent.Name = "lblCurrent"
        Me.lblCurrent.Size = New System.Drawing.Size(598, 20)
        Me.lblCurrent.TabIndex = 0
        Me.lblCurrent.Text = "Current Competitors:"
        '
        'lblCount
        '
        Me.lblCount.AutoSize = True
        Me.lblCount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount.Location = New System.Drawing.Point(298, 1)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(0, 15)
        Me.lblCount.TabIndex = 4
        '
        'lblFinCompFilter
        '
        Me.lblFinCompFilter.AutoSize = True
        Me.lblFinCompFilter.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinCompFilter.Location = New System.Drawing.Point(425, 2)
        Me.lblFinCompFilter.Name = "lblFinCompFilter"
        Me.lblFinCompFilter.Size = New System.Drawing.Size(37, 15)
        Me.lblFinCompFilter.TabIndex = 3
        Me.lblFinCompFilter.Text = "Filter:"
        '
        'dgvFinished
        '
        Me.dgvFinished.AllowUserToAddRows = False
        Me.dgvFinished.AllowUserToDeleteRows = False
        DataGridViewCellStyle23.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvFinished.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle23
        Me.dgvFinished.BackgroundColor = System.Drawing.Color.White
        Me.dgvFinished.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgvFinished.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvFinished.DefaultCellStyle = DataGridViewCellStyle24
        Me.dgvFinished.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvFinished.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvFinished.Location = New System.Drawing.Point(0, 20)
        Me.dgvFinished.MultiSelect = False
        Me.dgvFinished.Name = "dgvFinished"
        Me.dgvFinished.Size = New System.Drawing.Size(598, 231)
        Me.dgvFinished.TabIndex = 1
        '
        'cboFinCompFilter
        '
        Me.cboFinCompFilter.BackColor = System.Drawing.SystemColors.Window
        Me.cboFinCompFilter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFinCompFilter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboFinCompFilter.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFinCompFilter.FormattingEnabled = True
        Me.cboFinCompFilter.Location = New System.Drawing.Point(464, -2)
        Me.cboFinCompFilter.Name = "cboFinCompFilter"
        Me.cboFinCompFilter.Size = New System.Drawing.Size(125, 23)
        Me.cboFinCompFilter.TabIndex = 2
        '
        'lblFinished
        '
        Me.lblFinished.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblFinished.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFinished.Location = New System.Drawing.Point(0, 0)
        Me.lblFinished.Name = "lblFinished"
        Me.lblFinished.Size = New System.Drawing.Size(598, 20)
        Me.lblFinished.TabIndex = 0
        Me.lblFinished.Text = "Finished Competitors:"
        '
        'mstTiming
        '
        Me.mstTiming.AutoSize = False
        Me.mstTiming.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.mstTiming.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGeneral, Me.mnuRuns, Me.mnuInt, Me.mnuSB, Me.mnuInfoSystem, Me.mnuOffTim})
        Me.mstTiming.Location = New System.Drawing.Point(0, 30)
        Me.mstTiming.Name = "mstTiming"
        Me.mstTiming.Size = New System.Drawing.Size(784, 24)
        Me.mstTiming.TabIndex = 4
        Me.mstTiming.Text = "MenuStrip1"
        '
        'mnuGeneral
        '
        Me.mnuGeneral.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSave, Me.ToolStripSeparator1, Me.mnuPreStart, Me.mnuPreDns, Me.mnuStartDnf, Me.mnuDelRun, Me.ToolStripSeparator2, Me.mnuLoadFisMessages})
        Me.mnuGeneral.ForeColor = System.Drawing.Color.Navy
        Me.mnuGeneral.Name = "mnuGeneral"
        Me.mnuGeneral.Size = New System.Drawing.Size(59, 20)
        Me.mnuGeneral.Text = "General"
        '
        'mnuSave
        '
        Me.mnuSave.ForeColor = System.Drawing.Color.Navy
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.Size = New System.Drawing.Size(188, 22)
        Me.mnuSave.Text = "Save"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(185, 6)
        '
        'mnuPreStart
        '
        Me.mnuPreStart.ForeColor = System.Drawing.Color.Navy
        Me.mnuPreStart.Name = "mnuPreStart"
        Me.mnuPreStart.Size = New System.Drawing.Size(188, 22)
        Me.mnuPreStart.Text = "Set ""PRE"" to ""START"""
        '
        'mnuPreDns
        '
        Me.mnuPreDns.ForeColor = System.Drawing.Color.Navy
        Me.mnuPreDns.Name = "mnuPreDns"
        Me.mnuPreDns.Size = New System.Drawing.Size(188, 22)
        Me.mnuPreDns.Text = "Set ""PRE"" to ""DNS"""
        '
        'mnuStartDnf
        '
        Me.mnuStartDnf.ForeColor = System.Drawing.Color.Navy
        Me.mnuStartDnf.Name = "mnuStartDnf"
        Me.mnuStartDnf.Size = New System.Drawing.Size(188, 22)
        Me.mnuStartDnf.Text = "Set ""START"" to ""DNF"""
        '
        'mnuDelRun
        '
        Me.mnuDelRun.ForeColor = System.Drawing.Color.Navy
        Me.mnuDelRun.Name = "mnuDelRun"
        Me.mnuDelRun.Size = New System.Drawing.Size(188, 22)
        Me.mnuDelRun.Text = "Delete run (Set ""PRE"")"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(185, 6)
        '
        'mnuLoadFisMessages
        '
        Me.mnuLoadFisMessages.ForeColor = System.Drawing.Color.Navy
        Me.mnuLoadFisMessages.Name = "mnuLoadFisMessages"
        Me.mnuLoadFisMessages.Size = New System.Drawing.Size(188, 22)
        Me.mnuLoadFisMessages.Text = "Load FIS-Messages"
        '
        'mnuRuns
        '
        Me.mnuRuns.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRun1, Me.mnuRun2, Me.mnuRun3})
        Me.mnuRuns.ForeColor = System.Drawing.Color.Navy
        Me.mnuRuns.Name = "mnuRuns"
        Me.mnuRuns.Size = New System.Drawing.Size(45, 20)
        Me.mnuRuns.Text = "Runs"
        '
        'mnuRun1
        '
        Me.mnuRun1.CheckOnClick = True
        Me.mnuRun1.ForeColor = System.Drawing.Color.Navy
        Me.mnuRun1.Name = "mnuRun1"
        Me.mnuRun1.Size = New System.Drawing.Size(107, 22)
        Me.mnuRun1.Text = "1. Run"
        '
        'mnuRun2
        '
        Me.mnuRun2.CheckOnClick = True
        Me.mnuRun2.ForeColor = System.Drawing.Color.Navy
        Me.mnuRun2.Name = "mnuRun2"
        Me.mnuRun2.Size = New System.Drawing.Size(107, 22)
        Me.mnuRun2.Text = "2. Run"
        '
        'mnuRun3
        '
        Me.mnuRun3.CheckOnClick = True
        Me.mnuRun3.ForeColor = System.Drawing.Color.Navy
        Me.mnuRun3.Name = "mnuRun3"
        Me.mnuRun3.Size = New System.Drawing.Size(107, 22)
        Me.mnuRun3.Text = "3. Run"
        '
        'mnuInt
        '
        Me.mnuInt.CheckOnClick = True
        Me.mnuInt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuIntNO, Me.mnuInt1, Me.mnuInt2, Me.mnuInt3})
        Me.mnuInt.ForeColor = System.Drawing.Color.Navy
        Me.mnuInt.Name = "mnuInt"
        Me.mnuInt.Size = New System.Drawing.Size(91, 20)
        Me.mnuInt.Text = "Intermediates"
        '
        'mnuIntNO
        '
        Me.mnuIntNO.CheckOnClick = True
        Me.mnuIntNO.ForeColor = System.Drawing.Color.Navy
        Me.mnuIntNO.Name = "mnuIntNO"
        Me.mnuIntNO.Size = New System.Drawing.Size(112, 22)
        Me.mnuIntNO.Text = "Int. NO"
        '
        'mnuInt1
        '
        Me.mnuInt1.CheckOnClick = True
        Me.mnuInt1.ForeColor = System.Drawing.Color.Navy
        Me.mnuInt1.Name = "mnuInt1"
        Me.mnuInt1.Size = New System.Drawing.Size(112, 22)
        Me.mnuInt1.Text = "Int. 1"
        '
        'mnuInt2
        '
        Me.mnuInt2.CheckOnClick = True
        Me.mnuInt2.ForeColor = System.Drawing.Color.Navy
        Me.mnuInt2.Name = "mnuInt2"
        Me.mnuInt2.Size = New System.Drawing.Size(112, 22)
        Me.mnuInt2.Text = "Int. 2"
        '
        'mnuInt3
        '
        Me.mnuInt3.CheckOnClick = True
        Me.mnuInt3.ForeColor = System.Drawing.Color.Navy
        Me.mnuInt3.Name = "mnuInt3"
        Me.mnuInt3.Size = New System.Drawing.Size(112, 22)
        Me.mnuInt3.Text = "Int. 3"
        '
        'mnuSB
        '
        Me.mnuSB.CheckOnClick = True
        Me.mnuSB.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSBTop, Me.mnuSBCurrent, Me.mnuSBScroll, Me.ToolStripSeparator3, Me.mnuSBErase})
        Me.mnuSB.ForeColor = System.Drawing.Color.Navy
        Me.mnuSB.Name = "mnuSB"
        Me.mnuSB.Size = New System.Drawing.Size(79, 20)
        Me.mnuSB.Text = "Scoreboard"
        '
        'mnuSBTop
        '
        Me.mnuSBTop.Checked = True
        Me.mnuSBTop.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuSBTop.ForeColor = System.Drawing.Color.Navy
        Me.mnuSBTop.Name = "mnuSBTop"
        Me.mnuSBTop.Size = New System.Drawing.Size(114, 22)
        Me.mnuSBTop.Text = "Top 3"
        '
        'mnuSBCurrent
        '
        Me.mnuSBCurrent.ForeColor = System.Drawing.Color.Navy
        Me.mnuSBCurrent.Name = "mnuSBCurrent"
        Me.mnuSBCurrent.Size = New System.Drawing.Size(114, 22)
        Me.mnuSBCurrent.Text = "Current"
        '
        'mnuSBScroll
        '
        Me.mnuSBScroll.ForeColor = System.Drawing.Color.Navy
        Me.mnuSBScroll.Name = "mnuSBScroll"
        Me.mnuSBScroll.Size = New System.Drawing.Size(114, 22)
        Me.mnuSBScroll.Text = "Scroll"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(111, 6)
        '
        'mnuSBErase
        '
        Me.mnuSBErase.ForeColor = System.Drawing.Color.Navy
        Me.mnuSBErase.Name = "mnuSBErase"
        Me.mnuSBErase.Size = New System.Drawing.Size(114, 22)
        Me.mnuSBErase.Text = "Erase"
        '
        'mnuInfoSystem
        '
        Me.mnuInfoSystem.BackColor = System.Drawing.Color.IndianRed
        Me.mnuInfoSystem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuConnectionOpen, Me.mnuConnectionClose, Me.ToolStripSeparator4, Me.mnuShowIP, Me.mnuInfoSystemsConnected, Me.ToolStripSeparator5, Me.mnuInfoSystemsInitialize, Me.mnuInfoSystemsSendStartlist, Me.mnuInfoSystemsSendTimes, Me.mnuInfoSystemSendCurrent})
        Me.mnuInfoSystem.ForeColor = System.Drawing.Color.Black
        Me.mnuInfoSystem.Name = "mnuInfoSystem"
        Me.mnuInfoSystem.Size = New System.Drawing.Size(98, 20)
        Me.mnuInfoSystem.Text = "Info System (0)"
        '
        'mnuConnectionOpen
        '
        Me.mnuConnectionOpen.ForeColor = System.Drawing.Color.Navy
        Me.mnuConnectionOpen.Name = "mnuConnectionOpen"
        Me.mnuConnectionOpen.Size = New System.Drawing.Size(234, 22)
        Me.mnuConnectionOpen.Text = "Open Connection"
        '
        'mnuConnectionClose
        '
        Me.mnuConnectionClose.ForeColor = System.Drawing.Color.Navy
        Me.mnuConnectionClose.Name = "mnuConnectionClose"
        Me.mnuConnectionClose.Size = New System.Drawing.Size(234, 22)
        Me.mnuConnectionClose.Text = "Close Connection"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(231, 6)
        '
        'mnuShowIP
        '
        Me.mnuShowIP.ForeColor = System.Drawing.Color.Navy
        Me.mnuShowIP.Name = "mnuShowIP"
        Me.mnuShowIP.Size = New System.Drawing.Size(234, 22)
        Me.mnuShowIP.Text = "Show IP-Adress"
        '
        'mnuInfoSystemsConnected
        '
        Me.mnuInfoSystemsConnected.ForeColor = System.Drawing.Color.Navy
        Me.mnuInfoSystemsConnected.Name = "mnuInfoSystemsConnected"
        Me.mnuInfoSystemsConnected.Size = New System.Drawing.Size(234, 22)
        Me.mnuInfoSystemsConnected.Text = "Show connected Info-Systems"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(231, 6)
        '
        'mnuInfoSystemsInitialize
        '
        Me.mnuInfoSystemsInitialize.ForeColor = System.Drawing.Color.Navy
        Me.mnuInfoSystemsInitialize.Name = "mnuInfoSystemsInitialize"
        Me.mnuInfoSystemsInitialize.Size = New System.Drawing.Size(234, 22)
        Me.mnuInfoSystemsInitialize.Text = "Initialize INFO"
        Me.mnuInfoSystemsInitialize.Visible = False
        '
        'mnuInfoSystemsSendStartlist
        '
        Me.mnuInfoSystemsSendStartlist.Name = "mnuInfoSystemsSendStartlist"
        Me.mnuInfoSystemsSendStartlist.Size = New System.Drawing.Size(234, 22)
        Me.mnuInfoSystemsSendStartlist.Text = "Send Startlist"
        Me.mnuInfoSystemsSendStartlist.Visible = False
        '
        'mnuInfoSystemsSendTimes
        '
        Me.mnuInfoSystemsSendTimes.ForeColor = System.Drawing.Color.Navy
        Me.mnuInfoSystemsSendTimes.Name = "mnuInfoSystemsSendTimes"
        Me.mnuInfoSystemsSendTimes.Size = New System.Drawing.Size(234, 22)
        Me.mnuInfoSystemsSendTimes.Text = "Send Times"
        '
        'mnuOffTim
        '
        Me.mnuOffTim.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuR1off, Me.mnuR2off})
        Me.mnuOffTim.ForeColor = System.Drawing.Color.Navy
        Me.mnuOffTim.Name = "mnuOffTim"
        Me.mnuOffTim.Size = New System.Drawing.Size(92, 20)
        Me.mnuOffTim.Text = "Offine Timing"
        Me.mnuOffTim.Visible = False
        '
        'mnuR1off
        '
        Me.mnuR1off.ForeColor = System.Drawing.Color.Navy
        Me.mnuR1off.Name = "mnuR1off"
        Me.mnuR1off.Size = New System.Drawing.Size(197, 22)
        Me.mnuR1off.Text = "Run 1 <- Memory Time"
        Me.mnuR1off.Visible = False
        '
        'mnuR2off
        '
        Me.mnuR2off.ForeColor = System.Drawing.Color.Navy
        Me.mnuR2off.Name = "mnuR2off"
        Me.mnuR2off.Size = New System.Drawing.Size(197, 22)
        Me.mnuR2off.Text = "Run 2 <- Run Time"
        Me.mnuR2off.Visible = False
        '
        'cmsTiming
        '
        Me.cmsTiming.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsTiming.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiDNS, Me.tsmiDNF, Me.tsmiDSQ, Me.tsmiNPS, Me.tsmiSTART, Me.tsmiPRE, Me.tsmiDNQ, Me.tsmiOK})
        Me.cmsTiming.Name = "cmsTiming"
        Me.cmsTiming.Size = New System.Drawing.Size(106, 180)
        '
        'tsmiDNS
        '
        Me.tsmiDNS.Name = "tsmiDNS"
        Me.tsmiDNS.Size = New System.Drawing.Size(105, 22)
        Me.tsmiDNS.Text = "DNS"
        '
        'tsmiDNF
        '
        Me.tsmiDNF.Name = "tsmiDNF"
        Me.tsmiDNF.Size = New System.Drawing.Size(105, 22)
        Me.tsmiDNF.Text = "DNF"
        '
        'tsmiDSQ
        '
        Me.tsmiDSQ.Name = "tsmiDSQ"
        Me.tsmiDSQ.Size = New System.Drawing.Size(105, 22)
        Me.tsmiDSQ.Text = "DSQ"
        '
        'tsmiNPS
        '
        Me.tsmiNPS.Name = "tsmiNPS"
        Me.tsmiNPS.Size = New System.Drawing.Size(105, 22)
        Me.tsmiNPS.Text = "NPS"
        '
        'tsmiSTART
        '
        Me.tsmiSTART.Name = "tsmiSTART"
        Me.tsmiSTART.Size = New System.Drawing.Size(105, 22)
        Me.tsmiSTART.Text = "START"
        '
        'tsmiPRE
        '
        Me.tsmiPRE.Name = "tsmiPRE"
        Me.tsmiPRE.Size = New System.Drawing.Size(105, 22)
        Me.tsmiPRE.Text = "PRE"
        '
        'tsmiDNQ
        '
        Me.tsmiDNQ.Name = "tsmiDNQ"
        Me.tsmiDNQ.Size = New System.Drawing.Size(105, 22)
        Me.tsmiDNQ.Text = "DNQ"
        '
        'tsmiOK
        '
        Me.tsmiOK.Name = "tsmiOK"
        Me.tsmiOK.Size = New System.Drawing.Size(105, 22)
        Me.tsmiOK.Text = "OK"
        '
        'lblPort1
        '
        Me.lblPort1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPort1.BackColor = System.Drawing.Color.IndianRed
        Me.lblPort1.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPort1.Location = New System.Drawing.Point(547, 30)
        Me.lblPort1.Name = "lblPort1"
        Me.lblPort1.Size = New System.Drawing.Size(75, 24)
        Me.lblPort1.TabIndex = 5
        Me.lblPort1.Text = "Port 1"
        Me.lblPort1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPort2
        '
        Me.lblPort2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPort2.BackColor = System.Drawing.Color.IndianRed
        Me.lblPort2.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPort2.Location = New System.Drawing.Point(628, 30)
        Me.lblPort2.Name = "lblPort2"
        Me.lblPort2.Size = New System.Drawing.Size(75, 24)
        Me.lblPort2.TabIndex = 6
        Me.lblPort2.Text = "Port 2"
        Me.lblPort2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUSB
        '
        Me.lblUSB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblUSB.BackColor = System.Drawing.Color.IndianRed
        Me.lblUSB.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUSB.Location = New System.Drawing.Point(709, 30)
        Me.lblUSB.Name = "lblUSB"
        Me.lblUSB.Size = New System.Drawing.Size(75, 24)
        Me.lblUSB.TabIndex = 7
        Me.lblUSB.Text = "USB"
        Me.lblUSB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'spPortSB
        '
        '
        'lblPortSB
        '
        Me.lblPortSB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPortSB.BackColor = System.Drawing.Color.IndianRed
        Me.lblPortSB.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPortSB.ForeColor = System.Drawing.Color.Black
        Me.lblPortSB.Location = New System.Drawing.Point(466, 30)
        Me.lblPortSB.Name = "lblPortSB"
        Me.lblPortSB.Size = New System.Drawing.Size(75, 24)
        Me.lblPortSB.TabIndex = 8
        Me.lblPortSB.Text = "Scoreboard"
        Me.lblPortSB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'timTiming
        '
        '
        'lblFileName
        '
        Me.lblFileName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFileName.BackColor = System.Drawing.Color.Navy
        Me.lblFileName.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileName.ForeColor = System.Drawing.Color.White
        Me.lblFileName.Location = New System.Drawing.Point(534, 5)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(250, 23)
        Me.lblFileName.TabIndex = 26
        Me.lblFileName.Text = "FileName"
        Me.lblFileName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'mnuInfoSystemSendCurrent
        '
        Me.mnuInfoSystemSendCurrent.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInfoSystemSendCurrentBIB})
        Me.mnuInfoSystemSendCurrent.Name = "mnuInfoSystemSendCurrent"
        Me.mnuInfoSystemSendCurrent.Size = New System.Drawing.Size(234, 22)
        Me.mnuInfoSystemSendCurrent.Text = "Send Current"
        '
        'mnuInfoSystemSendCurrentBIB
        '
        Me.mnuInfoSystemSendCurrentBIB.Name = "mnuInfoSystemSendCurrentBIB"
        Me.mnuInfoSystemSendCurrentBIB.Size = New System.Drawing.Size(100, 23)
        '
        'frmTiming
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(784, 514)
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.lblPortSB)
        Me.Controls.Add(Me.lblUSB)
        Me.Controls.Add(Me.lblPort2)
        Me.Controls.Add(Me.lblPort1)
        Me.Controls.Add(Me.mstTiming)
        Me.Controls.Add(Me.spcTim)
        Me.Controls.Add(Me.lblTitel)
        Me.Name = "frmTiming"
        Me.Text = "Timing:"
        Me.spcTim.Panel1.ResumeLayout(False)
        Me.spcTim.Panel2.ResumeLayout(False)
        CType(Me.spcTim, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcTim.ResumeLayout(False)
        CType(Me.dgvStartlist, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcTimComp.Panel1.ResumeLayout(False)
        Me.spcTimComp.Panel2.ResumeLayout(False)
        Me.spcTimComp.Panel2.PerformLayout()
        CType(Me.spcTimComp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcTimComp.ResumeLayout(False)
        Me.spcCurrent.Panel1.ResumeLayout(False)
        Me.spcCurrent.Panel2.ResumeLayout(False)
        Me.spcCurrent.Panel2.PerformLayout()
        CType(Me.spcCurrent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcCurrent.ResumeLayout(False)
        CType(Me.dgvCurrent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvFinished, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mstTiming.ResumeLayout(False)
        Me.mstTiming.PerformLayout()
        Me.cmsTiming.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
