<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRuns
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.lblTitel = New System.Windows.Forms.Label()
        Me.pnlRuns = New System.Windows.Forms.Panel()
        Me.txtHomologNr = New System.Windows.Forms.TextBox()
        Me.txtRunLength = New System.Windows.Forms.TextBox()
        Me.txtVertDrop = New System.Windows.Forms.TextBox()
        Me.txtFinElev = New System.Windows.Forms.TextBox()
        Me.txtStaElev = New System.Windows.Forms.TextBox()
        Me.txtSloapName = New System.Windows.Forms.TextBox()
        Me.btnR3Copy = New System.Windows.Forms.Button()
        Me.btnR3Active = New System.Windows.Forms.Button()
        Me.btnR2Copy = New System.Windows.Forms.Button()
        Me.btnR2Active = New System.Windows.Forms.Button()
        Me.grbRun3 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtR3Homologation = New System.Windows.Forms.TextBox()
        Me.txtR3RunLength = New System.Windows.Forms.TextBox()
        Me.txtR3VertDrop = New System.Windows.Forms.TextBox()
        Me.txtR3ElevationFin = New System.Windows.Forms.TextBox()
        Me.txtR3ElevationStart = New System.Windows.Forms.TextBox()
        Me.txtR3SloapName = New System.Windows.Forms.TextBox()
        Me.txtR3CSNation = New System.Windows.Forms.TextBox()
        Me.txtR3CSName = New System.Windows.Forms.TextBox()
        Me.lblR3CS = New System.Windows.Forms.Label()
        Me.txtR3DirChanges = New System.Windows.Forms.TextBox()
        Me.lblR3DirChanges = New System.Windows.Forms.Label()
        Me.txtR3Gates = New System.Windows.Forms.TextBox()
        Me.lblR3Gates = New System.Windows.Forms.Label()
        Me.txtR3StT = New System.Windows.Forms.TextBox()
        Me.lblR3StT = New System.Windows.Forms.Label()
        Me.txtR3Ident = New System.Windows.Forms.TextBox()
        Me.lblR3Ident = New System.Windows.Forms.Label()
        Me.grbRun2 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtR2Homologation = New System.Windows.Forms.TextBox()
        Me.txtR2RunLength = New System.Windows.Forms.TextBox()
        Me.txtR2VertDrop = New System.Windows.Forms.TextBox()
        Me.txtR2ElevationFin = New System.Windows.Forms.TextBox()
        Me.txtR2ElevationStart = New System.Windows.Forms.TextBox()
        Me.txtR2SloapName = New System.Windows.Forms.TextBox()
        Me.txtR2CSNation = New System.Windows.Forms.TextBox()
        Me.txtR2CSName = New System.Windows.Forms.TextBox()
        Me.lblR2CS = New System.Windows.Forms.Label()
        Me.txtR2DirChanges = New System.Windows.Forms.TextBox()
        Me.lblR2DirChanges = New System.Windows.Forms.Label()
        Me.txtR2Gates = New System.Windows.Forms.TextBox()
        Me.lblR2Gates = New System.Windows.Forms.Label()
        Me.txtR2StT = New System.Windows.Forms.TextBox()
        Me.lblR2StT = New System.Windows.Forms.Label()
        Me.txtR2Ident = New System.Windows.Forms.TextBox()
        Me.lblR2Ident = New System.Windows.Forms.Label()
        Me.grbRun1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtR1Homologation = New System.Windows.Forms.TextBox()
        Me.txtR1RunLength = New System.Windows.Forms.TextBox()
        Me.txtR1VertDrop = New System.Windows.Forms.TextBox()
        Me.txtR1ElevationFin = New System.Windows.Forms.TextBox()
        Me.txtR1ElevationStart = New System.Windows.Forms.TextBox()
        Me.txtR1SloapName = New System.Windows.Forms.TextBox()
        Me.txtR1CSNation = New System.Windows.Forms.TextBox()
        Me.txtR1CSName = New System.Windows.Forms.TextBox()
        Me.lblR1CS = New System.Windows.Forms.Label()
        Me.txtR1DirChanges = New System.Windows.Forms.TextBox()
        Me.lblR1DirChanges = New System.Windows.Forms.Label()
        Me.txtR1Gates = New System.Windows.Forms.TextBox()
        Me.lblR1Gates = New System.Windows.Forms.Label()
        Me.txtR1StT = New System.Windows.Forms.TextBox()
        Me.lblR1StT = New System.Windows.Forms.Label()
        Me.txtR1Ident = New System.Windows.Forms.TextBox()
        Me.lblR1Ident = New System.Windows.Forms.Label()
        Me.grbForerunner = New System.Windows.Forms.GroupBox()
        Me.txtFRFNation = New System.Windows.Forms.TextBox()
        Me.txtFRENation = New System.Windows.Forms.TextBox()
        Me.txtFRDNation = New System.Windows.Forms.TextBox()
        Me.txtFRCNation = New System.Windows.Forms.TextBox()
        Me.txtFRBNation = New System.Windows.Forms.TextBox()
        Me.txtFRANation = New System.Windows.Forms.TextBox()
        Me.txtFRBName = New System.Windows.Forms.TextBox()
        Me.txtFRCName = New System.Windows.Forms.TextBox()
        Me.txtFRDName = New System.Windows.Forms.TextBox()
        Me.txtFREName = New System.Windows.Forms.TextBox()
        Me.txtFRFName = New System.Windows.Forms.TextBox()
        Me.txtFRAName = New System.Windows.Forms.TextBox()
        Me.lblFRB = New System.Windows.Forms.Label()
        Me.lblFRC = New System.Windows.Forms.Label()
        Me.lblFRD = New System.Windows.Forms.Label()
        Me.lblFRE = New System.Windows.Forms.Label()
        Me.lblFRF = New System.Windows.Forms.Label()
        Me.lblFRNation = New System.Windows.Forms.Label()
        Me.lblFRName = New System.Windows.Forms.Label()
        Me.lblFRA = New System.Windows.Forms.Label()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.pnlRuns.SuspendLayout()
        Me.grbRun3.SuspendLayout()
        Me.grbRun2.SuspendLayout()
        Me.grbRun1.SuspendLayout()
        Me.grbForerunner.SuspendLayout()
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
        Me.lblTitel.Size = New System.Drawing.Size(1159, 30)
        Me.lblTitel.TabIndex = 0
        Me.lblTitel.Text = "Runs:"
        Me.lblTitel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlRuns
        '
        Me.pnlRuns.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlRuns.AutoScroll = True
        Me.pnlRuns.Controls.Add(Me.txtHomologNr)
        Me.pnlRuns.Controls.Add(Me.txtRunLength)
        Me.pnlRuns.Controls.Add(Me.txtVertDrop)
        Me.pnlRuns.Controls.Add(Me.txtFinElev)
        Me.pnlRuns.Controls.Add(Me.txtStaElev)
        Me.pnlRuns.Controls.Add(Me.txtSloapName)
        Me.pnlRuns.Controls.Add(Me.btnR3Copy)
        Me.pnlRuns.Controls.Add(Me.btnR3Active)
        Me.pnlRuns.Controls.Add(Me.btnR2Copy)
        Me.pnlRuns.Controls.Add(Me.btnR2Active)
        Me.pnlRuns.Controls.Add(Me.grbRun3)
        Me.pnlRuns.Controls.Add(Me.grbRun2)
        Me.pnlRuns.Controls.Add(Me.grbRun1)
        Me.pnlRuns.Controls.Add(Me.grbForerunner)
        Me.pnlRuns.Location = New System.Drawing.Point(4, 29)
        Me.pnlRuns.Name = "pnlRuns"
        Me.pnlRuns.Size = New System.Drawing.Size(1155, 552)
        Me.pnlRuns.TabIndex = 2
        '
        'txtHomologNr
        '
        Me.txtHomologNr.Enabled = False
        Me.txtHomologNr.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHomologNr.Location = New System.Drawing.Point(389, 155)
        Me.txtHomologNr.Name = "txtHomologNr"
        Me.txtHomologNr.Size = New System.Drawing.Size(260, 21)
        Me.txtHomologNr.TabIndex = 13
        '
        'txtRunLength
        '
        Me.txtRunLength.Enabled = False
        Me.txtRunLength.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRunLength.Location = New System.Drawing.Point(524, 130)
        Me.txtRunLength.Name = "txtRunLength"
        Me.txtRunLength.Size = New System.Drawing.Size(125, 21)
        Me.txtRunLength.TabIndex = 12
        '
        'txtVertDrop
        '
        Me.txtVertDrop.Enabled = False
        Me.txtVertDrop.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVertDrop.Location = New System.Drawing.Point(389, 130)
        Me.txtVertDrop.Name = "txtVertDrop"
        Me.txtVertDrop.Size = New System.Drawing.Size(125, 21)
        Me.txtVertDrop.TabIndex = 11
        '
        'txtFinElev
        '
        Me.txtFinElev.Enabled = False
        Me.txtFinElev.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFinElev.Location = New System.Drawing.Point(389, 105)
        Me.txtFinElev.Name = "txtFinElev"
        Me.txtFinElev.Size = New System.Drawing.Size(260, 21)
        Me.txtFinElev.TabIndex = 10
        '
        'txtStaElev
        '
        Me.txtStaElev.Enabled = False
        Me.txtStaElev.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStaElev.Location = New System.Drawing.Point(389, 80)
        Me.txtStaElev.Name = "txtStaElev"
        Me.txtStaElev.Size = New System.Drawing.Size(260, 21)
        Me.txtStaElev.TabIndex = 9
        '
        'txtSloapName
        '
        Me.txtSloapName.Enabled = False
        Me.txtSloapName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSloapName.Location = New System.Drawing.Point(389, 55)
        Me.txtSloapName.Name = "txtSloapName"
        Me.txtSloapName.Size = New System.Drawing.Size(260, 21)
        Me.txtSloapName.TabIndex = 8
        '
        'btnR3Copy
        '
        Me.btnR3Copy.Location = New System.Drawing.Point(965, 182)
        Me.btnR3Copy.Name = "btnR3Copy"
        Me.btnR3Copy.Size = New System.Drawing.Size(180, 26)
        Me.btnR3Copy.TabIndex = 6
        Me.btnR3Copy.Text = "copy from Run 2"
        Me.btnR3Copy.UseVisualStyleBackColor = True
        Me.btnR3Copy.Visible = False
        '
        'btnR3Active
        '
        Me.btnR3Active.Location = New System.Drawing.Point(770, 182)
        Me.btnR3Active.Name = "btnR3Active"
        Me.btnR3Active.Size = New System.Drawing.Size(180, 26)
        Me.btnR3Active.TabIndex = 5
        Me.btnR3Active.Text = "Run disabled"
        Me.btnR3Active.UseVisualStyleBackColor = True
        Me.btnR3Active.Visible = False
        '
        'btnR2Copy
        '
        Me.btnR2Copy.Location = New System.Drawing.Point(584, 182)
        Me.btnR2Copy.Name = "btnR2Copy"
        Me.btnR2Copy.Size = New System.Drawing.Size(180, 26)
        Me.btnR2Copy.TabIndex = 3
        Me.btnR2Copy.Text = "copy from Run 1"
        Me.btnR2Copy.UseVisualStyleBackColor = True
        '
        'btnR2Active
        '
        Me.btnR2Active.Location = New System.Drawing.Point(389, 182)
        Me.btnR2Active.Name = "btnR2Active"
        Me.btnR2Active.Size = New System.Drawing.Size(180, 26)
        Me.btnR2Active.TabIndex = 2
        Me.btnR2Active.Text = "Run disabled"
        Me.btnR2Active.UseVisualStyleBackColor = True
        '
        'grbRun3
        '
        Me.grbRun3.Controls.Add(Me.Label13)
        Me.grbRun3.Controls.Add(Me.Label14)
        Me.grbRun3.Controls.Add(Me.Label15)
        Me.grbRun3.Controls.Add(Me.Label16)
        Me.grbRun3.Controls.Add(Me.Label17)
        Me.grbRun3.Controls.Add(Me.Label18)
        Me.grbRun3.Controls.Add(Me.txtR3Homologation)
        Me.grbRun3.Controls.Add(Me.txtR3RunLength)
        Me.grbRun3.Controls.Add(Me.txtR3VertDrop)
        Me.grbRun3.Controls.Add(Me.txtR3ElevationFin)
        Me.grbRun3.Controls.Add(Me.txtR3ElevationStart)
        Me.grbRun3.Controls.Add(Me.txtR3SloapName)
        Me.grbRun3.Controls.Add(Me.txtR3CSNation)
        Me.grbRun3.Controls.Add(Me.txtR3CSName)
        Me.grbRun3.Controls.Add(Me.lblR3CS)
        Me.grbRun3.Controls.Add(Me.txtR3DirChanges)
        Me.grbRun3.Controls.Add(Me.lblR3DirChanges)
        Me.grbRun3.Controls.Add(Me.txtR3Gates)
        Me.grbRun3.Controls.Add(Me.lblR3Gates)
        Me.grbRun3.Controls.Add(Me.txtR3StT)
        Me.grbRun3.Controls.Add(Me.lblR3StT)
        Me.grbRun3.Controls.Add(Me.txtR3Ident)
        Me.grbRun3.Controls.Add(Me.lblR3Ident)
        Me.grbRun3.Enabled = False
        Me.grbRun3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbRun3.Location = New System.Drawing.Point(770, 213)
        Me.grbRun3.Name = "grbRun3"
        Me.grbRun3.Size = New System.Drawing.Size(375, 325)
        Me.grbRun3.TabIndex = 7
        Me.grbRun3.TabStop = False
        Me.grbRun3.Text = "Run 3:"
        Me.grbRun3.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(6, 296)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(85, 15)
        Me.Label13.TabIndex = 21
        Me.Label13.Text = "Homologation"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(6, 269)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(71, 15)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "Run Length"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(6, 242)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(76, 15)
        Me.Label15.TabIndex = 17
        Me.Label15.Text = "Vertical Drop"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(6, 215)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(94, 15)
        Me.Label16.TabIndex = 15
        Me.Label16.Text = "Finish Elevation"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(6, 188)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(85, 15)
        Me.Label17.TabIndex = 13
        Me.Label17.Text = "Start Elevation"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(6, 161)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(71, 15)
        Me.Label18.TabIndex = 11
        Me.Label18.Text = "Sloapname"
        '
        'txtR3Homologation
        '
        Me.txtR3Homologation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR3Homologation.Location = New System.Drawing.Point(100, 293)
        Me.txtR3Homologation.Name = "txtR3Homologation"
        Me.txtR3Homologation.Size = New System.Drawing.Size(260, 21)
        Me.txtR3Homologation.TabIndex = 22
        '
        'txtR3RunLength
        '
        Me.txtR3RunLength.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR3RunLength.Location = New System.Drawing.Point(100, 266)
        Me.txtR3RunLength.Name = "txtR3RunLength"
        Me.txtR3RunLength.Size = New System.Drawing.Size(260, 21)
        Me.txtR3RunLength.TabIndex = 20
        '
        'txtR3VertDrop
        '
        Me.txtR3VertDrop.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR3VertDrop.Location = New System.Drawing.Point(100, 239)
        Me.txtR3VertDrop.Name = "txtR3VertDrop"
        Me.txtR3VertDrop.Size = New System.Drawing.Size(260, 21)
        Me.txtR3VertDrop.TabIndex = 18
        '
        'txtR3ElevationFin
        '
        Me.txtR3ElevationFin.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR3ElevationFin.Location = New System.Drawing.Point(100, 212)
        Me.txtR3ElevationFin.Name = "txtR3ElevationFin"
        Me.txtR3ElevationFin.Size = New System.Drawing.Size(260, 21)
        Me.txtR3ElevationFin.TabIndex = 16
        '
        'txtR3ElevationStart
        '
        Me.txtR3ElevationStart.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR3ElevationStart.Location = New System.Drawing.Point(100, 185)
        Me.txtR3ElevationStart.Name = "txtR3ElevationStart"
        Me.txtR3ElevationStart.Size = New System.Drawing.Size(260, 21)
        Me.txtR3ElevationStart.TabIndex = 14
        '
        'txtR3SloapName
        '
        Me.txtR3SloapName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR3SloapName.Location = New System.Drawing.Point(100, 158)
        Me.txtR3SloapName.Name = "txtR3SloapName"
        Me.txtR3SloapName.Size = New System.Drawing.Size(260, 21)
        Me.txtR3SloapName.TabIndex = 12
        '
        'txtR3CSNation
        '
        Me.txtR3CSNation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR3CSNation.Location = New System.Drawing.Point(100, 131)
        Me.txtR3CSNation.Name = "txtR3CSNation"
        Me.txtR3CSNation.Size = New System.Drawing.Size(50, 21)
        Me.txtR3CSNation.TabIndex = 9
        Me.txtR3CSNation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtR3CSName
        '
        Me.txtR3CSName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR3CSName.Location = New System.Drawing.Point(160, 131)
        Me.txtR3CSName.Name = "txtR3CSName"
        Me.txtR3CSName.Size = New System.Drawing.Size(200, 21)
        Me.txtR3CSName.TabIndex = 10
        '
        'lblR3CS
        '
        Me.lblR3CS.AutoSize = True
        Me.lblR3CS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR3CS.Location = New System.Drawing.Point(6, 134)
        Me.lblR3CS.Name = "lblR3CS"
        Me.lblR3CS.Size = New System.Drawing.Size(83, 15)
        Me.lblR3CS.TabIndex = 8
        Me.lblR3CS.Text = "Course Setter"
        '
        'txtR3DirChanges
        '
        Me.txtR3DirChanges.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR3DirChanges.Location = New System.Drawing.Point(100, 104)
        Me.txtR3DirChanges.Name = "txtR3DirChanges"
        Me.txtR3DirChanges.Size = New System.Drawing.Size(260, 21)
        Me.txtR3DirChanges.TabIndex = 7
        '
        'lblR3DirChanges
        '
        Me.lblR3DirChanges.AutoSize = True
        Me.lblR3DirChanges.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR3DirChanges.Location = New System.Drawing.Point(6, 107)
        Me.lblR3DirChanges.Name = "lblR3DirChanges"
        Me.lblR3DirChanges.Size = New System.Drawing.Size(85, 15)
        Me.lblR3DirChanges.TabIndex = 6
        Me.lblR3DirChanges.Text = "Turning Gates"
        '
        'txtR3Gates
        '
        Me.txtR3Gates.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR3Gates.Location = New System.Drawing.Point(100, 77)
        Me.txtR3Gates.Name = "txtR3Gates"
        Me.txtR3Gates.Size = New System.Drawing.Size(260, 21)
        Me.txtR3Gates.TabIndex = 5
        '
        'lblR3Gates
        '
        Me.lblR3Gates.AutoSize = True
        Me.lblR3Gates.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR3Gates.Location = New System.Drawing.Point(6, 80)
        Me.lblR3Gates.Name = "lblR3Gates"
        Me.lblR3Gates.Size = New System.Drawing.Size(40, 15)
        Me.lblR3Gates.TabIndex = 4
        Me.lblR3Gates.Text = "Gates"
        '
        'txtR3StT
        '
        Me.txtR3StT.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR3StT.Location = New System.Drawing.Point(100, 50)
        Me.txtR3StT.Name = "txtR3StT"
        Me.txtR3StT.Size = New System.Drawing.Size(260, 21)
        Me.txtR3StT.TabIndex = 3
        '
        'lblR3StT
        '
        Me.lblR3StT.AutoSize = True
        Me.lblR3StT.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR3StT.Location = New System.Drawing.Point(6, 53)
        Me.lblR3StT.Name = "lblR3StT"
        Me.lblR3StT.Size = New System.Drawing.Size(56, 15)
        Me.lblR3StT.TabIndex = 2
        Me.lblR3StT.Text = "Starttime"
        '
        'txtR3Ident
        '
        Me.txtR3Ident.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR3Ident.Location = New System.Drawing.Point(100, 23)
        Me.txtR3Ident.Name = "txtR3Ident"
        Me.txtR3Ident.Size = New System.Drawing.Size(260, 21)
        Me.txtR3Ident.TabIndex = 1
        '
        'lblR3Ident
        '
        Me.lblR3Ident.AutoSize = True
        Me.lblR3Ident.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR3Ident.Location = New System.Drawing.Point(6, 26)
        Me.lblR3Ident.Name = "lblR3Ident"
        Me.lblR3Ident.Size = New System.Drawing.Size(76, 15)
        Me.lblR3Ident.TabIndex = 0
        Me.lblR3Ident.Text = "Identification"
        '
        'grbRun2
        '
        Me.grbRun2.Controls.Add(Me.Label7)
        Me.grbRun2.Controls.Add(Me.Label8)
        Me.grbRun2.Controls.Add(Me.Label9)
        Me.grbRun2.Controls.Add(Me.Label10)
        Me.grbRun2.Controls.Add(Me.Label11)
        Me.grbRun2.Controls.Add(Me.Label12)
        Me.grbRun2.Controls.Add(Me.txtR2Homologation)
        Me.grbRun2.Controls.Add(Me.txtR2RunLength)
        Me.grbRun2.Controls.Add(Me.txtR2VertDrop)
        Me.grbRun2.Controls.Add(Me.txtR2ElevationFin)
        Me.grbRun2.Controls.Add(Me.txtR2ElevationStart)
        Me.grbRun2.Controls.Add(Me.txtR2SloapName)
        Me.grbRun2.Controls.Add(Me.txtR2CSNation)
        Me.grbRun2.Controls.Add(Me.txtR2CSName)
        Me.grbRun2.Controls.Add(Me.lblR2CS)
        Me.grbRun2.Controls.Add(Me.txtR2DirChanges)
        Me.grbRun2.Controls.Add(Me.lblR2DirChanges)
        Me.grbRun2.Controls.Add(Me.txtR2Gates)
        Me.grbRun2.Controls.Add(Me.lblR2Gates)
        Me.grbRun2.Controls.Add(Me.txtR2StT)
        Me.grbRun2.Controls.Add(Me.lblR2StT)
        Me.grbRun2.Controls.Add(Me.txtR2Ident)
        Me.grbRun2.Controls.Add(Me.lblR2Ident)
        Me.grbRun2.Enabled = False
        Me.grbRun2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbRun2.Location = New System.Drawing.Point(389, 213)
        Me.grbRun2.Name = "grbRun2"
        Me.grbRun2.Size = New System.Drawing.Size(375, 325)
        Me.grbRun2.TabIndex = 4
        Me.grbRun2.TabStop = False
        Me.grbRun2.Text = "Run 2:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 296)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 15)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Homologation"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 269)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(71, 15)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Run Length"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(6, 242)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 15)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Vertical Drop"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(6, 215)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(94, 15)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "Finish Elevation"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 188)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(85, 15)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "Start Elevation"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(6, 161)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(71, 15)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Sloapname"
        '
        'txtR2Homologation
        '
        Me.txtR2Homologation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR2Homologation.Location = New System.Drawing.Point(100, 293)
        Me.txtR2Homologation.Name = "txtR2Homologation"
        Me.txtR2Homologation.Size = New System.Drawing.Size(260, 21)
        Me.txtR2Homologation.TabIndex = 22
        '
        'txtR2RunLength
        '
        Me.txtR2RunLength.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR2RunLength.Location = New System.Drawing.Point(100, 266)
        Me.txtR2RunLength.Name = "txtR2RunLength"
        Me.txtR2RunLength.Size = New System.Drawing.Size(260, 21)
        Me.txtR2RunLength.TabIndex = 20
        '
        'txtR2VertDrop
        '
        Me.txtR2VertDrop.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR2VertDrop.Location = New System.Drawing.Point(100, 239)
        Me.txtR2VertDrop.Name = "txtR2VertDrop"
        Me.txtR2VertDrop.Size = New System.Drawing.Size(260, 21)
        Me.txtR2VertDrop.TabIndex = 18
        '
        'txtR2ElevationFin
        '
        Me.txtR2ElevationFin.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR2ElevationFin.Location = New System.Drawing.Point(100, 212)
        Me.txtR2ElevationFin.Name = "txtR2ElevationFin"
        Me.txtR2ElevationFin.Size = New System.Drawing.Size(260, 21)
        Me.txtR2ElevationFin.TabIndex = 16
        '
        'txtR2ElevationStart
        '
        Me.txtR2ElevationStart.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR2ElevationStart.Location = New System.Drawing.Point(100, 185)
        Me.txtR2ElevationStart.Name = "txtR2ElevationStart"
        Me.txtR2ElevationStart.Size = New System.Drawing.Size(260, 21)
        Me.txtR2ElevationStart.TabIndex = 14
        '
        'txtR2SloapName
        '
        Me.txtR2SloapName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR2SloapName.Location = New System.Drawing.Point(100, 158)
        Me.txtR2SloapName.Name = "txtR2SloapName"
        Me.txtR2SloapName.Size = New System.Drawing.Size(260, 21)
        Me.txtR2SloapName.TabIndex = 12
        '
        'txtR2CSNation
        '
        Me.txtR2CSNation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR2CSNation.Location = New System.Drawing.Point(100, 131)
        Me.txtR2CSNation.Name = "txtR2CSNation"
        Me.txtR2CSNation.Size = New System.Drawing.Size(50, 21)
        Me.txtR2CSNation.TabIndex = 9
        Me.txtR2CSNation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtR2CSName
        '
        Me.txtR2CSName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR2CSName.Location = New System.Drawing.Point(160, 131)
        Me.txtR2CSName.Name = "txtR2CSName"
        Me.txtR2CSName.Size = New System.Drawing.Size(200, 21)
        Me.txtR2CSName.TabIndex = 10
        '
        'lblR2CS
        '
        Me.lblR2CS.AutoSize = True
        Me.lblR2CS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR2CS.Location = New System.Drawing.Point(6, 134)
        Me.lblR2CS.Name = "lblR2CS"
        Me.lblR2CS.Size = New System.Drawing.Size(83, 15)
        Me.lblR2CS.TabIndex = 8
        Me.lblR2CS.Text = "Course Setter"
        '
        'txtR2DirChanges
        '
        Me.txtR2DirChanges.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR2DirChanges.Location = New System.Drawing.Point(100, 104)
        Me.txtR2DirChanges.Name = "txtR2DirChanges"
        Me.txtR2DirChanges.Size = New System.Drawing.Size(260, 21)
        Me.txtR2DirChanges.TabIndex = 7
        '
        'lblR2DirChanges
        '
        Me.lblR2DirChanges.AutoSize = True
        Me.lblR2DirChanges.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR2DirChanges.Location = New System.Drawing.Point(6, 107)
        Me.lblR2DirChanges.Name = "lblR2DirChanges"
        Me.lblR2DirChanges.Size = New System.Drawing.Size(85, 15)
        Me.lblR2DirChanges.TabIndex = 6
        Me.lblR2DirChanges.Text = "Turning Gates"
        '
        'txtR2Gates
        '
        Me.txtR2Gates.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR2Gates.Location = New System.Drawing.Point(100, 77)
        Me.txtR2Gates.Name = "txtR2Gates"
        Me.txtR2Gates.Size = New System.Drawing.Size(260, 21)
        Me.txtR2Gates.TabIndex = 5
        '
        'lblR2Gates
        '
        Me.lblR2Gates.AutoSize = True
        Me.lblR2Gates.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR2Gates.Location = New System.Drawing.Point(6, 80)
        Me.lblR2Gates.Name = "lblR2Gates"
        Me.lblR2Gates.Size = New System.Drawing.Size(40, 15)
        Me.lblR2Gates.TabIndex = 4
        Me.lblR2Gates.Text = "Gates"
        '
        'txtR2StT
        '
        Me.txtR2StT.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR2StT.Location = New System.Drawing.Point(100, 50)
        Me.txtR2StT.Name = "txtR2StT"
        Me.txtR2StT.Size = New System.Drawing.Size(260, 21)
        Me.txtR2StT.TabIndex = 3
        '
        'lblR2StT
        '
        Me.lblR2StT.AutoSize = True
        Me.lblR2StT.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR2StT.Location = New System.Drawing.Point(6, 53)
        Me.lblR2StT.Name = "lblR2StT"
        Me.lblR2StT.Size = New System.Drawing.Size(56, 15)
        Me.lblR2StT.TabIndex = 2
        Me.lblR2StT.Text = "Starttime"
        '
        'txtR2Ident
        '
        Me.txtR2Ident.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR2Ident.Location = New System.Drawing.Point(100, 23)
        Me.txtR2Ident.Name = "txtR2Ident"
        Me.txtR2Ident.Size = New System.Drawing.Size(260, 21)
        Me.txtR2Ident.TabIndex = 1
        '
        'lblR2Ident
        '
        Me.lblR2Ident.AutoSize = True
        Me.lblR2Ident.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR2Ident.Location = New System.Drawing.Point(6, 26)
        Me.lblR2Ident.Name = "lblR2Ident"
        Me.lblR2Ident.Size = New System.Drawing.Size(76, 15)
        Me.lblR2Ident.TabIndex = 0
        Me.lblR2Ident.Text = "Identification"
        '
        'grbRun1
        '
        Me.grbRun1.Controls.Add(Me.Label6)
        Me.grbRun1.Controls.Add(Me.Label5)
        Me.grbRun1.Controls.Add(Me.Label4)
        Me.grbRun1.Controls.Add(Me.Label3)
        Me.grbRun1.Controls.Add(Me.Label2)
        Me.grbRun1.Controls.Add(Me.Label1)
        Me.grbRun1.Controls.Add(Me.txtR1Homologation)
        Me.grbRun1.Controls.Add(Me.txtR1RunLength)
        Me.grbRun1.Controls.Add(Me.txtR1VertDrop)
        Me.grbRun1.Controls.Add(Me.txtR1ElevationFin)
        Me.grbRun1.Controls.Add(Me.txtR1ElevationStart)
        Me.grbRun1.Controls.Add(Me.txtR1SloapName)
        Me.grbRun1.Controls.Add(Me.txtR1CSNation)
        Me.grbRun1.Controls.Add(Me.txtR1CSName)
        Me.grbRun1.Controls.Add(Me.lblR1CS)
        Me.grbRun1.Controls.Add(Me.txtR1DirChanges)
        Me.grbRun1.Controls.Add(Me.lblR1DirChanges)
        Me.grbRun1.Controls.Add(Me.txtR1Gates)
        Me.grbRun1.Controls.Add(Me.lblR1Gates)
        Me.grbRun1.Controls.Add(Me.txtR1StT)
        Me.grbRun1.Controls.Add(Me.lblR1StT)
        Me.grbRun1.Controls.Add(Me.txtR1Ident)
        Me.grbRun1.Controls.Add(Me.lblR1Ident)
        Me.grbRun1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbRun1.Location = New System.Drawing.Point(8, 213)
        Me.grbRun1.Name = "grbRun1"
        Me.grbRun1.Size = New System.Drawing.Size(375, 325)
        Me.grbRun1.TabIndex = 1
        Me.grbRun1.TabStop = False
        Me.grbRun1.Text = "Run 1:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 296)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 15)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Homologation"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 269)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 15)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Run Length"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 242)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(76, 15)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Vertical Drop"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 215)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94, 15)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Finish Elevation"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 188)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 15)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Start Elevation"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 161)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 15)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Sloapname"
        '
        'txtR1Homologation
        '
        Me.txtR1Homologation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR1Homologation.Location = New System.Drawing.Point(100, 293)
        Me.txtR1Homologation.Name = "txtR1Homologation"
        Me.txtR1Homologation.Size = New System.Drawing.Size(260, 21)
        Me.txtR1Homologation.TabIndex = 22
        '
        'txtR1RunLength
        '
        Me.txtR1RunLength.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR1RunLength.Location = New System.Drawing.Point(100, 266)
        Me.txtR1RunLength.Name = "txtR1RunLength"
        Me.txtR1RunLength.Size = New System.Drawing.Size(260, 21)
        Me.txtR1RunLength.TabIndex = 20
        '
        'txtR1VertDrop
        '
        Me.txtR1VertDrop.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR1VertDrop.Location = New System.Drawing.Point(100, 239)
        Me.txtR1VertDrop.Name = "txtR1VertDrop"
        Me.txtR1VertDrop.Size = New System.Drawing.Size(260, 21)
        Me.txtR1VertDrop.TabIndex = 18
        '
        'txtR1ElevationFin
        '
        Me.txtR1ElevationFin.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR1ElevationFin.Location = New System.Drawing.Point(100, 212)
        Me.txtR1ElevationFin.Name = "txtR1ElevationFin"
        Me.txtR1ElevationFin.Size = New System.Drawing.Size(260, 21)
        Me.txtR1ElevationFin.TabIndex = 16
        '
        'txtR1ElevationStart
        '
        Me.txtR1ElevationStart.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR1ElevationStart.Location = New System.Drawing.Point(100, 185)
        Me.txtR1ElevationStart.Name = "txtR1ElevationStart"
        Me.txtR1ElevationStart.Size = New System.Drawing.Size(260, 21)
        Me.txtR1ElevationStart.TabIndex = 14
        '
        'txtR1SloapName
        '
        Me.txtR1SloapName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR1SloapName.Location = New System.Drawing.Point(100, 158)
        Me.txtR1SloapName.Name = "txtR1SloapName"
        Me.txtR1SloapName.Size = New System.Drawing.Size(260, 21)
        Me.txtR1SloapName.TabIndex = 12
        '
        'txtR1CSNation
        '
        Me.txtR1CSNation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR1CSNation.Location = New System.Drawing.Point(100, 131)
        Me.txtR1CSNation.Name = "txtR1CSNation"
        Me.txtR1CSNation.Size = New System.Drawing.Size(50, 21)
        Me.txtR1CSNation.TabIndex = 9
        Me.txtR1CSNation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtR1CSName
        '
        Me.txtR1CSName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR1CSName.Location = New System.Drawing.Point(160, 131)
        Me.txtR1CSName.Name = "txtR1CSName"
        Me.txtR1CSName.Size = New System.Drawing.Size(200, 21)
        Me.txtR1CSName.TabIndex = 10
        '
        'lblR1CS
        '
        Me.lblR1CS.AutoSize = True
        Me.lblR1CS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR1CS.Location = New System.Drawing.Point(6, 134)
        Me.lblR1CS.Name = "lblR1CS"
        Me.lblR1CS.Size = New System.Drawing.Size(83, 15)
        Me.lblR1CS.TabIndex = 8
        Me.lblR1CS.Text = "Course Setter"
        '
        'txtR1DirChanges
        '
        Me.txtR1DirChanges.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR1DirChanges.Location = New System.Drawing.Point(100, 104)
        Me.txtR1DirChanges.Name = "txtR1DirChanges"
        Me.txtR1DirChanges.Size = New System.Drawing.Size(260, 21)
        Me.txtR1DirChanges.TabIndex = 7
        '
        'lblR1DirChanges
        '
        Me.lblR1DirChanges.AutoSize = True
        Me.lblR1DirChanges.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR1DirChanges.Location = New System.Drawing.Point(6, 107)
        Me.lblR1DirChanges.Name = "lblR1DirChanges"
        Me.lblR1DirChanges.Size = New System.Drawing.Size(85, 15)
        Me.lblR1DirChanges.TabIndex = 6
        Me.lblR1DirChanges.Text = "Turning Gates"
        '
        'txtR1Gates
        '
        Me.txtR1Gates.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR1Gates.Location = New System.Drawing.Point(100, 77)
        Me.txtR1Gates.Name = "txtR1Gates"
        Me.txtR1Gates.Size = New System.Drawing.Size(260, 21)
        Me.txtR1Gates.TabIndex = 5
        '
        'lblR1Gates
        '
        Me.lblR1Gates.AutoSize = True
        Me.lblR1Gates.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR1Gates.Location = New System.Drawing.Point(6, 80)
        Me.lblR1Gates.Name = "lblR1Gates"
        Me.lblR1Gates.Size = New System.Drawing.Size(40, 15)
        Me.lblR1Gates.TabIndex = 4
        Me.lblR1Gates.Text = "Gates"
        '
        'txtR1StT
        '
        Me.txtR1StT.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR1StT.Location = New System.Drawing.Point(100, 50)
        Me.txtR1StT.Name = "txtR1StT"
        Me.txtR1StT.Size = New System.Drawing.Size(260, 21)
        Me.txtR1StT.TabIndex = 3
        '
        'lblR1StT
        '
        Me.lblR1StT.AutoSize = True
        Me.lblR1StT.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR1StT.Location = New System.Drawing.Point(6, 53)
        Me.lblR1StT.Name = "lblR1StT"
        Me.lblR1StT.Size = New System.Drawing.Size(56, 15)
        Me.lblR1StT.TabIndex = 2
        Me.lblR1StT.Text = "Starttime"
        '
        'txtR1Ident
        '
        Me.txtR1Ident.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtR1Ident.Location = New System.Drawing.Point(100, 23)
        Me.txtR1Ident.Name = "txtR1Ident"
        Me.txtR1Ident.Size = New System.Drawing.Size(260, 21)
        Me.txtR1Ident.TabIndex = 1
        '
        'lblR1Ident
        '
        Me.lblR1Ident.AutoSize = True
        Me.lblR1Ident.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR1Ident.Location = New System.Drawing.Point(6, 26)
        Me.lblR1Ident.Name = "lblR1Ident"
        Me.lblR1Ident.Size = New System.Drawing.Size(76, 15)
        Me.lblR1Ident.TabIndex = 0
        Me.lblR1Ident.Text = "Identification"
        '
        'grbForerunner
        '
        Me.grbForerunner.Controls.Add(Me.txtFRFNation)
        Me.grbForerunner.Controls.Add(Me.txtFRENation)
        Me.grbForerunner.Controls.Add(Me.txtFRDNation)
        Me.grbForerunner.Controls.Add(Me.txtFRCNation)
        Me.grbForerunner.Controls.Add(Me.txtFRBNation)
        Me.grbForerunner.Controls.Add(Me.txtFRANation)
        Me.grbForerunner.Controls.Add(Me.txtFRBName)
        Me.grbForerunner.Controls.Add(Me.txtFRCName)
        Me.grbForerunner.Controls.Add(Me.txtFRDName)
        Me.grbForerunner.Controls.Add(Me.txtFREName)
        Me.grbForerunner.Controls.Add(Me.txtFRFName)
        Me.grbForerunner.Controls.Add(Me.txtFRAName)
        Me.grbForerunner.Controls.Add(Me.lblFRB)
        Me.grbForerunner.Controls.Add(Me.lblFRC)
        Me.grbForerunner.Controls.Add(Me.lblFRD)
        Me.grbForerunner.Controls.Add(Me.lblFRE)
        Me.grbForerunner.Controls.Add(Me.lblFRF)
        Me.grbForerunner.Controls.Add(Me.lblFRNation)
        Me.grbForerunner.Controls.Add(Me.lblFRName)
        Me.grbForerunner.Controls.Add(Me.lblFRA)
        Me.grbForerunner.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbForerunner.Location = New System.Drawing.Point(8, 7)
        Me.grbForerunner.Name = "grbForerunner"
        Me.grbForerunner.Size = New System.Drawing.Size(375, 200)
        Me.grbForerunner.TabIndex = 0
        Me.grbForerunner.TabStop = False
        Me.grbForerunner.Text = "Forerunner:"
        '
        'txtFRFNation
        '
        Me.txtFRFNation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFRFNation.Location = New System.Drawing.Point(40, 173)
        Me.txtFRFNation.Name = "txtFRFNation"
        Me.txtFRFNation.Size = New System.Drawing.Size(50, 21)
        Me.txtFRFNation.TabIndex = 18
        Me.txtFRFNation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFRENation
        '
        Me.txtFRENation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFRENation.Location = New System.Drawing.Point(40, 148)
        Me.txtFRENation.Name = "txtFRENation"
        Me.txtFRENation.Size = New System.Drawing.Size(50, 21)
        Me.txtFRENation.TabIndex = 15
        Me.txtFRENation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFRDNation
        '
        Me.txtFRDNation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFRDNation.Location = New System.Drawing.Point(40, 123)
        Me.txtFRDNation.Name = "txtFRDNation"
        Me.txtFRDNation.Size = New System.Drawing.Size(50, 21)
        Me.txtFRDNation.TabIndex = 12
        Me.txtFRDNation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFRCNation
        '
        Me.txtFRCNation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFRCNation.Location = New System.Drawing.Point(40, 98)
        Me.txtFRCNation.Name = "txtFRCNation"
        Me.txtFRCNation.Size = New System.Drawing.Size(50, 21)
        Me.txtFRCNation.TabIndex = 9
        Me.txtFRCNation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFRBNation
        '
        Me.txtFRBNation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFRBNation.Location = New System.Drawing.Point(40, 73)
        Me.txtFRBNation.Name = "txtFRBNation"
        Me.txtFRBNation.Size = New System.Drawing.Size(50, 21)
        Me.txtFRBNation.TabIndex = 6
        Me.txtFRBNation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFRANation
        '
        Me.txtFRANation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFRANation.Location = New System.Drawing.Point(40, 48)
        Me.txtFRANation.Name = "txtFRANation"
        Me.txtFRANation.Size = New System.Drawing.Size(50, 21)
        Me.txtFRANation.TabIndex = 3
        Me.txtFRANation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFRBName
        '
        Me.txtFRBName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFRBName.Location = New System.Drawing.Point(100, 73)
        Me.txtFRBName.Name = "txtFRBName"
        Me.txtFRBName.Size = New System.Drawing.Size(260, 21)
        Me.txtFRBName.TabIndex = 7
        '
        'txtFRCName
        '
        Me.txtFRCName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFRCName.Location = New System.Drawing.Point(100, 98)
        Me.txtFRCName.Name = "txtFRCName"
        Me.txtFRCName.Size = New System.Drawing.Size(260, 21)
        Me.txtFRCName.TabIndex = 10
        '
        'txtFRDName
        '
        Me.txtFRDName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFRDName.Location = New System.Drawing.Point(100, 123)
        Me.txtFRDName.Name = "txtFRDName"
        Me.txtFRDName.Size = New System.Drawing.Size(260, 21)
        Me.txtFRDName.TabIndex = 13
        '
        'txtFREName
        '
        Me.txtFREName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFREName.Location = New System.Drawing.Point(100, 148)
        Me.txtFREName.Name = "txtFREName"
        Me.txtFREName.Size = New System.Drawing.Size(260, 21)
        Me.txtFREName.TabIndex = 16
        '
        'txtFRFName
        '
        Me.txtFRFName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFRFName.Location = New System.Drawing.Point(100, 173)
        Me.txtFRFName.Name = "txtFRFName"
        Me.txtFRFName.Size = New System.Drawing.Size(260, 21)
        Me.txtFRFName.TabIndex = 19
        '
        'txtFRAName
        '
        Me.txtFRAName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFRAName.Location = New System.Drawing.Point(100, 48)
        Me.txtFRAName.Name = "txtFRAName"
        Me.txtFRAName.Size = New System.Drawing.Size(260, 21)
        Me.txtFRAName.TabIndex = 4
        '
        'lblFRB
        '
        Me.lblFRB.AutoSize = True
        Me.lblFRB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFRB.Location = New System.Drawing.Point(10, 75)
        Me.lblFRB.Name = "lblFRB"
        Me.lblFRB.Size = New System.Drawing.Size(25, 16)
        Me.lblFRB.TabIndex = 5
        Me.lblFRB.Text = "B :"
        '
        'lblFRC
        '
        Me.lblFRC.AutoSize = True
        Me.lblFRC.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFRC.Location = New System.Drawing.Point(10, 100)
        Me.lblFRC.Name = "lblFRC"
        Me.lblFRC.Size = New System.Drawing.Size(25, 16)
        Me.lblFRC.TabIndex = 8
        Me.lblFRC.Text = "C :"
        '
        'lblFRD
        '
        Me.lblFRD.AutoSize = True
        Me.lblFRD.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFRD.Location = New System.Drawing.Point(10, 125)
        Me.lblFRD.Name = "lblFRD"
        Me.lblFRD.Size = New System.Drawing.Size(25, 16)
        Me.lblFRD.TabIndex = 11
        Me.lblFRD.Text = "D :"
        '
        'lblFRE
        '
        Me.lblFRE.AutoSize = True
        Me.lblFRE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFRE.Location = New System.Drawing.Point(10, 150)
        Me.lblFRE.Name = "lblFRE"
        Me.lblFRE.Size = New System.Drawing.Size(25, 16)
        Me.lblFRE.TabIndex = 14
        Me.lblFRE.Text = "E :"
        '
        'lblFRF
        '
        Me.lblFRF.AutoSize = True
        Me.lblFRF.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFRF.Location = New System.Drawing.Point(10, 175)
        Me.lblFRF.Name = "lblFRF"
        Me.lblFRF.Size = New System.Drawing.Size(24, 16)
        Me.lblFRF.TabIndex = 17
        Me.lblFRF.Text = "F :"
        '
        'lblFRNation
        '
        Me.lblFRNation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFRNation.Location = New System.Drawing.Point(40, 27)
        Me.lblFRNation.Name = "lblFRNation"
        Me.lblFRNation.Size = New System.Drawing.Size(50, 16)
        Me.lblFRNation.TabIndex = 0
        Me.lblFRNation.Text = "NSA"
        Me.lblFRNation.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFRName
        '
        Me.lblFRName.AutoSize = True
        Me.lblFRName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFRName.Location = New System.Drawing.Point(100, 27)
        Me.lblFRName.Name = "lblFRName"
        Me.lblFRName.Size = New System.Drawing.Size(45, 16)
        Me.lblFRName.TabIndex = 1
        Me.lblFRName.Text = "Name"
        Me.lblFRName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFRA
        '
        Me.lblFRA.AutoSize = True
        Me.lblFRA.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFRA.Location = New System.Drawing.Point(10, 50)
        Me.lblFRA.Name = "lblFRA"
        Me.lblFRA.Size = New System.Drawing.Size(24, 16)
        Me.lblFRA.TabIndex = 2
        Me.lblFRA.Text = "A :"
        '
        'lblFileName
        '
        Me.lblFileName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFileName.BackColor = System.Drawing.Color.Navy
        Me.lblFileName.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileName.ForeColor = System.Drawing.Color.White
        Me.lblFileName.Location = New System.Drawing.Point(909, 5)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(250, 23)
        Me.lblFileName.TabIndex = 26
        Me.lblFileName.Text = "FileName"
        Me.lblFileName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmRuns
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1159, 586)
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.lblTitel)
        Me.Controls.Add(Me.pnlRuns)
        Me.Name = "frmRuns"
        Me.Text = "Runs"
        Me.pnlRuns.ResumeLayout(False)
        Me.pnlRuns.PerformLayout()
        Me.grbRun3.ResumeLayout(False)
        Me.grbRun3.PerformLayout()
        Me.grbRun2.ResumeLayout(False)
        Me.grbRun2.PerformLayout()
        Me.grbRun1.ResumeLayout(False)
        Me.grbRun1.PerformLayout()
        Me.grbForerunner.ResumeLayout(False)
        Me.grbForerunner.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTitel As Label
    Friend WithEvents pnlRuns As Panel
    Friend WithEvents grbRun3 As GroupBox
    Friend WithEvents txtR3CSName As TextBox
    Friend WithEvents lblR3CS As Label
    Friend WithEvents txtR3DirChanges As TextBox
    Friend WithEvents lblR3DirChanges As Label
    Friend WithEvents txtR3Gates As TextBox
    Friend WithEvents lblR3Gates As Label
    Friend WithEvents txtR3StT As TextBox
    Friend WithEvents lblR3StT As Label
    Friend WithEvents txtR3Ident As TextBox
    Friend WithEvents lblR3Ident As Label
    Friend WithEvents grbRun2 As GroupBox
    Friend WithEvents txtR2CSName As TextBox
    Friend WithEvents lblR2CS As Label
    Friend WithEvents txtR2DirChanges As TextBox
    Friend WithEvents lblR2DirChanges As Label
    Friend WithEvents txtR2Gates As TextBox
    Friend WithEvents lblR2Gates As Label
    Friend WithEvents txtR2StT As TextBox
    Friend WithEvents lblR2StT As Label
    Friend WithEvents txtR2Ident As TextBox
    Friend WithEvents lblR2Ident As Label
    Friend WithEvents grbRun1 As GroupBox
    Friend WithEvents txtR1CSName As TextBox
    Friend WithEvents lblR1CS As Label
    Friend WithEvents txtR1DirChanges As TextBox
    Friend WithEvents lblR1DirChanges As Label
    Friend WithEvents txtR1Gates As TextBox
    Friend WithEvents lblR1Gates As Label
    Friend WithEvents txtR1StT As TextBox
    Friend WithEvents lblR1StT As Label
    Friend WithEvents txtR1Ident As TextBox
    Friend WithEvents lblR1Ident As Label
    Friend WithEvents grbForerunner As GroupBox
    Friend WithEvents txtFRBName As TextBox
    Friend WithEvents txtFRCName As TextBox
    Friend WithEvents txtFRDName As TextBox
    Friend WithEvents txtFREName As TextBox
    Friend WithEvents txtFRFName As TextBox
    Friend WithEvents txtFRAName As TextBox
    Friend WithEvents lblFRB As Label
    Friend WithEvents lblFRC As Label
    Friend WithEvents lblFRD As Label
    Friend WithEvents lblFRE As Label
    Friend WithEvents lblFRF As Label
    Friend WithEvents lblFRNation As Label
    Friend WithEvents lblFRName As Label
    Friend WithEvents lblFRA As Label
    Friend WithEvents txtR3CSNation As TextBox
    Friend WithEvents txtR2CSNation As TextBox
    Friend WithEvents txtR1CSNation As TextBox
    Friend WithEvents txtFRFNation As TextBox
    Friend WithEvents txtFRENation As TextBox
    Friend WithEvents txtFRDNation As TextBox
    Friend WithEvents txtFRCNation As TextBox
    Friend WithEvents txtFRBNation As TextBox
    Friend WithEvents txtFRANation As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents txtR3Homologation As TextBox
    Friend WithEvents txtR3RunLength As TextBox
    Friend WithEvents txtR3VertDrop As TextBox
    Friend WithEvents txtR3ElevationFin As TextBox
    Friend WithEvents txtR3ElevationStart As TextBox
    Friend WithEvents txtR3SloapName As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents txtR2Homologation As TextBox
    Friend WithEvents txtR2RunLength As TextBox
    Friend WithEvents txtR2VertDrop As TextBox
    Friend WithEvents txtR2ElevationFin As TextBox
    Friend WithEvents txtR2ElevationStart As TextBox
    Friend WithEvents txtR2SloapName As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txtR1Homologation As TextBox
    Friend WithEvents txtR1RunLength As TextBox
    Friend WithEvents txtR1VertDrop As TextBox
    Friend WithEvents txtR1ElevationFin As TextBox
    Friend WithEvents txtR1ElevationStart As TextBox
    Friend WithEvents txtR1SloapName As TextBox
    Friend WithEvents btnR2Copy As Button
    Friend WithEvents btnR2Active As Button
    Friend WithEvents btnR3Copy As Button
    Friend WithEvents btnR3Active As Button
    Friend WithEvents txtSloapName As TextBox
    Friend WithEvents txtHomologNr As TextBox
    Friend WithEvents txtRunLength As TextBox
    Friend WithEvents txtVertDrop As TextBox
    Friend WithEvents txtFinElev As TextBox
    Friend WithEvents txtStaElev As TextBox
    Friend WithEvents lblFileName As Label
End Class
