Partial Class frmBIBs
    Inherits System.Windows.Forms.Form

    'NOTE: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblTitel = New System.Windows.Forms.Label()
        Me.tbcBIBs = New System.Windows.Forms.TabControl()
        Me.tabBIB = New System.Windows.Forms.TabPage()
        Me.ckbECFinale = New System.Windows.Forms.CheckBox()
        Me.btnHighlightDrawGroups = New System.Windows.Forms.Button()
        Me.btnDeleteDraw = New System.Windows.Forms.Button()
        Me.btnPrepareEC = New System.Windows.Forms.Button()
        Me.btnPrepareFIS = New System.Windows.Forms.Button()
        Me.grbLiveDrawing = New System.Windows.Forms.GroupBox()
        Me.btnSendScheduled = New System.Windows.Forms.Button()
        Me.ckbActiveTable = New System.Windows.Forms.CheckBox()
        Me.btnSendDrawAvailable = New System.Windows.Forms.Button()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.btnSendMessage = New System.Windows.Forms.Button()
        Me.btnLivelinkOpen = New System.Windows.Forms.Button()
        Me.btnDrawConfirmed = New System.Windows.Forms.Button()
        Me.btnLivetimingSettings = New System.Windows.Forms.Button()
        Me.btnFisConnOpen = New System.Windows.Forms.Button()
        Me.btnSendDrawAuto = New System.Windows.Forms.Button()
        Me.btnSendDrawSelection = New System.Windows.Forms.Button()
        Me.btnInitialDraw = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblNr = New System.Windows.Forms.Label()
        Me.btnDrawEC = New System.Windows.Forms.Button()
        Me.btnDrawFIS = New System.Windows.Forms.Button()
        Me.lblBIB = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.cboName = New System.Windows.Forms.ComboBox()
        Me.txtCompID = New System.Windows.Forms.TextBox()
        Me.txtBIB = New System.Windows.Forms.TextBox()
        Me.grbDrawnBIBs = New System.Windows.Forms.GroupBox()
        Me.btnInsert = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.pnlInsertBIBs = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnInsertBIBs = New System.Windows.Forms.Button()
        Me.txtNumber = New System.Windows.Forms.TextBox()
        Me.lblNumber = New System.Windows.Forms.Label()
        Me.txtStart = New System.Windows.Forms.TextBox()
        Me.lblStart = New System.Windows.Forms.Label()
        Me.dgvBIBs = New System.Windows.Forms.DataGridView()
        Me.lblLimit = New System.Windows.Forms.Label()
        Me.txtLimit1 = New System.Windows.Forms.TextBox()
        Me.lblFstBIB = New System.Windows.Forms.Label()
        Me.txtFstBIB = New System.Windows.Forms.TextBox()
        Me.grbDrawMethod = New System.Windows.Forms.GroupBox()
        Me.rbtDrawMnl = New System.Windows.Forms.RadioButton()
        Me.rbtDrawRnd = New System.Windows.Forms.RadioButton()
        Me.tabStartOrder2 = New System.Windows.Forms.TabPage()
        Me.btnPrepareRun2 = New System.Windows.Forms.Button()
        Me.txtCompReverse2 = New System.Windows.Forms.TextBox()
        Me.lblCompReverse2 = New System.Windows.Forms.Label()
        Me.txtCompLimit2 = New System.Windows.Forms.TextBox()
        Me.lblCompLimit2 = New System.Windows.Forms.Label()
        Me.grpStartOrder2 = New System.Windows.Forms.GroupBox()
        Me.dgvStartOrder2 = New System.Windows.Forms.DataGridView()
        Me.tabStartOrder3 = New System.Windows.Forms.TabPage()
        Me.btnPrepareRun3 = New System.Windows.Forms.Button()
        Me.txtCompReverse3 = New System.Windows.Forms.TextBox()
        Me.lblCompReverse3 = New System.Windows.Forms.Label()
        Me.txtCompLimit3 = New System.Windows.Forms.TextBox()
        Me.lblCompLimit3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblInfoRun3 = New System.Windows.Forms.Label()
        Me.dgvStartOrder3 = New System.Windows.Forms.DataGridView()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.pgbBIBs = New System.Windows.Forms.ProgressBar()
        Me.tbcBIBs.SuspendLayout()
        Me.tabBIB.SuspendLayout()
        Me.grbLiveDrawing.SuspendLayout()
        Me.grbDrawnBIBs.SuspendLayout()
        Me.pnlInsertBIBs.SuspendLayout()
        CType(Me.dgvBIBs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grbDrawMethod.SuspendLayout()
        Me.tabStartOrder2.SuspendLayout()
        Me.grpStartOrder2.SuspendLayout()
        CType(Me.dgvStartOrder2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabStartOrder3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvStartOrder3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitel
        '
        Me.lblTitel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitel.BackColor = System.Drawing.Color.Navy
        Me.lblTitel.Font = New System.Drawing.Font("Arial Black", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitel.ForeColor = System.Drawing.Color.White
        Me.lblTitel.Location = New System.Drawing.Point(0, 0)
        Me.lblTitel.Name = "lblTitel"
        Me.lblTitel.Size = New System.Drawing.Size(784, 30)
        Me.lblTitel.TabIndex = 1
        Me.lblTitel.Text = "BIB's / Start Order:"
        Me.lblTitel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tbcBIBs
        '
        Me.tbcBIBs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcBIBs.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.tbcBIBs.Controls.Add(Me.tabBIB)
        Me.tbcBIBs.Controls.Add(Me.tabStartOrder2)
        Me.tbcBIBs.Controls.Add(Me.tabStartOrder3)
        Me.tbcBIBs.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbcBIBs.HotTrack = True
        Me.tbcBIBs.ItemSize = New System.Drawing.Size(150, 25)
        Me.tbcBIBs.Location = New System.Drawing.Point(4, 33)
        Me.tbcBIBs.Name = "tbcBIBs"
        Me.tbcBIBs.SelectedIndex = 0
        Me.tbcBIBs.Size = New System.Drawing.Size(780, 430)
        Me.tbcBIBs.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tbcBIBs.TabIndex = 1
        '
        'tabBIB
        '
        Me.tabBIB.BackColor = System.Drawing.Color.White
        Me.tabBIB.Controls.Add(Me.ckbECFinale)
        Me.tabBIB.Controls.Add(Me.btnHighlightDrawGroups)
        Me.tabBIB.Controls.Add(Me.btnDeleteDraw)
        Me.tabBIB.Controls.Add(Me.btnPrepareEC)
        Me.tabBIB.Controls.Add(Me.btnPrepareFIS)
        Me.tabBIB.Controls.Add(Me.grbLiveDrawing)
        Me.tabBIB.Controls.Add(Me.btnDelete)
        Me.tabBIB.Controls.Add(Me.lblName)
        Me.tabBIB.Controls.Add(Me.lblNr)
        Me.tabBIB.Controls.Add(Me.btnDrawEC)
        Me.tabBIB.Controls.Add(Me.btnDrawFIS)
        Me.tabBIB.Controls.Add(Me.lblBIB)
        Me.tabBIB.Controls.Add(Me.btnOK)
        Me.tabBIB.Controls.Add(Me.cboName)
        Me.tabBIB.Controls.Add(Me.txtCompID)
        Me.tabBIB.Controls.Add(Me.txtBIB)
        Me.tabBIB.Controls.Add(Me.grbDrawnBIBs)
        Me.tabBIB.Controls.Add(Me.lblLimit)
        Me.tabBIB.Controls.Add(Me.txtLimit1)
        Me.tabBIB.Controls.Add(Me.lblFstBIB)
        Me.tabBIB.Controls.Add(Me.txtFstBIB)
        Me.tabBIB.Controls.Add(Me.grbDrawMethod)
        Me.tabBIB.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabBIB.ForeColor = System.Drawing.Color.Navy
        Me.tabBIB.Location = New System.Drawing.Point(4, 29)
        Me.tabBIB.Name = "tabBIB"
        Me.tabBIB.Padding = New System.Windows.Forms.Padding(3)
        Me.tabBIB.Size = New System.Drawing.Size(772, 397)
        Me.tabBIB.TabIndex = 0
        Me.tabBIB.Text = "BIB's"
        '
        'ckbECFinale
        '
        Me.ckbECFinale.AutoSize = True
        Me.ckbECFinale.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckbECFinale.Location = New System.Drawing.Point(295, 96)
        Me.ckbECFinale.Name = "ckbECFinale"
        Me.ckbECFinale.Size = New System.Drawing.Size(90, 20)
        Me.ckbECFinale.TabIndex = 20
        Me.ckbECFinale.Text = "EC-Finale"
        Me.ckbECFinale.UseVisualStyleBackColor = True
        '
        'btnHighlightDrawGroups
        '
        Me.btnHighlightDrawGroups.BackColor = System.Drawing.Color.White
        Me.btnHighlightDrawGroups.FlatAppearance.BorderColor = System.Drawing.Color.Navy
        Me.btnHighlightDrawGroups.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnHighlightDrawGroups.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnHighlightDrawGroups.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHighlightDrawGroups.ForeColor = System.Drawing.Color.Navy
        Me.btnHighlightDrawGroups.ImageKey = "(Keine)"
        Me.btnHighlightDrawGroups.Location = New System.Drawing.Point(271, 124)
        Me.btnHighlightDrawGroups.Name = "btnHighlightDrawGroups"
        Me.btnHighlightDrawGroups.Size = New System.Drawing.Size(182, 25)
        Me.btnHighlightDrawGroups.TabIndex = 7
        Me.btnHighlightDrawGroups.Text = "Highlight DrawGroups"
        Me.btnHighlightDrawGroups.UseVisualStyleBackColor = True
        '
        'btnDeleteDraw
        '
        Me.btnDeleteDraw.BackColor = System.Drawing.Color.White
        Me.btnDeleteDraw.FlatAppearance.BorderColor = System.Drawing.Color.Navy
        Me.btnDeleteDraw.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnDeleteDraw.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnDeleteDraw.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteDraw.ForeColor = System.Drawing.Color.Navy
        Me.btnDeleteDraw.ImageKey = "(Keine)"
        Me.btnDeleteDraw.Location = New System.Drawing.Point(9, 124)
        Me.btnDeleteDraw.Name = "btnDeleteDraw"
        Me.btnDeleteDraw.Size = New System.Drawing.Size(125, 25)
        Me.btnDeleteDraw.TabIndex = 5
        Me.btnDeleteDraw.Text = " Delete Draw"
        Me.btnDeleteDraw.UseVisualStyleBackColor = True
        '
        'btnPrepareEC
        '
        Me.btnPrepareEC.BackColor = System.Drawing.Color.White
        Me.btnPrepareEC.FlatAppearance.BorderColor = System.Drawing.Color.Navy
        Me.btnPrepareEC.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnPrepareEC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnPrepareEC.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrepareEC.ForeColor = System.Drawing.Color.Navy
        Me.btnPrepareEC.ImageKey = "(Keine)"
        Me.btnPrepareEC.Location = New System.Drawing.Point(9, 93)
        Me.btnPrepareEC.Name = "btnPrepareEC"
        Me.btnPrepareEC.Size = New System.Drawing.Size(125, 25)
        Me.btnPrepareEC.TabIndex = 3
        Me.btnPrepareEC.Text = "Prepare EC-Draw"
        Me.btnPrepareEC.UseVisualStyleBackColor = True
        '
        'btnPrepareFIS
        '
        Me.btnPrepareFIS.BackColor = System.Drawing.Color.White
        Me.btnPrepareFIS.FlatAppearance.BorderColor = System.Drawing.Color.Navy
        Me.btnPrepareFIS.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnPrepareFIS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnPrepareFIS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrepareFIS.ForeColor = System.Drawing.Color.Navy
        Me.btnPrepareFIS.ImageKey = "(Keine)"
        Me.btnPrepareFIS.Location = New System.Drawing.Point(9, 62)
        Me.btnPrepareFIS.Name = "btnPrepareFIS"
        Me.btnPrepareFIS.Size = New System.Drawing.Size(125, 25)
        Me.btnPrepareFIS.TabIndex = 1
        Me.btnPrepareFIS.Text = "Prepare FIS-Draw"
        Me.btnPrepareFIS.UseVisualStyleBackColor = True
        '
        'grbLiveDrawing
        '
        Me.grbLiveDrawing.BackColor = System.Drawing.Color.White
        Me.grbLiveDrawing.Controls.Add(Me.btnSendScheduled)
        Me.grbLiveDrawing.Controls.Add(Me.ckbActiveTable)
        Me.grbLiveDrawing.Controls.Add(Me.btnSendDrawAvailable)
        Me.grbLiveDrawing.Controls.Add(Me.txtMessage)
        Me.grbLiveDrawing.Controls.Add(Me.btnSendMessage)
        Me.grbLiveDrawing.Controls.Add(Me.btnLivelinkOpen)
        Me.grbLiveDrawing.Controls.Add(Me.btnDrawConfirmed)
        Me.grbLiveDrawing.Controls.Add(Me.btnLivetimingSettings)
        Me.grbLiveDrawing.Controls.Add(Me.btnFisConnOpen)
        Me.grbLiveDrawing.Controls.Add(Me.btnSendDrawAuto)
        Me.grbLiveDrawing.Controls.Add(Me.btnSendDrawSelection)
        Me.grbLiveDrawing.Controls.Add(Me.btnInitialDraw)
        Me.grbLiveDrawing.Cursor = System.Windows.Forms.Cursors.Default
        Me.grbLiveDrawing.Location = New System.Drawing.Point(463, 6)
        Me.grbLiveDrawing.Name = "grbLiveDrawing"
        Me.grbLiveDrawing.Size = New System.Drawing.Size(301, 195)
        Me.grbLiveDrawing.TabIndex = 11
        Me.grbLiveDrawing.TabStop = False
        Me.grbLiveDrawing.Text = "Live Draw"
        '
        'btnSendScheduled
        '
        Me.btnSendScheduled.BackColor = System.Drawing.SystemColors.Control
        Me.btnSendScheduled.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
        Me.btnSendScheduled.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Control
        Me.btnSendScheduled.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendScheduled.ForeColor = System.Drawing.Color.Black
        Me.btnSendScheduled.Location = New System.Drawing.Point(155, 136)
        Me.btnSendScheduled.Name = "btnSendScheduled"
        Me.btnSendScheduled.Size = New System.Drawing.Size(140, 23)
        Me.btnSendScheduled.TabIndex = 11
        Me.btnSendScheduled.Text = "send scheduled"
        Me.btnSendScheduled.UseVisualStyleBackColor = False
        '
        'ckbActiveTable
        '
        Me.ckbActiveTable.AutoSize = True
        Me.ckbActiveTable.Location = New System.Drawing.Point(280, 171)
        Me.ckbActiveTable.Name = "ckbActiveTable"
        Me.ckbActiveTable.Size = New System.Drawing.Size(15, 14)
        Me.ckbActiveTable.TabIndex = 10
        Me.ckbActiveTable.UseVisualStyleBackColor = True
        '
        'btnSendDrawAvailable
        '
        Me.btnSendDrawAvailable.BackColor = System.Drawing.SystemColors.Control
        Me.btnSendDrawAvailable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendDrawAvailable.ForeColor = System.Drawing.Color.Black
        Me.btnSendDrawAvailable.Location = New System.Drawing.Point(6, 137)
        Me.btnSendDrawAvailable.Name = "btnSendDrawAvailable"
        Me.btnSendDrawAvailable.Size = New System.Drawing.Size(140, 23)
        Me.btnSendDrawAvailable.TabIndex = 9
        Me.btnSendDrawAvailable.Text = "send draw available"
        Me.btnSendDrawAvailable.UseVisualStyleBackColor = False
        '
        'txtMessage
        '
        Me.txtMessage.Location = New System.Drawing.Point(6, 166)
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.Size = New System.Drawing.Size(218, 23)
        Me.txtMessage.TabIndex = 7
        '
        'btnSendMessage
        '
        Me.btnSendMessage.BackColor = System.Drawing.SystemColors.Control
        Me.btnSendMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendMessage.ForeColor = System.Drawing.Color.Black
        Me.btnSendMessage.Location = New System.Drawing.Point(230, 166)
        Me.btnSendMessage.Name = "btnSendMessage"
        Me.btnSendMessage.Size = New System.Drawing.Size(44, 23)
        Me.btnSendMessage.TabIndex = 8
        Me.btnSendMessage.Text = ">>>"
        Me.btnSendMessage.UseVisualStyleBackColor = False
        '
        'btnLivelinkOpen
        '
        Me.btnLivelinkOpen.BackColor = System.Drawing.SystemColors.Control
        Me.btnLivelinkOpen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLivelinkOpen.ForeColor = System.Drawing.Color.Black
        Me.btnLivelinkOpen.Location = New System.Drawing.Point(155, 50)
        Me.btnLivelinkOpen.Name = "btnLivelinkOpen"
        Me.btnLivelinkOpen.Size = New System.Drawing.Size(140, 23)
        Me.btnLivelinkOpen.TabIndex = 2
        Me.btnLivelinkOpen.Text = "open Livelink"
        Me.btnLivelinkOpen.UseVisualStyleBackColor = False
        '
        'btnDrawConfirmed
        '
        Me.btnDrawConfirmed.BackColor = System.Drawing.SystemColors.Control
        Me.btnDrawConfirmed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDrawConfirmed.ForeColor = System.Drawing.Color.Black
        Me.btnDrawConfirmed.Location = New System.Drawing.Point(155, 78)
        Me.btnDrawConfirmed.Name = "btnDrawConfirmed"
        Me.btnDrawConfirmed.Size = New System.Drawing.Size(140, 23)
        Me.btnDrawConfirmed.TabIndex = 4
        Me.btnDrawConfirmed.Text = "draw confirmed"
        Me.btnDrawConfirmed.UseVisualStyleBackColor = False
        '
        'btnLivetimingSettings
        '
        Me.btnLivetimingSettings.BackColor = System.Drawing.SystemColors.Control
        Me.btnLivetimingSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLivetimingSettings.ForeColor = System.Drawing.Color.Black
        Me.btnLivetimingSettings.Location = New System.Drawing.Point(6, 50)
        Me.btnLivetimingSettings.Name = "btnLivetimingSettings"
        Me.btnLivetimingSettings.Size = New System.Drawing.Size(140, 23)
        Me.btnLivetimingSettings.TabIndex = 1
        Me.btnLivetimingSettings.Text = "settings"
        Me.btnLivetimingSettings.UseVisualStyleBackColor = False
        '
        'btnFisConnOpen
        '
        Me.btnFisConnOpen.BackColor = System.Drawing.Color.IndianRed
        Me.btnFisConnOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFisConnOpen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFisConnOpen.ForeColor = System.Drawing.Color.Black
        Me.btnFisConnOpen.Location = New System.Drawing.Point(6, 21)
        Me.btnFisConnOpen.Name = "btnFisConnOpen"
        Me.btnFisConnOpen.Size = New System.Drawing.Size(289, 23)
        Me.btnFisConnOpen.TabIndex = 0
        Me.btnFisConnOpen.Text = "open connection"
        Me.btnFisConnOpen.UseVisualStyleBackColor = False
        '
        'btnSendDrawAuto
        '
        Me.btnSendDrawAuto.BackColor = System.Drawing.SystemColors.Control
        Me.btnSendDrawAuto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendDrawAuto.ForeColor = System.Drawing.Color.Black
        Me.btnSendDrawAuto.Location = New System.Drawing.Point(6, 108)
        Me.btnSendDrawAuto.Name = "btnSendDrawAuto"
        Me.btnSendDrawAuto.Size = New System.Drawing.Size(140, 23)
        Me.btnSendDrawAuto.TabIndex = 5
        Me.btnSendDrawAuto.Text = "send draw automatic"
        Me.btnSendDrawAuto.UseVisualStyleBackColor = False
        '
        'btnSendDrawSelection
        '
        Me.btnSendDrawSelection.BackColor = System.Drawing.SystemColors.Control
        Me.btnSendDrawSelection.FlatAppearance.BorderColor = System.Drawing.SystemColors.Control
        Me.btnSendDrawSelection.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Control
        Me.btnSendDrawSelection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendDrawSelection.ForeColor = System.Drawing.Color.Black
        Me.btnSendDrawSelection.Location = New System.Drawing.Point(155, 108)
        Me.btnSendDrawSelection.Name = "btnSendDrawSelection"
        Me.btnSendDrawSelection.Size = New System.Drawing.Size(140, 23)
        Me.btnSendDrawSelection.TabIndex = 6
        Me.btnSendDrawSelection.Text = "send draw selection"
        Me.btnSendDrawSelection.UseVisualStyleBackColor = False
        '
        'btnInitialDraw
        '
        Me.btnInitialDraw.BackColor = System.Drawing.SystemColors.Control
        Me.btnInitialDraw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInitialDraw.ForeColor = System.Drawing.Color.Black
        Me.btnInitialDraw.Location = New System.Drawing.Point(6, 79)
        Me.btnInitialDraw.Name = "btnInitialDraw"
        Me.btnInitialDraw.Size = New System.Drawing.Size(140, 23)
        Me.btnInitialDraw.TabIndex = 3
        Me.btnInitialDraw.Text = "initial draw"
        Me.btnInitialDraw.UseVisualStyleBackColor = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.White
        Me.btnDelete.FlatAppearance.BorderColor = System.Drawing.Color.Navy
        Me.btnDelete.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnDelete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnDelete.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.Color.Navy
        Me.btnDelete.ImageKey = "(Keine)"
        Me.btnDelete.Location = New System.Drawing.Point(140, 124)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(125, 25)
        Me.btnDelete.TabIndex = 6
        Me.btnDelete.Text = "Delete all BIB's"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'lblName
        '
        Me.lblName.Location = New System.Drawing.Point(121, 152)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(242, 13)
        Me.lblName.TabIndex = 14
        Me.lblName.Text = "Name"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNr
        '
        Me.lblNr.Location = New System.Drawing.Point(66, 152)
        Me.lblNr.Name = "lblNr"
        Me.lblNr.Size = New System.Drawing.Size(49, 13)
        Me.lblNr.TabIndex = 13
        Me.lblNr.Text = "#"
        Me.lblNr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnDrawEC
        '
        Me.btnDrawEC.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDrawEC.ForeColor = System.Drawing.Color.Navy
        Me.btnDrawEC.ImageKey = "(Keine)"
        Me.btnDrawEC.Location = New System.Drawing.Point(140, 93)
        Me.btnDrawEC.Name = "btnDrawEC"
        Me.btnDrawEC.Size = New System.Drawing.Size(125, 25)
        Me.btnDrawEC.TabIndex = 4
        Me.btnDrawEC.Text = "Draw EC-BIB's"
        Me.btnDrawEC.UseVisualStyleBackColor = True
        '
        'btnDrawFIS
        '
        Me.btnDrawFIS.BackColor = System.Drawing.Color.White
        Me.btnDrawFIS.FlatAppearance.BorderColor = System.Drawing.Color.Navy
        Me.btnDrawFIS.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnDrawFIS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnDrawFIS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDrawFIS.ForeColor = System.Drawing.Color.Navy
        Me.btnDrawFIS.ImageKey = "(Keine)"
        Me.btnDrawFIS.Location = New System.Drawing.Point(140, 62)
        Me.btnDrawFIS.Name = "btnDrawFIS"
        Me.btnDrawFIS.Size = New System.Drawing.Size(125, 25)
        Me.btnDrawFIS.TabIndex = 2
        Me.btnDrawFIS.Text = "Draw FIS-BIB's"
        Me.btnDrawFIS.UseVisualStyleBackColor = True
        '
        'lblBIB
        '
        Me.lblBIB.Location = New System.Drawing.Point(6, 152)
        Me.lblBIB.Name = "lblBIB"
        Me.lblBIB.Size = New System.Drawing.Size(49, 13)
        Me.lblBIB.TabIndex = 12
        Me.lblBIB.Text = "BIB"
        Me.lblBIB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnOK
        '
        Me.btnOK.FlatAppearance.BorderColor = System.Drawing.Color.Navy
        Me.btnOK.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnOK.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(369, 170)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(50, 23)
        Me.btnOK.TabIndex = 15
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'cboName
        '
        Me.cboName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboName.FormattingEnabled = True
        Me.cboName.Location = New System.Drawing.Point(121, 170)
        Me.cboName.Name = "cboName"
        Me.cboName.Size = New System.Drawing.Size(242, 23)
        Me.cboName.TabIndex = 14
        '
        'txtCompID
        '
        Me.txtCompID.Location = New System.Drawing.Point(65, 170)
        Me.txtCompID.Name = "txtCompID"
        Me.txtCompID.Size = New System.Drawing.Size(50, 23)
        Me.txtCompID.TabIndex = 13
        Me.txtCompID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBIB
        '
        Me.txtBIB.Location = New System.Drawing.Point(9, 170)
        Me.txtBIB.Name = "txtBIB"
        Me.txtBIB.Size = New System.Drawing.Size(50, 23)
        Me.txtBIB.TabIndex = 12
        Me.txtBIB.Text = "1"
        Me.txtBIB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grbDrawnBIBs
        '
        Me.grbDrawnBIBs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grbDrawnBIBs.Controls.Add(Me.btnInsert)
        Me.grbDrawnBIBs.Controls.Add(Me.btnEdit)
        Me.grbDrawnBIBs.Controls.Add(Me.pnlInsertBIBs)
        Me.grbDrawnBIBs.Controls.Add(Me.dgvBIBs)
        Me.grbDrawnBIBs.Location = New System.Drawing.Point(6, 199)
        Me.grbDrawnBIBs.Name = "grbDrawnBIBs"
        Me.grbDrawnBIBs.Size = New System.Drawing.Size(758, 191)
        Me.grbDrawnBIBs.TabIndex = 16
        Me.grbDrawnBIBs.TabStop = False
        Me.grbDrawnBIBs.Text = "Drawn BIB's"
        '
        'btnInsert
        '
        Me.btnInsert.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInsert.ForeColor = System.Drawing.Color.Navy
        Me.btnInsert.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnInsert.Location = New System.Drawing.Point(667, 154)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(85, 25)
        Me.btnInsert.TabIndex = 1
        Me.btnInsert.Text = "Insert BIB's"
        Me.btnInsert.UseVisualStyleBackColor = True
        Me.btnInsert.Visible = False
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEdit.FlatAppearance.BorderColor = System.Drawing.Color.Navy
        Me.btnEdit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnEdit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnEdit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.Location = New System.Drawing.Point(668, 125)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(84, 23)
        Me.btnEdit.TabIndex = 11
        Me.btnEdit.Text = "Edit BIB's"
        Me.btnEdit.UseVisualStyleBackColor = True
        Me.btnEdit.Visible = False
        '
        'pnlInsertBIBs
        '
        Me.pnlInsertBIBs.Controls.Add(Me.btnCancel)
        Me.pnlInsertBIBs.Controls.Add(Me.btnInsertBIBs)
        Me.pnlInsertBIBs.Controls.Add(Me.txtNumber)
        Me.pnlInsertBIBs.Controls.Add(Me.lblNumber)
        Me.pnlInsertBIBs.Controls.Add(Me.txtStart)
        Me.pnlInsertBIBs.Controls.Add(Me.lblStart)
        Me.pnlInsertBIBs.Location = New System.Drawing.Point(622, 19)
        Me.pnlInsertBIBs.Name = "pnlInsertBIBs"
        Me.pnlInsertBIBs.Size = New System.Drawing.Size(130, 100)
        Me.pnlInsertBIBs.TabIndex = 13
        Me.pnlInsertBIBs.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.FlatAppearance.BorderColor = System.Drawing.Color.Navy
        Me.btnCancel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCancel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ImageKey = "(Keine)"
        Me.btnCancel.Location = New System.Drawing.Point(70, 61)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(50, 33)
        Me.btnCancel.TabIndex = 14
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnInsertBIBs
        '
        Me.btnInsertBIBs.FlatAppearance.BorderColor = System.Drawing.Color.Navy
        Me.btnInsertBIBs.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnInsertBIBs.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnInsertBIBs.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnInsertBIBs.ImageKey = "(Keine)"
        Me.btnInsertBIBs.Location = New System.Drawing.Point(10, 61)
        Me.btnInsertBIBs.Name = "btnInsertBIBs"
        Me.btnInsertBIBs.Size = New System.Drawing.Size(50, 33)
        Me.btnInsertBIBs.TabIndex = 15
        Me.btnInsertBIBs.UseVisualStyleBackColor = True
        '
        'txtNumber
        '
        Me.txtNumber.Location = New System.Drawing.Point(70, 33)
        Me.txtNumber.Name = "txtNumber"
        Me.txtNumber.Size = New System.Drawing.Size(50, 23)
        Me.txtNumber.TabIndex = 10
        Me.txtNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblNumber
        '
        Me.lblNumber.AutoSize = True
        Me.lblNumber.Location = New System.Drawing.Point(10, 36)
        Me.lblNumber.Name = "lblNumber"
        Me.lblNumber.Size = New System.Drawing.Size(57, 16)
        Me.lblNumber.TabIndex = 14
        Me.lblNumber.Text = "Number"
        '
        'txtStart
        '
        Me.txtStart.Location = New System.Drawing.Point(70, 5)
        Me.txtStart.Name = "txtStart"
        Me.txtStart.Size = New System.Drawing.Size(50, 23)
        Me.txtStart.TabIndex = 8
        Me.txtStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblStart
        '
        Me.lblStart.AutoSize = True
        Me.lblStart.Location = New System.Drawing.Point(10, 8)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.Size = New System.Drawing.Size(38, 16)
        Me.lblStart.TabIndex = 13
        Me.lblStart.Text = "Start"
        '
        'dgvBIBs
        '
        Me.dgvBIBs.AllowUserToResizeRows = False
        Me.dgvBIBs.BackgroundColor = System.Drawing.Color.White
        Me.dgvBIBs.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvBIBs.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgvBIBs.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle31.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle31.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBIBs.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle31
        Me.dgvBIBs.ColumnHeadersHeight = 4
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle32.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle32.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvBIBs.DefaultCellStyle = DataGridViewCellStyle32
        Me.dgvBIBs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvBIBs.Location = New System.Drawing.Point(3, 19)
        Me.dgvBIBs.MultiSelect = False
        Me.dgvBIBs.Name = "dgvBIBs"
        Me.dgvBIBs.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle33.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle33.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBIBs.RowHeadersDefaultCellStyle = DataGridViewCellStyle33
        Me.dgvBIBs.RowHeadersWidth = 30
        DataGridViewCellStyle34.ForeColor = System.Drawing.Color.Black
        Me.dgvBIBs.RowsDefaultCellStyle = DataGridViewCellStyle34
        Me.dgvBIBs.Size = New System.Drawing.Size(752, 169)
        Me.dgvBIBs.TabIndex = 0
        '
        'lblLimit
        '
        Me.lblLimit.AutoSize = True
        Me.lblLimit.Location = New System.Drawing.Point(292, 15)
        Me.lblLimit.Name = "lblLimit"
        Me.lblLimit.Size = New System.Drawing.Size(96, 16)
        Me.lblLimit.TabIndex = 1
        Me.lblLimit.Text = "1st group limit"
        '
        'txtLimit1
        '
        Me.txtLimit1.Location = New System.Drawing.Point(403, 12)
        Me.txtLimit1.Name = "txtLimit1"
        Me.txtLimit1.Size = New System.Drawing.Size(50, 23)
        Me.txtLimit1.TabIndex = 8
        Me.txtLimit1.Text = "15"
        Me.txtLimit1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblFstBIB
        '
        Me.lblFstBIB.AutoSize = True
        Me.lblFstBIB.Location = New System.Drawing.Point(292, 44)
        Me.lblFstBIB.Name = "lblFstBIB"
        Me.lblFstBIB.Size = New System.Drawing.Size(52, 16)
        Me.lblFstBIB.TabIndex = 3
        Me.lblFstBIB.Text = "1st BIB"
        '
        'txtFstBIB
        '
        Me.txtFstBIB.Location = New System.Drawing.Point(403, 41)
        Me.txtFstBIB.Name = "txtFstBIB"
        Me.txtFstBIB.Size = New System.Drawing.Size(50, 23)
        Me.txtFstBIB.TabIndex = 10
        Me.txtFstBIB.Text = "1"
        Me.txtFstBIB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'grbDrawMethod
        '
        Me.grbDrawMethod.Controls.Add(Me.rbtDrawMnl)
        Me.grbDrawMethod.Controls.Add(Me.rbtDrawRnd)
        Me.grbDrawMethod.Location = New System.Drawing.Point(6, 6)
        Me.grbDrawMethod.Name = "grbDrawMethod"
        Me.grbDrawMethod.Size = New System.Drawing.Size(257, 50)
        Me.grbDrawMethod.TabIndex = 0
        Me.grbDrawMethod.TabStop = False
        Me.grbDrawMethod.Text = "Method of draw"
        '
        'rbtDrawMnl
        '
        Me.rbtDrawMnl.AutoSize = True
        Me.rbtDrawMnl.Location = New System.Drawing.Point(138, 22)
        Me.rbtDrawMnl.Name = "rbtDrawMnl"
        Me.rbtDrawMnl.Size = New System.Drawing.Size(106, 20)
        Me.rbtDrawMnl.TabIndex = 1
        Me.rbtDrawMnl.Text = "manual draw"
        Me.rbtDrawMnl.UseVisualStyleBackColor = True
        '
        'rbtDrawRnd
        '
        Me.rbtDrawRnd.AutoSize = True
        Me.rbtDrawRnd.Checked = True
        Me.rbtDrawRnd.Location = New System.Drawing.Point(6, 22)
        Me.rbtDrawRnd.Name = "rbtDrawRnd"
        Me.rbtDrawRnd.Size = New System.Drawing.Size(108, 20)
        Me.rbtDrawRnd.TabIndex = 0
        Me.rbtDrawRnd.TabStop = True
        Me.rbtDrawRnd.Text = "random draw"
        Me.rbtDrawRnd.UseVisualStyleBackColor = True
        '
        'tabStartOrder2
        '
        Me.tabStartOrder2.BackColor = System.Drawing.Color.White
        Me.tabStartOrder2.Controls.Add(Me.btnPrepareRun2)
        Me.tabStartOrder2.Controls.Add(Me.txtCompReverse2)
        Me.tabStartOrder2.Controls.Add(Me.lblCompReverse2)
        Me.tabStartOrder2.Controls.Add(Me.txtCompLimit2)
        Me.tabStartOrder2.Controls.Add(Me.lblCompLimit2)
        Me.tabStartOrder2.Controls.Add(Me.grpStartOrder2)
        Me.tabStartOrder2.Location = New System.Drawing.Point(4, 29)
        Me.tabStartOrder2.Name = "tabStartOrder2"
        Me.tabStartOrder2.Size = New System.Drawing.Size(772, 397)
        Me.tabStartOrder2.TabIndex = 1
        Me.tabStartOrder2.Text = "Start Order 2nd Run"
        '
        'btnPrepareRun2
        '
        Me.btnPrepareRun2.Location = New System.Drawing.Point(245, 12)
        Me.btnPrepareRun2.Name = "btnPrepareRun2"
        Me.btnPrepareRun2.Size = New System.Drawing.Size(125, 48)
        Me.btnPrepareRun2.TabIndex = 16
        Me.btnPrepareRun2.Text = "Prepare 2nd Run"
        Me.btnPrepareRun2.UseVisualStyleBackColor = True
        '
        'txtCompReverse2
        '
        Me.txtCompReverse2.Location = New System.Drawing.Point(189, 39)
        Me.txtCompReverse2.Name = "txtCompReverse2"
        Me.txtCompReverse2.Size = New System.Drawing.Size(50, 21)
        Me.txtCompReverse2.TabIndex = 15
        Me.txtCompReverse2.Text = "30"
        Me.txtCompReverse2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCompReverse2
        '
        Me.lblCompReverse2.AutoSize = True
        Me.lblCompReverse2.Location = New System.Drawing.Point(4, 42)
        Me.lblCompReverse2.Name = "lblCompReverse2"
        Me.lblCompReverse2.Size = New System.Drawing.Size(167, 15)
        Me.lblCompReverse2.TabIndex = 14
        Me.lblCompReverse2.Text = "Reverse competitor 2nd Run:"
        '
        'txtCompLimit2
        '
        Me.txtCompLimit2.Location = New System.Drawing.Point(189, 12)
        Me.txtCompLimit2.Name = "txtCompLimit2"
        Me.txtCompLimit2.Size = New System.Drawing.Size(50, 21)
        Me.txtCompLimit2.TabIndex = 13
        Me.txtCompLimit2.Text = "300"
        Me.txtCompLimit2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCompLimit2
        '
        Me.lblCompLimit2.AutoSize = True
        Me.lblCompLimit2.Location = New System.Drawing.Point(4, 15)
        Me.lblCompLimit2.Name = "lblCompLimit2"
        Me.lblCompLimit2.Size = New System.Drawing.Size(179, 15)
        Me.lblCompLimit2.TabIndex = 12
        Me.lblCompLimit2.Text = "Competitor-Limitation 2nd Run:"
        '
        'grpStartOrder2
        '
        Me.grpStartOrder2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpStartOrder2.Controls.Add(Me.dgvStartOrder2)
        Me.grpStartOrder2.Location = New System.Drawing.Point(3, 66)
        Me.grpStartOrder2.Name = "grpStartOrder2"
        Me.grpStartOrder2.Size = New System.Drawing.Size(616, 328)
        Me.grpStartOrder2.TabIndex = 11
        Me.grpStartOrder2.TabStop = False
        Me.grpStartOrder2.Text = "Start Order 2nd Run"
        '
        'dgvStartOrder2
        '
        Me.dgvStartOrder2.BackgroundColor = System.Drawing.Color.White
        Me.dgvStartOrder2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvStartOrder2.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgvStartOrder2.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle35.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle35.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle35.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvStartOrder2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle35
        Me.dgvStartOrder2.ColumnHeadersHeight = 4
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle36.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle36.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle36.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle36.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle36.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle36.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvStartOrder2.DefaultCellStyle = DataGridViewCellStyle36
        Me.dgvStartOrder2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvStartOrder2.Location = New System.Drawing.Point(3, 17)
        Me.dgvStartOrder2.MultiSelect = False
        Me.dgvStartOrder2.Name = "dgvStartOrder2"
        Me.dgvStartOrder2.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle37.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle37.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle37.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle37.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle37.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle37.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvStartOrder2.RowHeadersDefaultCellStyle = DataGridViewCellStyle37
        Me.dgvStartOrder2.RowHeadersVisible = False
        Me.dgvStartOrder2.Size = New System.Drawing.Size(610, 308)
        Me.dgvStartOrder2.TabIndex = 0
        '
        'tabStartOrder3
        '
        Me.tabStartOrder3.BackColor = System.Drawing.Color.White
        Me.tabStartOrder3.Controls.Add(Me.btnPrepareRun3)
        Me.tabStartOrder3.Controls.Add(Me.txtCompReverse3)
        Me.tabStartOrder3.Controls.Add(Me.lblCompReverse3)
        Me.tabStartOrder3.Controls.Add(Me.txtCompLimit3)
        Me.tabStartOrder3.Controls.Add(Me.lblCompLimit3)
        Me.tabStartOrder3.Controls.Add(Me.GroupBox1)
        Me.tabStartOrder3.Location = New System.Drawing.Point(4, 29)
        Me.tabStartOrder3.Name = "tabStartOrder3"
        Me.tabStartOrder3.Padding = New System.Windows.Forms.Padding(3)
        Me.tabStartOrder3.Size = New System.Drawing.Size(772, 397)
        Me.tabStartOrder3.TabIndex = 2
        Me.tabStartOrder3.Text = "Start Order 3rd Run"
        '
        'btnPrepareRun3
        '
        Me.btnPrepareRun3.Enabled = False
        Me.btnPrepareRun3.Location = New System.Drawing.Point(245, 12)
        Me.btnPrepareRun3.Name = "btnPrepareRun3"
        Me.btnPrepareRun3.Size = New System.Drawing.Size(125, 48)
        Me.btnPrepareRun3.TabIndex = 22
        Me.btnPrepareRun3.Text = "Prepare 3rd Run"
        Me.btnPrepareRun3.UseVisualStyleBackColor = True
        '
        'txtCompReverse3
        '
        Me.txtCompReverse3.Enabled = False
        Me.txtCompReverse3.Location = New System.Drawing.Point(189, 39)
        Me.txtCompReverse3.Name = "txtCompReverse3"
        Me.txtCompReverse3.Size = New System.Drawing.Size(50, 21)
        Me.txtCompReverse3.TabIndex = 21
        Me.txtCompReverse3.Text = "30"
        Me.txtCompReverse3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCompReverse3
        '
        Me.lblCompReverse3.AutoSize = True
        Me.lblCompReverse3.Enabled = False
        Me.lblCompReverse3.Location = New System.Drawing.Point(4, 42)
        Me.lblCompReverse3.Name = "lblCompReverse3"
        Me.lblCompReverse3.Size = New System.Drawing.Size(164, 15)
        Me.lblCompReverse3.TabIndex = 20
        Me.lblCompReverse3.Text = "Reverse competitor 3rd Run:"
        '
        'txtCompLimit3
        '
        Me.txtCompLimit3.Enabled = False
        Me.txtCompLimit3.Location = New System.Drawing.Point(189, 12)
        Me.txtCompLimit3.Name = "txtCompLimit3"
        Me.txtCompLimit3.Size = New System.Drawing.Size(50, 21)
        Me.txtCompLimit3.TabIndex = 19
        Me.txtCompLimit3.Text = "300"
        Me.txtCompLimit3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCompLimit3
        '
        Me.lblCompLimit3.AutoSize = True
        Me.lblCompLimit3.Enabled = False
        Me.lblCompLimit3.Location = New System.Drawing.Point(4, 15)
        Me.lblCompLimit3.Name = "lblCompLimit3"
        Me.lblCompLimit3.Size = New System.Drawing.Size(176, 15)
        Me.lblCompLimit3.TabIndex = 18
        Me.lblCompLimit3.Text = "Competitor-Limitation 3rd Run:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lblInfoRun3)
        Me.GroupBox1.Controls.Add(Me.dgvStartOrder3)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(3, 66)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(566, 328)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Start Order 3rd Run"
        '
        'lblInfoRun3
        '
        Me.lblInfoRun3.AutoSize = True
        Me.lblInfoRun3.Font = New System.Drawing.Font("Arial", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoRun3.ForeColor = System.Drawing.Color.Gray
        Me.lblInfoRun3.Location = New System.Drawing.Point(6, 50)
        Me.lblInfoRun3.Name = "lblInfoRun3"
        Me.lblInfoRun3.Size = New System.Drawing.Size(229, 22)
        Me.lblInfoRun3.TabIndex = 22
        Me.lblInfoRun3.Text = "3rd Run not supported !"
        '
        'dgvStartOrder3
        '
        Me.dgvStartOrder3.BackgroundColor = System.Drawing.Color.White
        Me.dgvStartOrder3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvStartOrder3.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgvStartOrder3.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        DataGridViewCellStyle38.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle38.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle38.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvStartOrder3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle38
        Me.dgvStartOrder3.ColumnHeadersHeight = 4
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle39.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle39.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle39.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvStartOrder3.DefaultCellStyle = DataGridViewCellStyle39
        Me.dgvStartOrder3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvStartOrder3.Location = New System.Drawing.Point(3, 17)
        Me.dgvStartOrder3.MultiSelect = False
        Me.dgvStartOrder3.Name = "dgvStartOrder3"
        Me.dgvStartOrder3.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle40.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle40.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle40.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle40.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle40.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle40.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvStartOrder3.RowHeadersDefaultCellStyle = DataGridViewCellStyle40
        Me.dgvStartOrder3.RowHeadersVisible = False
        Me.dgvStartOrder3.Size = New System.Drawing.Size(560, 308)
        Me.dgvStartOrder3.TabIndex = 0
        '
        'lblFileName
        '
        Me.lblFileName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFileName.BackColor = System.Drawing.Color.Navy
        Me.lblFileName.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileName.ForeColor = System.Drawing.Color.White
        Me.lblFileName.Location = New System.Drawing.Point(530, 5)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(250, 23)
        Me.lblFileName.TabIndex = 4
        Me.lblFileName.Text = "FileName"
        Me.lblFileName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pgbBIBs
        '
        Me.pgbBIBs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgbBIBs.BackColor = System.Drawing.Color.White
        Me.pgbBIBs.ForeColor = System.Drawing.Color.Navy
        Me.pgbBIBs.Location = New System.Drawing.Point(225, 10)
        Me.pgbBIBs.Name = "pgbBIBs"
        Me.pgbBIBs.Size = New System.Drawing.Size(236, 10)
        Me.pgbBIBs.Step = 1
        Me.pgbBIBs.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pgbBIBs.TabIndex = 21
        Me.pgbBIBs.Visible = False
        '
        'frmBIBs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(784, 464)
        Me.Controls.Add(Me.pgbBIBs)
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.tbcBIBs)
        Me.Controls.Add(Me.lblTitel)
        Me.Name = "frmBIBs"
        Me.Text = "BIB's / Start Order"
        Me.tbcBIBs.ResumeLayout(False)
        Me.tabBIB.ResumeLayout(False)
        Me.tabBIB.PerformLayout()
        Me.grbLiveDrawing.ResumeLayout(False)
        Me.grbLiveDrawing.PerformLayout()
        Me.grbDrawnBIBs.ResumeLayout(False)
        Me.pnlInsertBIBs.ResumeLayout(False)
        Me.pnlInsertBIBs.PerformLayout()
        CType(Me.dgvBIBs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grbDrawMethod.ResumeLayout(False)
        Me.grbDrawMethod.PerformLayout()
        Me.tabStartOrder2.ResumeLayout(False)
        Me.tabStartOrder2.PerformLayout()
        Me.grpStartOrder2.ResumeLayout(False)
        CType(Me.dgvStartOrder2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabStartOrder3.ResumeLayout(False)
        Me.tabStartOrder3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvStartOrder3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
