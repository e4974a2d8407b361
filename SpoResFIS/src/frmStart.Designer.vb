<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStart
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStart))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblLicenseInfo = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblTitel = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.mstStart = New System.Windows.Forms.MenuStrip()
        Me.mnuRace = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCreate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRegistration = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtInfo = New System.Windows.Forms.TextBox()
        Me.grpRegistration = New System.Windows.Forms.GroupBox()
        Me.btnRegistration = New System.Windows.Forms.Button()
        Me.txtLicenseCode = New System.Windows.Forms.TextBox()
        Me.lblLicenseCode = New System.Windows.Forms.Label()
        Me.lblLicenseHolder = New System.Windows.Forms.Label()
        Me.txtLicenseHolder = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mstStart.SuspendLayout()
        Me.grpRegistration.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.Navy
        Me.Panel1.Controls.Add(Me.lblLicenseInfo)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.lblVersion)
        Me.Panel1.Controls.Add(Me.lblTitel)
        Me.Panel1.Controls.Add(Me.picLogo)
        Me.Panel1.Location = New System.Drawing.Point(0, 60)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(484, 120)
        Me.Panel1.TabIndex = 0
        '
        'lblLicenseInfo
        '
        Me.lblLicenseInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblLicenseInfo.Font = New System.Drawing.Font("Arial Black", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenseInfo.ForeColor = System.Drawing.Color.White
        Me.lblLicenseInfo.Location = New System.Drawing.Point(272, 77)
        Me.lblLicenseInfo.Name = "lblLicenseInfo"
        Me.lblLicenseInfo.Size = New System.Drawing.Size(200, 23)
        Me.lblLicenseInfo.TabIndex = 8
        Me.lblLicenseInfo.Text = "DEMO-Version"
        Me.lblLicenseInfo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.Image = My.Resources.Resources.garvotorLogo
        Me.PictureBox2.Location = New System.Drawing.Point(159, 59)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(38, 41)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 7
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.Image = My.Resources.Resources.ALGE_QualaVan
        Me.PictureBox1.Location = New System.Drawing.Point(97, 59)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(56, 41)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'lblVersion
        '
        Me.lblVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVersion.Font = New System.Drawing.Font("Arial Black", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.White
        Me.lblVersion.Location = New System.Drawing.Point(274, 40)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(200, 23)
        Me.lblVersion.TabIndex = 5
        Me.lblVersion.Text = "Version: 0.0.0.1"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTitel
        '
        Me.lblTitel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTitel.Font = New System.Drawing.Font("Arial Black", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitel.ForeColor = System.Drawing.Color.White
        Me.lblTitel.Location = New System.Drawing.Point(274, 10)
        Me.lblTitel.Name = "lblTitel"
        Me.lblTitel.Size = New System.Drawing.Size(200, 23)
        Me.lblTitel.TabIndex = 4
        Me.lblTitel.Text = "SportResult FIS"
        Me.lblTitel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.White
        Me.picLogo.Image = My.Resources.Resources.FIS
        Me.picLogo.Location = New System.Drawing.Point(10, 20)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(81, 80)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLogo.TabIndex = 3
        Me.picLogo.TabStop = False
        '
        'mstStart
        '
        Me.mstStart.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.mstStart.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRace})
        Me.mstStart.Location = New System.Drawing.Point(0, 0)
        Me.mstStart.Name = "mstStart"
        Me.mstStart.Size = New System.Drawing.Size(484, 24)
        Me.mstStart.TabIndex = 1
        Me.mstStart.Text = "MenuStrip1"
        '
        'mnuRace
        '
        Me.mnuRace.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCreate, Me.mnuOpen, Me.mnuSave, Me.mnuSaveAs, Me.mnuClose, Me.mnuDelete, Me.ToolStripSeparator1, Me.mnuInfo, Me.ToolStripSeparator2, Me.mnuRegistration, Me.ToolStripMenuItem1, Me.mnuEnd})
        Me.mnuRace.ForeColor = System.Drawing.Color.Navy
        Me.mnuRace.Name = "mnuRace"
        Me.mnuRace.Size = New System.Drawing.Size(44, 20)
        Me.mnuRace.Text = "Race"
        '
        'mnuCreate
        '
        Me.mnuCreate.ForeColor = System.Drawing.Color.Navy
        Me.mnuCreate.Name = "mnuCreate"
        Me.mnuCreate.Size = New System.Drawing.Size(137, 22)
        Me.mnuCreate.Text = "Create ..."
        '
        'mnuOpen
        '
        Me.mnuOpen.ForeColor = System.Drawing.Color.Navy
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.Size = New System.Drawing.Size(137, 22)
        Me.mnuOpen.Text = "Open ... "
        '
        'mnuSave
        '
        Me.mnuSave.ForeColor = System.Drawing.Color.Navy
        Me.mnuSave.Name = "mnuSave"
        Me.mnuSave.Size = New System.Drawing.Size(137, 22)
        Me.mnuSave.Text = "Save ..."
        '
        'mnuSaveAs
        '
        Me.mnuSaveAs.ForeColor = System.Drawing.Color.Navy
        Me.mnuSaveAs.Name = "mnuSaveAs"
        Me.mnuSaveAs.Size = New System.Drawing.Size(137, 22)
        Me.mnuSaveAs.Text = "Save as ..."
        '
        'mnuClose
        '
        Me.mnuClose.ForeColor = System.Drawing.Color.Navy
        Me.mnuClose.Name = "mnuClose"
        Me.mnuClose.Size = New System.Drawing.Size(137, 22)
        Me.mnuClose.Text = "Close ..."
        Me.mnuClose.Visible = False
        '
        'mnuDelete
        '
        Me.mnuDelete.ForeColor = System.Drawing.Color.Navy
        Me.mnuDelete.Name = "mnuDelete"
        Me.mnuDelete.Size = New System.Drawing.Size(137, 22)
        Me.mnuDelete.Text = "Delete ..."
        Me.mnuDelete.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.BackColor = System.Drawing.Color.Navy
        Me.ToolStripSeparator1.ForeColor = System.Drawing.Color.Navy
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(134, 6)
        '
        'mnuInfo
        '
        Me.mnuInfo.CheckOnClick = True
        Me.mnuInfo.ForeColor = System.Drawing.Color.Navy
        Me.mnuInfo.Name = "mnuInfo"
        Me.mnuInfo.Size = New System.Drawing.Size(137, 22)
        Me.mnuInfo.Text = "Info"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(134, 6)
        '
        'mnuRegistration
        '
        Me.mnuRegistration.CheckOnClick = True
        Me.mnuRegistration.ForeColor = System.Drawing.Color.Navy
        Me.mnuRegistration.Name = "mnuRegistration"
        Me.mnuRegistration.Size = New System.Drawing.Size(137, 22)
        Me.mnuRegistration.Text = "Registration"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(134, 6)
        '
        'mnuEnd
        '
        Me.mnuEnd.ForeColor = System.Drawing.Color.Navy
        Me.mnuEnd.Name = "mnuEnd"
        Me.mnuEnd.Size = New System.Drawing.Size(137, 22)
        Me.mnuEnd.Text = "End"
        '
        'txtInfo
        '
        Me.txtInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInfo.BackColor = System.Drawing.Color.Black
        Me.txtInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInfo.ForeColor = System.Drawing.Color.Cyan
        Me.txtInfo.Location = New System.Drawing.Point(0, 191)
        Me.txtInfo.Multiline = True
        Me.txtInfo.Name = "txtInfo"
        Me.txtInfo.ReadOnly = True
        Me.txtInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtInfo.Size = New System.Drawing.Size(484, 162)
        Me.txtInfo.TabIndex = 6
        Me.txtInfo.Text = resources.GetString("txtInfo.Text")
        Me.txtInfo.Visible = False
        '
        'grpRegistration
        '
        Me.grpRegistration.Controls.Add(Me.btnRegistration)
        Me.grpRegistration.Controls.Add(Me.txtLicenseCode)
        Me.grpRegistration.Controls.Add(Me.lblLicenseCode)
        Me.grpRegistration.Controls.Add(Me.lblLicenseHolder)
        Me.grpRegistration.Controls.Add(Me.txtLicenseHolder)
        Me.grpRegistration.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpRegistration.Location = New System.Drawing.Point(10, 191)
        Me.grpRegistration.Name = "grpRegistration"
        Me.grpRegistration.Size = New System.Drawing.Size(400, 120)
        Me.grpRegistration.TabIndex = 12
        Me.grpRegistration.TabStop = False
        Me.grpRegistration.Text = "Registration"
        Me.grpRegistration.Visible = False
        '
        'btnRegistration
        '
        Me.btnRegistration.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRegistration.BackColor = System.Drawing.Color.DarkRed
        Me.btnRegistration.FlatAppearance.BorderColor = System.Drawing.Color.DarkRed
        Me.btnRegistration.FlatAppearance.BorderSize = 0
        Me.btnRegistration.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRegistration.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRegistration.ForeColor = System.Drawing.Color.White
        Me.btnRegistration.Location = New System.Drawing.Point(6, 85)
        Me.btnRegistration.Name = "btnRegistration"
        Me.btnRegistration.Size = New System.Drawing.Size(388, 29)
        Me.btnRegistration.TabIndex = 16
        Me.btnRegistration.Text = "Registration"
        Me.btnRegistration.UseVisualStyleBackColor = False
        '
        'txtLicenseCode
        '
        Me.txtLicenseCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLicenseCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLicenseCode.Location = New System.Drawing.Point(158, 57)
        Me.txtLicenseCode.Name = "txtLicenseCode"
        Me.txtLicenseCode.Size = New System.Drawing.Size(236, 22)
        Me.txtLicenseCode.TabIndex = 15
        '
        'lblLicenseCode
        '
        Me.lblLicenseCode.AutoSize = True
        Me.lblLicenseCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenseCode.Location = New System.Drawing.Point(6, 60)
        Me.lblLicenseCode.Name = "lblLicenseCode"
        Me.lblLicenseCode.Size = New System.Drawing.Size(91, 16)
        Me.lblLicenseCode.TabIndex = 14
        Me.lblLicenseCode.Text = "License Code"
        '
        'lblLicenseHolder
        '
        Me.lblLicenseHolder.AutoSize = True
        Me.lblLicenseHolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenseHolder.Location = New System.Drawing.Point(6, 34)
        Me.lblLicenseHolder.Name = "lblLicenseHolder"
        Me.lblLicenseHolder.Size = New System.Drawing.Size(99, 16)
        Me.lblLicenseHolder.TabIndex = 13
        Me.lblLicenseHolder.Text = "License Holder"
        '
        'txtLicenseHolder
        '
        Me.txtLicenseHolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLicenseHolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLicenseHolder.Location = New System.Drawing.Point(158, 31)
        Me.txtLicenseHolder.Name = "txtLicenseHolder"
        Me.txtLicenseHolder.Size = New System.Drawing.Size(236, 22)
        Me.txtLicenseHolder.TabIndex = 12
        '
        'frmStart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(484, 361)
        Me.Controls.Add(Me.grpRegistration)
        Me.Controls.Add(Me.txtInfo)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.mstStart)
        Me.MainMenuStrip = Me.mstStart
        Me.Name = "frmStart"
        Me.Text = "Start"
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mstStart.ResumeLayout(False)
        Me.mstStart.PerformLayout()
        Me.grpRegistration.ResumeLayout(False)
        Me.grpRegistration.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents mstStart As System.Windows.Forms.MenuStrip
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblTitel As System.Windows.Forms.Label
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents mnuRace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCreate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuEnd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents mnuInfo As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents txtInfo As TextBox
    Friend WithEvents mnuRegistration As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents lblLicenseInfo As Label
    Friend WithEvents grpRegistration As GroupBox
    Friend WithEvents btnRegistration As Button
    Friend WithEvents txtLicenseCode As TextBox
    Friend WithEvents lblLicenseCode As Label
    Friend WithEvents lblLicenseHolder As Label
    Friend WithEvents txtLicenseHolder As TextBox
End Class
