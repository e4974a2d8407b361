<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainMenu
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainMenu))
        Me.lblTitel = New System.Windows.Forms.Label()
        Me.grpCurrentRace = New System.Windows.Forms.GroupBox()
        Me.txtFileID = New System.Windows.Forms.TextBox()
        Me.lblPlace = New System.Windows.Forms.Label()
        Me.txtPlace = New System.Windows.Forms.TextBox()
        Me.dtpDate = New System.Windows.Forms.DateTimePicker()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.btnGetPath = New System.Windows.Forms.Button()
        Me.lblPath = New System.Windows.Forms.Label()
        Me.txtDataPath = New System.Windows.Forms.TextBox()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.txtFileName = New System.Windows.Forms.TextBox()
        Me.dgvFiles = New System.Windows.Forms.DataGridView()
        Me.btnFindRace = New System.Windows.Forms.Button()
        Me.ilstMainMenu = New System.Windows.Forms.ImageList(Me.components)
        Me.btnCreateRace = New System.Windows.Forms.Button()
        Me.btnSaveRace = New System.Windows.Forms.Button()
        Me.btnDeleteRace = New System.Windows.Forms.Button()
        Me.btnCloseRace = New System.Windows.Forms.Button()
        Me.btnEnd = New System.Windows.Forms.Button()
        Me.timMainMenu = New System.Windows.Forms.Timer(Me.components)
        Me.btnOpenRace = New System.Windows.Forms.Button()
        Me.btnSaveRaceAs = New System.Windows.Forms.Button()
        Me.grpCurrentRace.SuspendLayout()
        CType(Me.dgvFiles, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lblTitel.Text = "Main Menu:"
        Me.lblTitel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpCurrentRace
        '
        Me.grpCurrentRace.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpCurrentRace.Controls.Add(Me.txtFileID)
        Me.grpCurrentRace.Controls.Add(Me.lblPlace)
        Me.grpCurrentRace.Controls.Add(Me.txtPlace)
        Me.grpCurrentRace.Controls.Add(Me.dtpDate)
        Me.grpCurrentRace.Controls.Add(Me.lblDate)
        Me.grpCurrentRace.Controls.Add(Me.btnGetPath)
        Me.grpCurrentRace.Controls.Add(Me.lblPath)
        Me.grpCurrentRace.Controls.Add(Me.txtDataPath)
        Me.grpCurrentRace.Controls.Add(Me.lblFileName)
        Me.grpCurrentRace.Controls.Add(Me.txtFileName)
        Me.grpCurrentRace.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCurrentRace.Location = New System.Drawing.Point(12, 35)
        Me.grpCurrentRace.Name = "grpCurrentRace"
        Me.grpCurrentRace.Size = New System.Drawing.Size(460, 130)
        Me.grpCurrentRace.TabIndex = 2
        Me.grpCurrentRace.TabStop = False
        Me.grpCurrentRace.Text = "Current Race"
        '
        'txtFileID
        '
        Me.txtFileID.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileID.Location = New System.Drawing.Point(94, 19)
        Me.txtFileID.Name = "txtFileID"
        Me.txtFileID.Size = New System.Drawing.Size(30, 23)
        Me.txtFileID.TabIndex = 12
        Me.txtFileID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtFileID.Visible = False
        '
        'lblPlace
        '
        Me.lblPlace.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlace.Location = New System.Drawing.Point(6, 100)
        Me.lblPlace.Name = "lblPlace"
        Me.lblPlace.Size = New System.Drawing.Size(120, 16)
        Me.lblPlace.TabIndex = 9
        Me.lblPlace.Text = "Place of Race"
        '
        'txtPlace
        '
        Me.txtPlace.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPlace.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlace.Location = New System.Drawing.Point(130, 97)
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.Size = New System.Drawing.Size(320, 23)
        Me.txtPlace.TabIndex = 9
        '
        'dtpDate
        '
        Me.dtpDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpDate.CustomFormat = "dd.MMMM.yyyy"
        Me.dtpDate.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate.Location = New System.Drawing.Point(130, 71)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(320, 23)
        Me.dtpDate.TabIndex = 8
        Me.dtpDate.Value = New Date(2014, 3, 1, 0, 0, 0, 0)
        '
        'lblDate
        '
        Me.lblDate.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(6, 74)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(120, 16)
        Me.lblDate.TabIndex = 6
        Me.lblDate.Text = "Date of Race"
        '
        'btnGetPath
        '
        Me.btnGetPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGetPath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGetPath.Location = New System.Drawing.Point(410, 45)
        Me.btnGetPath.Name = "btnGetPath"
        Me.btnGetPath.Size = New System.Drawing.Size(40, 22)
        Me.btnGetPath.TabIndex = 7
        Me.btnGetPath.Text = "<<<"
        Me.btnGetPath.UseVisualStyleBackColor = True
        '
        'lblPath
        '
        Me.lblPath.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPath.Location = New System.Drawing.Point(6, 48)
        Me.lblPath.Name = "lblPath"
        Me.lblPath.Size = New System.Drawing.Size(120, 16)
        Me.lblPath.TabIndex = 3
        Me.lblPath.Text = "Storage Location"
        '
        'txtDataPath
        '
        Me.txtDataPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDataPath.BackColor = System.Drawing.SystemColors.Window
        Me.txtDataPath.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataPath.Location = New System.Drawing.Point(130, 45)
        Me.txtDataPath.Name = "txtDataPath"
        Me.txtDataPath.ReadOnly = True
        Me.txtDataPath.Size = New System.Drawing.Size(275, 23)
        Me.txtDataPath.TabIndex = 6
        '
        'lblFileName
        '
        Me.lblFileName.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileName.Location = New System.Drawing.Point(6, 22)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(120, 16)
        Me.lblFileName.TabIndex = 1
        Me.lblFileName.Text = "File Name"
        '
        'txtFileName
        '
        Me.txtFileName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFileName.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileName.Location = New System.Drawing.Point(130, 19)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(320, 23)
        Me.txtFileName.TabIndex = 5
        '
        'dgvFiles
        '
        Me.dgvFiles.AllowUserToAddRows = False
        Me.dgvFiles.AllowUserToDeleteRows = False
        Me.dgvFiles.AllowUserToOrderColumns = True
        Me.dgvFiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvFiles.BackgroundColor = System.Drawing.Color.White
        Me.dgvFiles.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvFiles.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFiles.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvFiles.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvFiles.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvFiles.Location = New System.Drawing.Point(12, 171)
        Me.dgvFiles.MultiSelect = False
        Me.dgvFiles.Name = "dgvFiles"
        Me.dgvFiles.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFiles.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvFiles.RowHeadersWidth = 25
        Me.dgvFiles.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFiles.Size = New System.Drawing.Size(284, 384)
        Me.dgvFiles.TabIndex = 3
        '
        'btnFindRace
        '
        Me.btnFindRace.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFindRace.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.btnFindRace.Font = New System.Drawing.Font("Arial Black", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFindRace.ForeColor = System.Drawing.Color.White
        Me.btnFindRace.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFindRace.ImageKey = "RaceFind.png"
        Me.btnFindRace.ImageList = Me.ilstMainMenu
        Me.btnFindRace.Location = New System.Drawing.Point(302, 221)
        Me.btnFindRace.Name = "btnFindRace"
        Me.btnFindRace.Size = New System.Drawing.Size(170, 45)
        Me.btnFindRace.TabIndex = 5
        Me.btnFindRace.Text = "Find Race"
        Me.btnFindRace.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFindRace.UseVisualStyleBackColor = False
        '
        'ilstMainMenu
        '
        Me.ilstMainMenu.ImageStream = CType(resources.GetObject("ilstMainMenu.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilstMainMenu.TransparentColor = System.Drawing.Color.Transparent
        Me.ilstMainMenu.Images.SetKeyName(0, "End.png")
        Me.ilstMainMenu.Images.SetKeyName(1, "RaceClose.png")
        Me.ilstMainMenu.Images.SetKeyName(2, "RaceCopy.png")
        Me.ilstMainMenu.Images.SetKeyName(3, "RaceCreate.png")
        Me.ilstMainMenu.Images.SetKeyName(4, "RaceDelete.png")
        Me.ilstMainMenu.Images.SetKeyName(5, "RaceFind.png")
        Me.ilstMainMenu.Images.SetKeyName(6, "RaceOpen.png")
        Me.ilstMainMenu.Images.SetKeyName(7, "RaceSave.png")
        '
        'btnCreateRace
        '
        Me.btnCreateRace.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCreateRace.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.btnCreateRace.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.btnCreateRace.Font = New System.Drawing.Font("Arial Black", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreateRace.ForeColor = System.Drawing.Color.White
        Me.btnCreateRace.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCreateRace.ImageKey = "RaceCreate.png"
        Me.btnCreateRace.ImageList = Me.ilstMainMenu
        Me.btnCreateRace.Location = New System.Drawing.Point(302, 171)
        Me.btnCreateRace.Name = "btnCreateRace"
        Me.btnCreateRace.Size = New System.Drawing.Size(170, 45)
        Me.btnCreateRace.TabIndex = 4
        Me.btnCreateRace.Text = "Create Race"
        Me.btnCreateRace.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCreateRace.UseVisualStyleBackColor = False
        '
        'btnSaveRace
        '
        Me.btnSaveRace.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveRace.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.btnSaveRace.Font = New System.Drawing.Font("Arial Black", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveRace.ForeColor = System.Drawing.Color.White
        Me.btnSaveRace.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSaveRace.ImageKey = "RaceSave.png"
        Me.btnSaveRace.ImageList = Me.ilstMainMenu
        Me.btnSaveRace.Location = New System.Drawing.Point(302, 321)
        Me.btnSaveRace.Name = "btnSaveRace"
        Me.btnSaveRace.Size = New System.Drawing.Size(170, 45)
        Me.btnSaveRace.TabIndex = 6
        Me.btnSaveRace.Text = "Save Race"
        Me.btnSaveRace.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSaveRace.UseVisualStyleBackColor = False
        '
        'btnDeleteRace
        '
        Me.btnDeleteRace.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDeleteRace.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.btnDeleteRace.Font = New System.Drawing.Font("Arial Black", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteRace.ForeColor = System.Drawing.Color.White
        Me.btnDeleteRace.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDeleteRace.ImageKey = "RaceDelete.png"
        Me.btnDeleteRace.ImageList = Me.ilstMainMenu
        Me.btnDeleteRace.Location = New System.Drawing.Point(302, 471)
        Me.btnDeleteRace.Name = "btnDeleteRace"
        Me.btnDeleteRace.Size = New System.Drawing.Size(170, 45)
        Me.btnDeleteRace.TabIndex = 7
        Me.btnDeleteRace.Text = "Delete Race"
        Me.btnDeleteRace.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDeleteRace.UseVisualStyleBackColor = False
        '
        'btnCloseRace
        '
        Me.btnCloseRace.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCloseRace.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.btnCloseRace.Font = New System.Drawing.Font("Arial Black", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCloseRace.ForeColor = System.Drawing.Color.White
        Me.btnCloseRace.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCloseRace.ImageKey = "RaceClose.png"
        Me.btnCloseRace.ImageList = Me.ilstMainMenu
        Me.btnCloseRace.Location = New System.Drawing.Point(302, 421)
        Me.btnCloseRace.Name = "btnCloseRace"
        Me.btnCloseRace.Size = New System.Drawing.Size(170, 45)
        Me.btnCloseRace.TabIndex = 8
        Me.btnCloseRace.Text = "Close Race"
        Me.btnCloseRace.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCloseRace.UseVisualStyleBackColor = False
        '
        'btnEnd
        '
        Me.btnEnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEnd.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.btnEnd.Font = New System.Drawing.Font("Arial Black", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEnd.ForeColor = System.Drawing.Color.White
        Me.btnEnd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEnd.ImageKey = "End.png"
        Me.btnEnd.ImageList = Me.ilstMainMenu
        Me.btnEnd.Location = New System.Drawing.Point(302, 516)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(170, 45)
        Me.btnEnd.TabIndex = 8
        Me.btnEnd.Text = "End"
        Me.btnEnd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEnd.UseVisualStyleBackColor = False
        Me.btnEnd.Visible = False
        '
        'btnOpenRace
        '
        Me.btnOpenRace.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpenRace.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.btnOpenRace.Font = New System.Drawing.Font("Arial Black", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpenRace.ForeColor = System.Drawing.Color.White
        Me.btnOpenRace.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOpenRace.ImageKey = "RaceOpen.png"
        Me.btnOpenRace.ImageList = Me.ilstMainMenu
        Me.btnOpenRace.Location = New System.Drawing.Point(302, 271)
        Me.btnOpenRace.Name = "btnOpenRace"
        Me.btnOpenRace.Size = New System.Drawing.Size(170, 45)
        Me.btnOpenRace.TabIndex = 9
        Me.btnOpenRace.Text = "Open Race"
        Me.btnOpenRace.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOpenRace.UseVisualStyleBackColor = False
        '
        'btnSaveRaceAs
        '
        Me.btnSaveRaceAs.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSaveRaceAs.BackColor = System.Drawing.Color.FromArgb(CType(CType(16, Byte), Integer), CType(CType(41, Byte), Integer), CType(CType(121, Byte), Integer))
        Me.btnSaveRaceAs.Font = New System.Drawing.Font("Arial Black", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSaveRaceAs.ForeColor = System.Drawing.Color.White
        Me.btnSaveRaceAs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSaveRaceAs.ImageKey = "RaceCopy.png"
        Me.btnSaveRaceAs.ImageList = Me.ilstMainMenu
        Me.btnSaveRaceAs.Location = New System.Drawing.Point(302, 371)
        Me.btnSaveRaceAs.Name = "btnSaveRaceAs"
        Me.btnSaveRaceAs.Size = New System.Drawing.Size(170, 45)
        Me.btnSaveRaceAs.TabIndex = 10
        Me.btnSaveRaceAs.Text = "Save Race As"
        Me.btnSaveRaceAs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSaveRaceAs.UseVisualStyleBackColor = False
        '
        'frmMainMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(484, 564)
        Me.Controls.Add(Me.btnSaveRaceAs)
        Me.Controls.Add(Me.btnOpenRace)
        Me.Controls.Add(Me.btnEnd)
        Me.Controls.Add(Me.btnCloseRace)
        Me.Controls.Add(Me.btnDeleteRace)
        Me.Controls.Add(Me.btnSaveRace)
        Me.Controls.Add(Me.btnCreateRace)
        Me.Controls.Add(Me.btnFindRace)
        Me.Controls.Add(Me.dgvFiles)
        Me.Controls.Add(Me.grpCurrentRace)
        Me.Controls.Add(Me.lblTitel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMainMenu"
        Me.Text = "Main Menu"
        Me.grpCurrentRace.ResumeLayout(False)
        Me.grpCurrentRace.PerformLayout()
        CType(Me.dgvFiles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTitel As Label
    Friend WithEvents grpCurrentRace As GroupBox
    Friend WithEvents txtFileName As TextBox
    Friend WithEvents lblPath As Label
    Friend WithEvents txtDataPath As TextBox
    Friend WithEvents lblFileName As Label
    Friend WithEvents btnGetPath As Button
    Friend WithEvents dtpDate As DateTimePicker
    Friend WithEvents lblDate As Label
    Friend WithEvents lblPlace As Label
    Friend WithEvents txtPlace As TextBox
    Friend WithEvents dgvFiles As DataGridView
    Friend WithEvents btnFindRace As Button
    Friend WithEvents ilstMainMenu As ImageList
    Friend WithEvents btnCreateRace As Button
    Friend WithEvents btnSaveRace As Button
    Friend WithEvents btnDeleteRace As Button
    Friend WithEvents btnCloseRace As Button
    Friend WithEvents btnEnd As Button
    Friend WithEvents timMainMenu As Timer
    Friend WithEvents txtFileID As TextBox
    Friend WithEvents btnOpenRace As Button
    Friend WithEvents btnSaveRaceAs As Button
End Class
