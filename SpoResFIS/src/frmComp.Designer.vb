<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmComp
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmComp))
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.lblTitel = New System.Windows.Forms.Label
        Me.ilstComp = New System.Windows.Forms.ImageList(Me.components)
        Me.mnuComp = New System.Windows.Forms.MenuStrip
        Me.mnuImp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuImpFisPointList = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFISEcCompetitors = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuImpFISEcPoints = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuImpFISEcOaPoints = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuImpFISWcslRnk = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuForm = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFormatLstUpper = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFormatLstNormal = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFormatFstUpper = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuFormatFstNormal = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPts = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPtsUpdate = New System.Windows.Forms.ToolStripMenuItem
        Me.numPtsDelete = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.ofdCompImp = New System.Windows.Forms.OpenFileDialog
        Me.spcComp = New System.Windows.Forms.SplitContainer
        Me.dgvComp = New System.Windows.Forms.DataGridView
        Me.txtImp = New System.Windows.Forms.TextBox
        Me.txtSel = New System.Windows.Forms.TextBox
        Me.lblImp = New System.Windows.Forms.Label
        Me.lblSel = New System.Windows.Forms.Label
        Me.txtPtsVers = New System.Windows.Forms.TextBox
        Me.lblPtsVers = New System.Windows.Forms.Label
        Me.dgvImport = New System.Windows.Forms.DataGridView
        Me.btnImp = New System.Windows.Forms.Button
        Me.btnSearch = New System.Windows.Forms.Button
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.cboSearchKind = New System.Windows.Forms.ComboBox
        Me.lblFilter = New System.Windows.Forms.Label
        Me.lblNumComp = New System.Windows.Forms.Label
        Me.txtNumComp = New System.Windows.Forms.TextBox
        Me.lblFileName = New System.Windows.Forms.Label
        Me.mnuComp.SuspendLayout()
        CType(Me.spcComp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcComp.Panel1.SuspendLayout()
        Me.spcComp.Panel2.SuspendLayout()
        Me.spcComp.SuspendLayout()
        CType(Me.dgvComp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvImport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitel
        '
        Me.lblTitel.BackColor = System.Drawing.Color.Navy
        Me.lblTitel.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitel.Font = New System.Drawing.Font("Arial Black", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitel.ForeColor = System.Drawing.Color.White
        Me.lblTitel.ImageKey = "(Keine)"
        Me.lblTitel.ImageList = Me.ilstComp
        Me.lblTitel.Location = New System.Drawing.Point(0, 0)
        Me.lblTitel.Name = "lblTitel"
        Me.lblTitel.Size = New System.Drawing.Size(484, 30)
        Me.lblTitel.TabIndex = 0
        Me.lblTitel.Text = "Competitors:"
        Me.lblTitel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ilstComp
        '
        Me.ilstComp.ImageStream = CType(resources.GetObject("ilstComp.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilstComp.TransparentColor = System.Drawing.Color.Transparent
        Me.ilstComp.Images.SetKeyName(0, "UserImport.png")
        '
        'mnuComp
        '
        Me.mnuComp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mnuComp.AutoSize = False
        Me.mnuComp.Dock = System.Windows.Forms.DockStyle.None
        Me.mnuComp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuComp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuImp, Me.mnuForm, Me.mnuPts, Me.mnuEdit})
        Me.mnuComp.Location = New System.Drawing.Point(4, 33)
        Me.mnuComp.Name = "mnuComp"
        Me.mnuComp.Size = New System.Drawing.Size(480, 24)
        Me.mnuComp.TabIndex = 2
        Me.mnuComp.Text = "Functions"
        '
        'mnuImp
        '
        Me.mnuImp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuImpFisPointList, Me.mnuFISEcCompetitors, Me.mnuImpFISEcPoints, Me.mnuImpFISEcOaPoints, Me.mnuImpFISWcslRnk})
        Me.mnuImp.ForeColor = System.Drawing.Color.Navy
        Me.mnuImp.Name = "mnuImp"
        Me.mnuImp.Size = New System.Drawing.Size(54, 20)
        Me.mnuImp.Text = "Import"
        '
        'mnuImpFisPointList
        '
        Me.mnuImpFisPointList.ForeColor = System.Drawing.Color.Navy
        Me.mnuImpFisPointList.Name = "mnuImpFisPointList"
        Me.mnuImpFisPointList.Size = New System.Drawing.Size(190, 22)
        Me.mnuImpFisPointList.Text = "FIS - Point List"
        '
        'mnuFISEcCompetitors
        '
        Me.mnuFISEcCompetitors.ForeColor = System.Drawing.Color.Navy
        Me.mnuFISEcCompetitors.Name = "mnuFISEcCompetitors"
        Me.mnuFISEcCompetitors.Size = New System.Drawing.Size(190, 22)
        Me.mnuFISEcCompetitors.Text = "FIS - EC Competitors"
        '
        'mnuImpFISEcPoints
        '
        Me.mnuImpFISEcPoints.ForeColor = System.Drawing.Color.Navy
        Me.mnuImpFISEcPoints.Name = "mnuImpFISEcPoints"
        Me.mnuImpFISEcPoints.Size = New System.Drawing.Size(190, 22)
        Me.mnuImpFISEcPoints.Text = "FIS - EC Points"
        '
        'mnuImpFISEcOaPoints
        '
        Me.mnuImpFISEcOaPoints.ForeColor = System.Drawing.Color.Navy
        Me.mnuImpFISEcOaPoints.Name = "mnuImpFISEcOaPoints"
        Me.mnuImpFISEcOaPoints.Size = New System.Drawing.Size(190, 22)
        Me.mnuImpFISEcOaPoints.Text = "FIS - EC-OA Points"
        '
        'mnuImpFISWcslRnk
        '
        Me.mnuImpFISWcslRnk.ForeColor = System.Drawing.Color.Navy
        Me.mnuImpFISWcslRnk.Name = "mnuImpFISWcslRnk"
        Me.mnuImpFISWcslRnk.Size = New System.Drawing.Size(190, 22)
        Me.mnuImpFISWcslRnk.Text = "FIS - WC-SL Rank"
        '
        'mnuForm
        '
        Me.mnuForm.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFormatLstUpper, Me.mnuFormatLstNormal, Me.mnuFormatFstUpper, Me.mnuFormatFstNormal})
        Me.mnuForm.ForeColor = System.Drawing.Color.Navy
        Me.mnuForm.Name = "mnuForm"
        Me.mnuForm.Size = New System.Drawing.Size(58, 20)
        Me.mnuForm.Text = "Format"
        '
        'mnuFormatLstUpper
        '
        Me.mnuFormatLstUpper.ForeColor = System.Drawing.Color.Navy
        Me.mnuFormatLstUpper.Name = "mnuFormatLstUpper"
        Me.mnuFormatLstUpper.Size = New System.Drawing.Size(225, 22)
        Me.mnuFormatLstUpper.Text = "Lastname to upper casing"
        '
        'mnuFormatLstNormal
        '
        Me.mnuFormatLstNormal.ForeColor = System.Drawing.Color.Navy
        Me.mnuFormatLstNormal.Name = "mnuFormatLstNormal"
        Me.mnuFormatLstNormal.Size = New System.Drawing.Size(225, 22)
        Me.mnuFormatLstNormal.Text = "Lastname to normal casing"
        '
        'mnuFormatFstUpper
        '
        Me.mnuFormatFstUpper.ForeColor = System.Drawing.Color.Navy
        Me.mnuFormatFstUpper.Name = "mnuFormatFstUpper"
        Me.mnuFormatFstUpper.Size = New System.Drawing.Size(225, 22)
        Me.mnuFormatFstUpper.Text = "Firstname to upper casing"
        '
        'mnuFormatFstNormal
        '
        Me.mnuFormatFstNormal.ForeColor = System.Drawing.Color.Navy
        Me.mnuFormatFstNormal.Name = "mnuFormatFstNormal"
        Me.mnuFormatFstNormal.Size = New System.Drawing.Size(225, 22)
        Me.mnuFormatFstNormal.Text = "Firstname to normal casing"
        '
        'mnuPts
        '
        Me.mnuPts.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPtsUpdate, Me.numPtsDelete})
        Me.mnuPts.ForeColor = System.Drawing.Color.Navy
        Me.mnuPts.Name = "mnuPts"
        Me.mnuPts.Size = New System.Drawing.Size(54, 20)
        Me.mnuPts.Text = "Points"
        '
        'mnuPtsUpdate
        '
        Me.mnuPtsUpdate.ForeColor = System.Drawing.Color.Navy
        Me.mnuPtsUpdate.Name = "mnuPtsUpdate"
        Me.mnuPtsUpdate.Size = New System.Drawing.Size(167, 22)
        Me.mnuPtsUpdate.Text = "Update all points"
        '
        'numPtsDelete
        '
        Me.numPtsDelete.ForeColor = System.Drawing.Color.Navy
        Me.numPtsDelete.Name = "numPtsDelete"
        Me.numPtsDelete.Size = New System.Drawing.Size(167, 22)
        Me.numPtsDelete.Text = "Delete all points"
        '
        'mnuEdit
        '
        Me.mnuEdit.BackColor = System.Drawing.Color.White
        Me.mnuEdit.ForeColor = System.Drawing.Color.Navy
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(66, 20)
        Me.mnuEdit.Text = "Edit OFF"
        '
        'ofdCompImp
        '
        Me.ofdCompImp.FileName = "OpenFileDialog1"
        '
        'spcComp
        '
        Me.spcComp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.spcComp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.spcComp.Cursor = System.Windows.Forms.Cursors.Default
        Me.spcComp.Location = New System.Drawing.Point(4, 60)
        Me.spcComp.Name = "spcComp"
        Me.spcComp.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'spcComp.Panel1
        '
        Me.spcComp.Panel1.Controls.Add(Me.dgvComp)
        Me.spcComp.Panel1MinSize = 100
        '
        'spcComp.Panel2
        '
        Me.spcComp.Panel2.BackColor = System.Drawing.Color.White
        Me.spcComp.Panel2.Controls.Add(Me.txtImp)
        Me.spcComp.Panel2.Controls.Add(Me.txtSel)
        Me.spcComp.Panel2.Controls.Add(Me.lblImp)
        Me.spcComp.Panel2.Controls.Add(Me.lblSel)
        Me.spcComp.Panel2.Controls.Add(Me.txtPtsVers)
        Me.spcComp.Panel2.Controls.Add(Me.lblPtsVers)
        Me.spcComp.Panel2.Controls.Add(Me.dgvImport)
        Me.spcComp.Panel2.Controls.Add(Me.btnImp)
        Me.spcComp.Panel2.Controls.Add(Me.btnSearch)
        Me.spcComp.Panel2.Controls.Add(Me.txtSearch)
        Me.spcComp.Panel2.Controls.Add(Me.cboSearchKind)
        Me.spcComp.Panel2.Controls.Add(Me.lblFilter)
        Me.spcComp.Panel2MinSize = 100
        Me.spcComp.Size = New System.Drawing.Size(480, 401)
        Me.spcComp.SplitterDistance = 249
        Me.spcComp.SplitterWidth = 5
        Me.spcComp.TabIndex = 5
        '
        'dgvComp
        '
        Me.dgvComp.AllowUserToOrderColumns = True
        Me.dgvComp.BackgroundColor = System.Drawing.Color.White
        Me.dgvComp.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvComp.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvComp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvComp.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgvComp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvComp.Enabled = False
        Me.dgvComp.Location = New System.Drawing.Point(0, 0)
        Me.dgvComp.Name = "dgvComp"
        Me.dgvComp.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvComp.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvComp.RowHeadersWidth = 25
        Me.dgvComp.Size = New System.Drawing.Size(478, 247)
        Me.dgvComp.TabIndex = 0
        '
        'txtImp
        '
        Me.txtImp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtImp.BackColor = System.Drawing.Color.White
        Me.txtImp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtImp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtImp.Location = New System.Drawing.Point(63, 108)
        Me.txtImp.Name = "txtImp"
        Me.txtImp.ReadOnly = True
        Me.txtImp.Size = New System.Drawing.Size(116, 14)
        Me.txtImp.TabIndex = 11
        Me.txtImp.TabStop = False
        Me.txtImp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSel
        '
        Me.txtSel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtSel.BackColor = System.Drawing.Color.White
        Me.txtSel.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSel.Location = New System.Drawing.Point(66, 89)
        Me.txtSel.Name = "txtSel"
        Me.txtSel.ReadOnly = True
        Me.txtSel.Size = New System.Drawing.Size(116, 14)
        Me.txtSel.TabIndex = 9
        Me.txtSel.TabStop = False
        Me.txtSel.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblImp
        '
        Me.lblImp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblImp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblImp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImp.Location = New System.Drawing.Point(4, 108)
        Me.lblImp.Name = "lblImp"
        Me.lblImp.Size = New System.Drawing.Size(60, 15)
        Me.lblImp.TabIndex = 10
        Me.lblImp.Text = "Imported:"
        Me.lblImp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSel
        '
        Me.lblSel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblSel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSel.Location = New System.Drawing.Point(3, 89)
        Me.lblSel.Name = "lblSel"
        Me.lblSel.Size = New System.Drawing.Size(60, 15)
        Me.lblSel.TabIndex = 8
        Me.lblSel.Text = "Selected:"
        Me.lblSel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPtsVers
        '
        Me.txtPtsVers.BackColor = System.Drawing.Color.White
        Me.txtPtsVers.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPtsVers.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPtsVers.Location = New System.Drawing.Point(3, 58)
        Me.txtPtsVers.Name = "txtPtsVers"
        Me.txtPtsVers.ReadOnly = True
        Me.txtPtsVers.Size = New System.Drawing.Size(179, 18)
        Me.txtPtsVers.TabIndex = 5
        Me.txtPtsVers.TabStop = False
        Me.txtPtsVers.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPtsVers
        '
        Me.lblPtsVers.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lblPtsVers.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPtsVers.Location = New System.Drawing.Point(3, 38)
        Me.lblPtsVers.Name = "lblPtsVers"
        Me.lblPtsVers.Size = New System.Drawing.Size(179, 17)
        Me.lblPtsVers.TabIndex = 4
        Me.lblPtsVers.Text = "Last imported FIS-List"
        Me.lblPtsVers.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvImport
        '
        Me.dgvImport.AllowUserToAddRows = False
        Me.dgvImport.AllowUserToDeleteRows = False
        Me.dgvImport.AllowUserToOrderColumns = True
        Me.dgvImport.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvImport.BackgroundColor = System.Drawing.Color.White
        Me.dgvImport.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvImport.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvImport.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvImport.DefaultCellStyle = DataGridViewCellStyle15
        Me.dgvImport.Location = New System.Drawing.Point(188, 38)
        Me.dgvImport.Name = "dgvImport"
        Me.dgvImport.ReadOnly = True
        Me.dgvImport.RowHeadersWidth = 25
        Me.dgvImport.RowTemplate.Height = 20
        Me.dgvImport.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvImport.Size = New System.Drawing.Size(226, 85)
        Me.dgvImport.TabIndex = 6
        Me.dgvImport.TabStop = False
        '
        'btnImp
        '
        Me.btnImp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImp.ForeColor = System.Drawing.Color.Navy
        Me.btnImp.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnImp.ImageKey = "UserImport.png"
        Me.btnImp.ImageList = Me.ilstComp
        Me.btnImp.Location = New System.Drawing.Point(420, 38)
        Me.btnImp.Name = "btnImp"
        Me.btnImp.Size = New System.Drawing.Size(55, 85)
        Me.btnImp.TabIndex = 7
        Me.btnImp.Text = "Import"
        Me.btnImp.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSearch.ForeColor = System.Drawing.Color.Navy
        Me.btnSearch.Location = New System.Drawing.Point(420, 3)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(55, 29)
        Me.btnSearch.TabIndex = 3
        Me.btnSearch.Text = ">>>"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearch.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearch.Location = New System.Drawing.Point(188, 3)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(226, 29)
        Me.txtSearch.TabIndex = 2
        Me.txtSearch.Text = "*"
        '
        'cboSearchKind
        '
        Me.cboSearchKind.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSearchKind.FormattingEnabled = True
        Me.cboSearchKind.Items.AddRange(New Object() {"FIS-Code", "Last-Name", "Nation"})
        Me.cboSearchKind.Location = New System.Drawing.Point(66, 2)
        Me.cboSearchKind.Name = "cboSearchKind"
        Me.cboSearchKind.Size = New System.Drawing.Size(116, 30)
        Me.cboSearchKind.TabIndex = 1
        Me.cboSearchKind.Text = "FIS-Code"
        '
        'lblFilter
        '
        Me.lblFilter.AutoSize = True
        Me.lblFilter.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilter.Location = New System.Drawing.Point(3, 4)
        Me.lblFilter.Name = "lblFilter"
        Me.lblFilter.Size = New System.Drawing.Size(57, 22)
        Me.lblFilter.TabIndex = 0
        Me.lblFilter.Text = "Filter:"
        '
        'lblNumComp
        '
        Me.lblNumComp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNumComp.BackColor = System.Drawing.SystemColors.Window
        Me.lblNumComp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumComp.Location = New System.Drawing.Point(304, 39)
        Me.lblNumComp.Name = "lblNumComp"
        Me.lblNumComp.Size = New System.Drawing.Size(140, 15)
        Me.lblNumComp.TabIndex = 3
        Me.lblNumComp.Text = "Number of Competitors:"
        '
        'txtNumComp
        '
        Me.txtNumComp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNumComp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNumComp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumComp.Location = New System.Drawing.Point(450, 39)
        Me.txtNumComp.Name = "txtNumComp"
        Me.txtNumComp.Size = New System.Drawing.Size(30, 14)
        Me.txtNumComp.TabIndex = 4
        Me.txtNumComp.Text = "5555"
        Me.txtNumComp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFileName
        '
        Me.lblFileName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFileName.BackColor = System.Drawing.Color.Navy
        Me.lblFileName.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileName.ForeColor = System.Drawing.Color.White
        Me.lblFileName.Location = New System.Drawing.Point(233, 5)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(250, 23)
        Me.lblFileName.TabIndex = 26
        Me.lblFileName.Text = "FileName"
        Me.lblFileName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmComp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(484, 462)
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.txtNumComp)
        Me.Controls.Add(Me.lblNumComp)
        Me.Controls.Add(Me.spcComp)
        Me.Controls.Add(Me.lblTitel)
        Me.Controls.Add(Me.mnuComp)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.MainMenuStrip = Me.mnuComp
        Me.Name = "frmComp"
        Me.Text = "Competitors"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.mnuComp.ResumeLayout(False)
        Me.mnuComp.PerformLayout()
        Me.spcComp.Panel1.ResumeLayout(False)
        Me.spcComp.Panel2.ResumeLayout(False)
        Me.spcComp.Panel2.PerformLayout()
        CType(Me.spcComp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcComp.ResumeLayout(False)
        CType(Me.dgvComp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvImport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitel As System.Windows.Forms.Label
    Friend WithEvents mnuImp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuForm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormatLstUpper As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuComp As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFormatLstNormal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormatFstNormal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFormatFstUpper As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ofdCompImp As System.Windows.Forms.OpenFileDialog
    Friend WithEvents spcComp As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvComp As System.Windows.Forms.DataGridView
    Friend WithEvents lblFilter As System.Windows.Forms.Label
    Friend WithEvents cboSearchKind As System.Windows.Forms.ComboBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Private WithEvents btnImp As System.Windows.Forms.Button
    Friend WithEvents dgvImport As System.Windows.Forms.DataGridView
    Friend WithEvents lblPtsVers As System.Windows.Forms.Label
    Friend WithEvents txtPtsVers As System.Windows.Forms.TextBox
    Friend WithEvents txtSel As System.Windows.Forms.TextBox
    Friend WithEvents lblImp As System.Windows.Forms.Label
    Friend WithEvents lblSel As System.Windows.Forms.Label
    Friend WithEvents txtImp As System.Windows.Forms.TextBox
    Friend WithEvents lblNumComp As System.Windows.Forms.Label
    Friend WithEvents txtNumComp As System.Windows.Forms.TextBox
    Friend WithEvents mnuPts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPtsUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ilstComp As System.Windows.Forms.ImageList
    Friend WithEvents mnuImpFisPointList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFISEcCompetitors As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImpFISEcPoints As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImpFISEcOaPoints As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuImpFISWcslRnk As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents numPtsDelete As System.Windows.Forms.ToolStripMenuItem
End Class
