<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgSet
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProgSet))
        Me.lblTitel = New System.Windows.Forms.Label()
        Me.cmsListFormat = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmiLoadPicture = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDeletePicture = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbpListFormat = New System.Windows.Forms.TabPage()
        Me.lblZebraDesign = New System.Windows.Forms.Label()
        Me.cboZebraDesign = New System.Windows.Forms.ComboBox()
        Me.grpFooter = New System.Windows.Forms.GroupBox()
        Me.nudBottomBorder = New System.Windows.Forms.NumericUpDown()
        Me.nudBottomLogoHeight = New System.Windows.Forms.NumericUpDown()
        Me.picBottomLogo = New System.Windows.Forms.PictureBox()
        Me.grpHeader = New System.Windows.Forms.GroupBox()
        Me.nudLeftLogoWidth = New System.Windows.Forms.NumericUpDown()
        Me.nudRightLogoWidth = New System.Windows.Forms.NumericUpDown()
        Me.nudRightLeftLogoHeight = New System.Windows.Forms.NumericUpDown()
        Me.nudTopLogoHeight = New System.Windows.Forms.NumericUpDown()
        Me.nudTopBorder = New System.Windows.Forms.NumericUpDown()
        Me.picRightLogo = New System.Windows.Forms.PictureBox()
        Me.picLeftLogo = New System.Windows.Forms.PictureBox()
        Me.picTopLogo = New System.Windows.Forms.PictureBox()
        Me.tbpConnect = New System.Windows.Forms.TabPage()
        Me.grbScoreboard = New System.Windows.Forms.GroupBox()
        Me.nudScrollTime = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblComSB = New System.Windows.Forms.Label()
        Me.cboComSB = New System.Windows.Forms.ComboBox()
        Me.btnTestSB = New System.Windows.Forms.Button()
        Me.picScroreboardRS232 = New System.Windows.Forms.PictureBox()
        Me.cboDeviceSB = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tlpPortSet = New System.Windows.Forms.TableLayoutPanel()
        Me.lblUSBSetTitel = New System.Windows.Forms.Label()
        Me.lblPort2SetTitel = New System.Windows.Forms.Label()
        Me.lblSetTimeTitel = New System.Windows.Forms.Label()
        Me.lblPort1SetTitel = New System.Windows.Forms.Label()
        Me.pgdPort1Set = New System.Windows.Forms.PropertyGrid()
        Me.pgdPort2Set = New System.Windows.Forms.PropertyGrid()
        Me.pgdUSBSet = New System.Windows.Forms.PropertyGrid()
        Me.tlpPortTest = New System.Windows.Forms.TableLayoutPanel()
        Me.lblUSBTestTitel = New System.Windows.Forms.Label()
        Me.lblPort2TestTitel = New System.Windows.Forms.Label()
        Me.txtUSBTest = New System.Windows.Forms.TextBox()
        Me.lblTestTmeTitel = New System.Windows.Forms.Label()
        Me.txtPort2Test = New System.Windows.Forms.TextBox()
        Me.txtPort1Test = New System.Windows.Forms.TextBox()
        Me.lblPort1TestTitel = New System.Windows.Forms.Label()
        Me.grpTim2RS232 = New System.Windows.Forms.GroupBox()
        Me.lblDevice2RS232 = New System.Windows.Forms.Label()
        Me.cboDevice2RS232 = New System.Windows.Forms.ComboBox()
        Me.lblCom2RS232 = New System.Windows.Forms.Label()
        Me.cboCom2RS232 = New System.Windows.Forms.ComboBox()
        Me.btnTest2RS232 = New System.Windows.Forms.Button()
        Me.pic2RS232 = New System.Windows.Forms.PictureBox()
        Me.grpTimUSB = New System.Windows.Forms.GroupBox()
        Me.btnTestUSB = New System.Windows.Forms.Button()
        Me.picUSB = New System.Windows.Forms.PictureBox()
        Me.grpTim1RS232 = New System.Windows.Forms.GroupBox()
        Me.lblDevice1RS232 = New System.Windows.Forms.Label()
        Me.cboDevice1RS232 = New System.Windows.Forms.ComboBox()
        Me.lblCom1RS232 = New System.Windows.Forms.Label()
        Me.cboCom1RS232 = New System.Windows.Forms.ComboBox()
        Me.btnTest1RS232 = New System.Windows.Forms.Button()
        Me.pic1RS232 = New System.Windows.Forms.PictureBox()
        Me.tbcProgSet = New System.Windows.Forms.TabControl()
        Me.spSB = New System.IO.Ports.SerialPort(Me.components)
        Me.cmsListFormat.SuspendLayout()
        Me.tbpListFormat.SuspendLayout()
        Me.grpFooter.SuspendLayout()
        CType(Me.nudBottomBorder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBottomLogoHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBottomLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpHeader.SuspendLayout()
        CType(Me.nudLeftLogoWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRightLogoWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRightLeftLogoHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTopLogoHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTopBorder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRightLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLeftLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTopLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpConnect.SuspendLayout()
        Me.grbScoreboard.SuspendLayout()
        CType(Me.nudScrollTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picScroreboardRS232, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlpPortSet.SuspendLayout()
        Me.tlpPortTest.SuspendLayout()
        Me.grpTim2RS232.SuspendLayout()
        CType(Me.pic2RS232, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTimUSB.SuspendLayout()
        CType(Me.picUSB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTim1RS232.SuspendLayout()
        CType(Me.pic1RS232, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbcProgSet.SuspendLayout()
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
        Me.lblTitel.Size = New System.Drawing.Size(684, 30)
        Me.lblTitel.TabIndex = 1
        Me.lblTitel.Text = "Program Settings:"
        Me.lblTitel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmsListFormat
        '
        Me.cmsListFormat.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.cmsListFormat.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiLoadPicture, Me.tsmiDeletePicture})
        Me.cmsListFormat.Name = "cmsListFormat"
        Me.cmsListFormat.Size = New System.Drawing.Size(148, 48)
        '
        'tsmiLoadPicture
        '
        Me.tsmiLoadPicture.Name = "tsmiLoadPicture"
        Me.tsmiLoadPicture.Size = New System.Drawing.Size(147, 22)
        Me.tsmiLoadPicture.Text = "Load Picture"
        Me.tsmiLoadPicture.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tsmiDeletePicture
        '
        Me.tsmiDeletePicture.Name = "tsmiDeletePicture"
        Me.tsmiDeletePicture.Size = New System.Drawing.Size(147, 22)
        Me.tsmiDeletePicture.Text = "Delete Picture"
        Me.tsmiDeletePicture.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tbpListFormat
        '
        Me.tbpListFormat.BackColor = System.Drawing.Color.White
        Me.tbpListFormat.Controls.Add(Me.lblZebraDesign)
        Me.tbpListFormat.Controls.Add(Me.cboZebraDesign)
        Me.tbpListFormat.Controls.Add(Me.grpFooter)
        Me.tbpListFormat.Controls.Add(Me.grpHeader)
        Me.tbpListFormat.Location = New System.Drawing.Point(4, 29)
        Me.tbpListFormat.Name = "tbpListFormat"
        Me.tbpListFormat.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpListFormat.Size = New System.Drawing.Size(672, 594)
        Me.tbpListFormat.TabIndex = 3
        Me.tbpListFormat.Text = "List formatting"
        '
        'lblZebraDesign
        '
        Me.lblZebraDesign.AutoSize = True
        Me.lblZebraDesign.Location = New System.Drawing.Point(22, 210)
        Me.lblZebraDesign.Name = "lblZebraDesign"
        Me.lblZebraDesign.Size = New System.Drawing.Size(117, 16)
        Me.lblZebraDesign.TabIndex = 10
        Me.lblZebraDesign.Text = "use zebra-design"
        '
        'cboZebraDesign
        '
        Me.cboZebraDesign.FormattingEnabled = True
        Me.cboZebraDesign.Items.AddRange(New Object() {"Yes", "No"})
        Me.cboZebraDesign.Location = New System.Drawing.Point(371, 207)
        Me.cboZebraDesign.Name = "cboZebraDesign"
        Me.cboZebraDesign.Size = New System.Drawing.Size(100, 24)
        Me.cboZebraDesign.TabIndex = 9
        '
        'grpFooter
        '
        Me.grpFooter.Controls.Add(Me.nudBottomBorder)
        Me.grpFooter.Controls.Add(Me.nudBottomLogoHeight)
        Me.grpFooter.Controls.Add(Me.picBottomLogo)
        Me.grpFooter.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpFooter.Location = New System.Drawing.Point(9, 237)
        Me.grpFooter.Name = "grpFooter"
        Me.grpFooter.Size = New System.Drawing.Size(470, 110)
        Me.grpFooter.TabIndex = 8
        Me.grpFooter.TabStop = False
        Me.grpFooter.Text = "Footer"
        '
        'nudBottomBorder
        '
        Me.nudBottomBorder.Location = New System.Drawing.Point(6, 78)
        Me.nudBottomBorder.Name = "nudBottomBorder"
        Me.nudBottomBorder.Size = New System.Drawing.Size(456, 21)
        Me.nudBottomBorder.TabIndex = 11
        Me.nudBottomBorder.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudBottomBorder.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'nudBottomLogoHeight
        '
        Me.nudBottomLogoHeight.Location = New System.Drawing.Point(412, 20)
        Me.nudBottomLogoHeight.Name = "nudBottomLogoHeight"
        Me.nudBottomLogoHeight.Size = New System.Drawing.Size(50, 21)
        Me.nudBottomLogoHeight.TabIndex = 10
        Me.nudBottomLogoHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudBottomLogoHeight.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'picBottomLogo
        '
        Me.picBottomLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picBottomLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picBottomLogo.ContextMenuStrip = Me.cmsListFormat
        Me.picBottomLogo.Location = New System.Drawing.Point(6, 16)
        Me.picBottomLogo.Name = "picBottomLogo"
        Me.picBottomLogo.Size = New System.Drawing.Size(400, 52)
        Me.picBottomLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBottomLogo.TabIndex = 7
        Me.picBottomLogo.TabStop = False
        '
        'grpHeader
        '
        Me.grpHeader.Controls.Add(Me.nudLeftLogoWidth)
        Me.grpHeader.Controls.Add(Me.nudRightLogoWidth)
        Me.grpHeader.Controls.Add(Me.nudRightLeftLogoHeight)
        Me.grpHeader.Controls.Add(Me.nudTopLogoHeight)
        Me.grpHeader.Controls.Add(Me.nudTopBorder)
        Me.grpHeader.Controls.Add(Me.picRightLogo)
        Me.grpHeader.Controls.Add(Me.picLeftLogo)
        Me.grpHeader.Controls.Add(Me.picTopLogo)
        Me.grpHeader.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpHeader.Location = New System.Drawing.Point(9, 6)
        Me.grpHeader.Name = "grpHeader"
        Me.grpHeader.Size = New System.Drawing.Size(470, 195)
        Me.grpHeader.TabIndex = 7
        Me.grpHeader.TabStop = False
        Me.grpHeader.Text = "Header"
        '
        'nudLeftLogoWidth
        '
        Me.nudLeftLogoWidth.Location = New System.Drawing.Point(6, 163)
        Me.nudLeftLogoWidth.Name = "nudLeftLogoWidth"
        Me.nudLeftLogoWidth.Size = New System.Drawing.Size(75, 21)
        Me.nudLeftLogoWidth.TabIndex = 13
        Me.nudLeftLogoWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLeftLogoWidth.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'nudRightLogoWidth
        '
        Me.nudRightLogoWidth.Location = New System.Drawing.Point(331, 163)
        Me.nudRightLogoWidth.Name = "nudRightLogoWidth"
        Me.nudRightLogoWidth.Size = New System.Drawing.Size(72, 21)
        Me.nudRightLogoWidth.TabIndex = 12
        Me.nudRightLogoWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudRightLogoWidth.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'nudRightLeftLogoHeight
        '
        Me.nudRightLeftLogoHeight.Location = New System.Drawing.Point(412, 107)
        Me.nudRightLeftLogoHeight.Name = "nudRightLeftLogoHeight"
        Me.nudRightLeftLogoHeight.Size = New System.Drawing.Size(50, 21)
        Me.nudRightLeftLogoHeight.TabIndex = 10
        Me.nudRightLeftLogoHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudRightLeftLogoHeight.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'nudTopLogoHeight
        '
        Me.nudTopLogoHeight.Location = New System.Drawing.Point(412, 51)
        Me.nudTopLogoHeight.Name = "nudTopLogoHeight"
        Me.nudTopLogoHeight.Size = New System.Drawing.Size(50, 21)
        Me.nudTopLogoHeight.TabIndex = 9
        Me.nudTopLogoHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudTopLogoHeight.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'nudTopBorder
        '
        Me.nudTopBorder.Location = New System.Drawing.Point(6, 20)
        Me.nudTopBorder.Name = "nudTopBorder"
        Me.nudTopBorder.Size = New System.Drawing.Size(456, 21)
        Me.nudTopBorder.TabIndex = 8
        Me.nudTopBorder.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudTopBorder.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'picRightLogo
        '
        Me.picRightLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picRightLogo.ContextMenuStrip = Me.cmsListFormat
        Me.picRightLogo.Location = New System.Drawing.Point(331, 107)
        Me.picRightLogo.Name = "picRightLogo"
        Me.picRightLogo.Size = New System.Drawing.Size(75, 50)
        Me.picRightLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picRightLogo.TabIndex = 7
        Me.picRightLogo.TabStop = False
        '
        'picLeftLogo
        '
        Me.picLeftLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picLeftLogo.ContextMenuStrip = Me.cmsListFormat
        Me.picLeftLogo.Location = New System.Drawing.Point(6, 107)
        Me.picLeftLogo.Name = "picLeftLogo"
        Me.picLeftLogo.Size = New System.Drawing.Size(75, 50)
        Me.picLeftLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLeftLogo.TabIndex = 6
        Me.picLeftLogo.TabStop = False
        '
        'picTopLogo
        '
        Me.picTopLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picTopLogo.ContextMenuStrip = Me.cmsListFormat
        Me.picTopLogo.Location = New System.Drawing.Point(6, 51)
        Me.picTopLogo.Name = "picTopLogo"
        Me.picTopLogo.Size = New System.Drawing.Size(400, 50)
        Me.picTopLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTopLogo.TabIndex = 5
        Me.picTopLogo.TabStop = False
        '
        'tbpConnect
        '
        Me.tbpConnect.BackColor = System.Drawing.Color.White
        Me.tbpConnect.Controls.Add(Me.grbScoreboard)
        Me.tbpConnect.Controls.Add(Me.tlpPortSet)
        Me.tbpConnect.Controls.Add(Me.tlpPortTest)
        Me.tbpConnect.Controls.Add(Me.grpTim2RS232)
        Me.tbpConnect.Controls.Add(Me.grpTimUSB)
        Me.tbpConnect.Controls.Add(Me.grpTim1RS232)
        Me.tbpConnect.Location = New System.Drawing.Point(4, 29)
        Me.tbpConnect.Name = "tbpConnect"
        Me.tbpConnect.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpConnect.Size = New System.Drawing.Size(672, 594)
        Me.tbpConnect.TabIndex = 4
        Me.tbpConnect.Text = "Connection"
        '
        'grbScoreboard
        '
        Me.grbScoreboard.Controls.Add(Me.nudScrollTime)
        Me.grbScoreboard.Controls.Add(Me.Label3)
        Me.grbScoreboard.Controls.Add(Me.lblComSB)
        Me.grbScoreboard.Controls.Add(Me.cboComSB)
        Me.grbScoreboard.Controls.Add(Me.btnTestSB)
        Me.grbScoreboard.Controls.Add(Me.picScroreboardRS232)
        Me.grbScoreboard.Controls.Add(Me.cboDeviceSB)
        Me.grbScoreboard.Controls.Add(Me.Label1)
        Me.grbScoreboard.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grbScoreboard.Location = New System.Drawing.Point(0, 371)
        Me.grbScoreboard.Margin = New System.Windows.Forms.Padding(4)
        Me.grbScoreboard.Name = "grbScoreboard"
        Me.grbScoreboard.Padding = New System.Windows.Forms.Padding(4)
        Me.grbScoreboard.Size = New System.Drawing.Size(315, 155)
        Me.grbScoreboard.TabIndex = 20
        Me.grbScoreboard.TabStop = False
        Me.grbScoreboard.Text = "Scoreboard - RS232"
        '
        'nudScrollTime
        '
        Me.nudScrollTime.Location = New System.Drawing.Point(175, 79)
        Me.nudScrollTime.Name = "nudScrollTime"
        Me.nudScrollTime.Size = New System.Drawing.Size(132, 21)
        Me.nudScrollTime.TabIndex = 18
        Me.nudScrollTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudScrollTime.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(106, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 15)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Scroll-Time"
        '
        'lblComSB
        '
        Me.lblComSB.AutoSize = True
        Me.lblComSB.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblComSB.Location = New System.Drawing.Point(106, 53)
        Me.lblComSB.Name = "lblComSB"
        Me.lblComSB.Size = New System.Drawing.Size(60, 15)
        Me.lblComSB.TabIndex = 13
        Me.lblComSB.Text = "COM-Port"
        '
        'cboComSB
        '
        Me.cboComSB.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboComSB.ForeColor = System.Drawing.Color.Black
        Me.cboComSB.FormattingEnabled = True
        Me.cboComSB.Location = New System.Drawing.Point(175, 50)
        Me.cboComSB.Name = "cboComSB"
        Me.cboComSB.Size = New System.Drawing.Size(132, 23)
        Me.cboComSB.TabIndex = 12
        '
        'btnTestSB
        '
        Me.btnTestSB.BackColor = System.Drawing.SystemColors.Control
        Me.btnTestSB.FlatAppearance.BorderColor = System.Drawing.Color.Navy
        Me.btnTestSB.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnTestSB.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnTestSB.Location = New System.Drawing.Point(10, 118)
        Me.btnTestSB.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTestSB.Name = "btnTestSB"
        Me.btnTestSB.Size = New System.Drawing.Size(300, 30)
        Me.btnTestSB.TabIndex = 6
        Me.btnTestSB.Text = "Test start"
        Me.btnTestSB.UseVisualStyleBackColor = False
        '
        'picScroreboardRS232
        '
        Me.picScroreboardRS232.Image = CType(resources.GetObject("picScroreboardRS232.Image"), System.Drawing.Image)
        Me.picScroreboardRS232.Location = New System.Drawing.Point(10, 20)
        Me.picScroreboardRS232.Margin = New System.Windows.Forms.Padding(4)
        Me.picScroreboardRS232.Name = "picScroreboardRS232"
        Me.picScroreboardRS232.Size = New System.Drawing.Size(90, 90)
        Me.picScroreboardRS232.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picScroreboardRS232.TabIndex = 3
        Me.picScroreboardRS232.TabStop = False
        '
        'cboDeviceSB
        '
        Me.cboDeviceSB.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDeviceSB.ForeColor = System.Drawing.Color.Black
        Me.cboDeviceSB.FormattingEnabled = True
        Me.cboDeviceSB.Location = New System.Drawing.Point(175, 21)
        Me.cboDeviceSB.Name = "cboDeviceSB"
        Me.cboDeviceSB.Size = New System.Drawing.Size(132, 23)
        Me.cboDeviceSB.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(106, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 15)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Device"
        '
        'tlpPortSet
        '
        Me.tlpPortSet.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpPortSet.ColumnCount = 3
        Me.tlpPortSet.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33332!))
        Me.tlpPortSet.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.tlpPortSet.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.tlpPortSet.Controls.Add(Me.lblUSBSetTitel, 2, 1)
        Me.tlpPortSet.Controls.Add(Me.lblPort2SetTitel, 1, 1)
        Me.tlpPortSet.Controls.Add(Me.lblSetTimeTitel, 0, 0)
        Me.tlpPortSet.Controls.Add(Me.lblPort1SetTitel, 0, 1)
        Me.tlpPortSet.Controls.Add(Me.pgdPort1Set, 0, 2)
        Me.tlpPortSet.Controls.Add(Me.pgdPort2Set, 1, 2)
        Me.tlpPortSet.Controls.Add(Me.pgdUSBSet, 2, 2)
        Me.tlpPortSet.Location = New System.Drawing.Point(325, 10)
        Me.tlpPortSet.Name = "tlpPortSet"
        Me.tlpPortSet.RowCount = 3
        Me.tlpPortSet.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlpPortSet.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlpPortSet.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpPortSet.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpPortSet.Size = New System.Drawing.Size(341, 577)
        Me.tlpPortSet.TabIndex = 18
        '
        'lblUSBSetTitel
        '
        Me.lblUSBSetTitel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUSBSetTitel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblUSBSetTitel.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUSBSetTitel.Location = New System.Drawing.Point(229, 27)
        Me.lblUSBSetTitel.Name = "lblUSBSetTitel"
        Me.lblUSBSetTitel.Size = New System.Drawing.Size(109, 23)
        Me.lblUSBSetTitel.TabIndex = 3
        Me.lblUSBSetTitel.Text = "USB"
        Me.lblUSBSetTitel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPort2SetTitel
        '
        Me.lblPort2SetTitel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPort2SetTitel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblPort2SetTitel.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPort2SetTitel.Location = New System.Drawing.Point(116, 27)
        Me.lblPort2SetTitel.Name = "lblPort2SetTitel"
        Me.lblPort2SetTitel.Size = New System.Drawing.Size(107, 23)
        Me.lblPort2SetTitel.TabIndex = 2
        Me.lblPort2SetTitel.Text = "Port 2"
        Me.lblPort2SetTitel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSetTimeTitel
        '
        Me.lblSetTimeTitel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tlpPortSet.SetColumnSpan(Me.lblSetTimeTitel, 3)
        Me.lblSetTimeTitel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSetTimeTitel.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSetTimeTitel.Location = New System.Drawing.Point(3, 0)
        Me.lblSetTimeTitel.Name = "lblSetTimeTitel"
        Me.lblSetTimeTitel.Size = New System.Drawing.Size(335, 25)
        Me.lblSetTimeTitel.TabIndex = 0
        Me.lblSetTimeTitel.Text = "Timing - Settings"
        Me.lblSetTimeTitel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPort1SetTitel
        '
        Me.lblPort1SetTitel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPort1SetTitel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblPort1SetTitel.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPort1SetTitel.Location = New System.Drawing.Point(3, 27)
        Me.lblPort1SetTitel.Name = "lblPort1SetTitel"
        Me.lblPort1SetTitel.Size = New System.Drawing.Size(107, 23)
        Me.lblPort1SetTitel.TabIndex = 1
        Me.lblPort1SetTitel.Text = "Port 1"
        Me.lblPort1SetTitel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pgdPort1Set
        '
        Me.pgdPort1Set.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pgdPort1Set.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pgdPort1Set.LineColor = System.Drawing.SystemColors.ControlDark
        Me.pgdPort1Set.Location = New System.Drawing.Point(3, 53)
        Me.pgdPort1Set.Name = "pgdPort1Set"
        Me.pgdPort1Set.Size = New System.Drawing.Size(107, 521)
        Me.pgdPort1Set.TabIndex = 4
        '
        'pgdPort2Set
        '
        Me.pgdPort2Set.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pgdPort2Set.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pgdPort2Set.LineColor = System.Drawing.SystemColors.ControlDark
        Me.pgdPort2Set.Location = New System.Drawing.Point(116, 53)
        Me.pgdPort2Set.Name = "pgdPort2Set"
        Me.pgdPort2Set.Size = New System.Drawing.Size(107, 521)
        Me.pgdPort2Set.TabIndex = 5
        '
        'pgdUSBSet
        '
        Me.pgdUSBSet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pgdUSBSet.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pgdUSBSet.LineColor = System.Drawing.SystemColors.ControlDark
        Me.pgdUSBSet.Location = New System.Drawing.Point(229, 53)
        Me.pgdUSBSet.Name = "pgdUSBSet"
        Me.pgdUSBSet.Size = New System.Drawing.Size(109, 521)
        Me.pgdUSBSet.TabIndex = 6
        '
        'tlpPortTest
        '
        Me.tlpPortTest.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlpPortTest.ColumnCount = 3
        Me.tlpPortTest.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33332!))
        Me.tlpPortTest.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.tlpPortTest.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.tlpPortTest.Controls.Add(Me.lblUSBTestTitel, 2, 1)
        Me.tlpPortTest.Controls.Add(Me.lblPort2TestTitel, 1, 1)
        Me.tlpPortTest.Controls.Add(Me.txtUSBTest, 2, 2)
        Me.tlpPortTest.Controls.Add(Me.lblTestTmeTitel, 0, 0)
        Me.tlpPortTest.Controls.Add(Me.txtPort2Test, 1, 2)
        Me.tlpPortTest.Controls.Add(Me.txtPort1Test, 0, 2)
        Me.tlpPortTest.Controls.Add(Me.lblPort1TestTitel, 0, 1)
        Me.tlpPortTest.Location = New System.Drawing.Point(325, 10)
        Me.tlpPortTest.Name = "tlpPortTest"
        Me.tlpPortTest.RowCount = 3
        Me.tlpPortTest.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlpPortTest.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.tlpPortTest.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpPortTest.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpPortTest.Size = New System.Drawing.Size(341, 577)
        Me.tlpPortTest.TabIndex = 19
        Me.tlpPortTest.Visible = False
        '
        'lblUSBTestTitel
        '
        Me.lblUSBTestTitel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblUSBTestTitel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblUSBTestTitel.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUSBTestTitel.Location = New System.Drawing.Point(229, 27)
        Me.lblUSBTestTitel.Name = "lblUSBTestTitel"
        Me.lblUSBTestTitel.Size = New System.Drawing.Size(109, 23)
        Me.lblUSBTestTitel.TabIndex = 3
        Me.lblUSBTestTitel.Text = "USB"
        Me.lblUSBTestTitel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPort2TestTitel
        '
        Me.lblPort2TestTitel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPort2TestTitel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblPort2TestTitel.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPort2TestTitel.Location = New System.Drawing.Point(116, 27)
        Me.lblPort2TestTitel.Name = "lblPort2TestTitel"
        Me.lblPort2TestTitel.Size = New System.Drawing.Size(107, 23)
        Me.lblPort2TestTitel.TabIndex = 2
        Me.lblPort2TestTitel.Text = "Port 2"
        Me.lblPort2TestTitel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtUSBTest
        '
        Me.txtUSBTest.BackColor = System.Drawing.Color.Black
        Me.txtUSBTest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtUSBTest.ForeColor = System.Drawing.Color.Cyan
        Me.txtUSBTest.Location = New System.Drawing.Point(229, 53)
        Me.txtUSBTest.Multiline = True
        Me.txtUSBTest.Name = "txtUSBTest"
        Me.txtUSBTest.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtUSBTest.Size = New System.Drawing.Size(109, 521)
        Me.txtUSBTest.TabIndex = 17
        Me.txtUSBTest.Text = "TEST USB"
        Me.txtUSBTest.Visible = False
        '
        'lblTestTmeTitel
        '
        Me.lblTestTmeTitel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tlpPortTest.SetColumnSpan(Me.lblTestTmeTitel, 3)
        Me.lblTestTmeTitel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTestTmeTitel.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTestTmeTitel.Location = New System.Drawing.Point(3, 0)
        Me.lblTestTmeTitel.Name = "lblTestTmeTitel"
        Me.lblTestTmeTitel.Size = New System.Drawing.Size(335, 25)
        Me.lblTestTmeTitel.TabIndex = 0
        Me.lblTestTmeTitel.Text = "Timing - Test"
        Me.lblTestTmeTitel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtPort2Test
        '
        Me.txtPort2Test.BackColor = System.Drawing.Color.Black
        Me.txtPort2Test.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPort2Test.ForeColor = System.Drawing.Color.Cyan
        Me.txtPort2Test.Location = New System.Drawing.Point(116, 53)
        Me.txtPort2Test.Multiline = True
        Me.txtPort2Test.Name = "txtPort2Test"
        Me.txtPort2Test.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPort2Test.Size = New System.Drawing.Size(107, 521)
        Me.txtPort2Test.TabIndex = 15
        Me.txtPort2Test.Text = "TEST Port 2"
        Me.txtPort2Test.Visible = False
        '
        'txtPort1Test
        '
        Me.txtPort1Test.BackColor = System.Drawing.Color.Black
        Me.txtPort1Test.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtPort1Test.ForeColor = System.Drawing.Color.Cyan
        Me.txtPort1Test.Location = New System.Drawing.Point(3, 53)
        Me.txtPort1Test.Multiline = True
        Me.txtPort1Test.Name = "txtPort1Test"
        Me.txtPort1Test.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPort1Test.Size = New System.Drawing.Size(107, 521)
        Me.txtPort1Test.TabIndex = 16
        Me.txtPort1Test.Text = "TEST Port 1"
        Me.txtPort1Test.Visible = False
        '
        'lblPort1TestTitel
        '
        Me.lblPort1TestTitel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPort1TestTitel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblPort1TestTitel.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPort1TestTitel.Location = New System.Drawing.Point(3, 27)
        Me.lblPort1TestTitel.Name = "lblPort1TestTitel"
        Me.lblPort1TestTitel.Size = New System.Drawing.Size(107, 23)
        Me.lblPort1TestTitel.TabIndex = 1
        Me.lblPort1TestTitel.Text = "Port 1"
        Me.lblPort1TestTitel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grpTim2RS232
        '
        Me.grpTim2RS232.Controls.Add(Me.lblDevice2RS232)
        Me.grpTim2RS232.Controls.Add(Me.cboDevice2RS232)
        Me.grpTim2RS232.Controls.Add(Me.lblCom2RS232)
        Me.grpTim2RS232.Controls.Add(Me.cboCom2RS232)
        Me.grpTim2RS232.Controls.Add(Me.btnTest2RS232)
        Me.grpTim2RS232.Controls.Add(Me.pic2RS232)
        Me.grpTim2RS232.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTim2RS232.Location = New System.Drawing.Point(3, 130)
        Me.grpTim2RS232.Margin = New System.Windows.Forms.Padding(4)
        Me.grpTim2RS232.Name = "grpTim2RS232"
        Me.grpTim2RS232.Padding = New System.Windows.Forms.Padding(4)
        Me.grpTim2RS232.Size = New System.Drawing.Size(315, 115)
        Me.grpTim2RS232.TabIndex = 14
        Me.grpTim2RS232.TabStop = False
        Me.grpTim2RS232.Text = "Timing 2 - RS232"
        '
        'lblDevice2RS232
        '
        Me.lblDevice2RS232.AutoSize = True
        Me.lblDevice2RS232.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDevice2RS232.Location = New System.Drawing.Point(106, 26)
        Me.lblDevice2RS232.Name = "lblDevice2RS232"
        Me.lblDevice2RS232.Size = New System.Drawing.Size(44, 15)
        Me.lblDevice2RS232.TabIndex = 11
        Me.lblDevice2RS232.Text = "Device"
        '
        'cboDevice2RS232
        '
        Me.cboDevice2RS232.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDevice2RS232.ForeColor = System.Drawing.Color.Black
        Me.cboDevice2RS232.FormattingEnabled = True
        Me.cboDevice2RS232.Location = New System.Drawing.Point(172, 23)
        Me.cboDevice2RS232.Name = "cboDevice2RS232"
        Me.cboDevice2RS232.Size = New System.Drawing.Size(135, 23)
        Me.cboDevice2RS232.TabIndex = 10
        '
        'lblCom2RS232
        '
        Me.lblCom2RS232.AutoSize = True
        Me.lblCom2RS232.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCom2RS232.Location = New System.Drawing.Point(106, 55)
        Me.lblCom2RS232.Name = "lblCom2RS232"
        Me.lblCom2RS232.Size = New System.Drawing.Size(60, 15)
        Me.lblCom2RS232.TabIndex = 7
        Me.lblCom2RS232.Text = "COM-Port"
        '
        'cboCom2RS232
        '
        Me.cboCom2RS232.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCom2RS232.ForeColor = System.Drawing.Color.Black
        Me.cboCom2RS232.FormattingEnabled = True
        Me.cboCom2RS232.Location = New System.Drawing.Point(172, 52)
        Me.cboCom2RS232.Name = "cboCom2RS232"
        Me.cboCom2RS232.Size = New System.Drawing.Size(135, 23)
        Me.cboCom2RS232.TabIndex = 6
        '
        'btnTest2RS232
        '
        Me.btnTest2RS232.BackColor = System.Drawing.SystemColors.Control
        Me.btnTest2RS232.FlatAppearance.BorderColor = System.Drawing.Color.Navy
        Me.btnTest2RS232.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnTest2RS232.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnTest2RS232.Location = New System.Drawing.Point(108, 80)
        Me.btnTest2RS232.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTest2RS232.Name = "btnTest2RS232"
        Me.btnTest2RS232.Size = New System.Drawing.Size(199, 30)
        Me.btnTest2RS232.TabIndex = 5
        Me.btnTest2RS232.Text = "Test start"
        Me.btnTest2RS232.UseVisualStyleBackColor = False
        '
        'pic2RS232
        '
        Me.pic2RS232.Image = My.Resources.Resources.b_RS232_TDC2
        Me.pic2RS232.Location = New System.Drawing.Point(10, 20)
        Me.pic2RS232.Margin = New System.Windows.Forms.Padding(4)
        Me.pic2RS232.Name = "pic2RS232"
        Me.pic2RS232.Size = New System.Drawing.Size(90, 90)
        Me.pic2RS232.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pic2RS232.TabIndex = 2
        Me.pic2RS232.TabStop = False
        '
        'grpTimUSB
        '
        Me.grpTimUSB.Controls.Add(Me.btnTestUSB)
        Me.grpTimUSB.Controls.Add(Me.picUSB)
        Me.grpTimUSB.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTimUSB.Location = New System.Drawing.Point(3, 248)
        Me.grpTimUSB.Margin = New System.Windows.Forms.Padding(4)
        Me.grpTimUSB.Name = "grpTimUSB"
        Me.grpTimUSB.Padding = New System.Windows.Forms.Padding(4)
        Me.grpTimUSB.Size = New System.Drawing.Size(315, 115)
        Me.grpTimUSB.TabIndex = 9
        Me.grpTimUSB.TabStop = False
        Me.grpTimUSB.Text = "Timing - USB"
        '
        'btnTestUSB
        '
        Me.btnTestUSB.BackColor = System.Drawing.SystemColors.Control
        Me.btnTestUSB.FlatAppearance.BorderColor = System.Drawing.Color.Navy
        Me.btnTestUSB.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnTestUSB.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnTestUSB.Location = New System.Drawing.Point(108, 80)
        Me.btnTestUSB.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTestUSB.Name = "btnTestUSB"
        Me.btnTestUSB.Size = New System.Drawing.Size(199, 30)
        Me.btnTestUSB.TabIndex = 6
        Me.btnTestUSB.Text = "Test"
        Me.btnTestUSB.UseVisualStyleBackColor = False
        '
        'picUSB
        '
        Me.picUSB.Image = My.Resources.Resources.b_USB_Timy
        Me.picUSB.Location = New System.Drawing.Point(10, 20)
        Me.picUSB.Margin = New System.Windows.Forms.Padding(4)
        Me.picUSB.Name = "picUSB"
        Me.picUSB.Size = New System.Drawing.Size(90, 90)
        Me.picUSB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picUSB.TabIndex = 3
        Me.picUSB.TabStop = False
        '
        'grpTim1RS232
        '
        Me.grpTim1RS232.Controls.Add(Me.lblDevice1RS232)
        Me.grpTim1RS232.Controls.Add(Me.cboDevice1RS232)
        Me.grpTim1RS232.Controls.Add(Me.lblCom1RS232)
        Me.grpTim1RS232.Controls.Add(Me.cboCom1RS232)
        Me.grpTim1RS232.Controls.Add(Me.btnTest1RS232)
        Me.grpTim1RS232.Controls.Add(Me.pic1RS232)
        Me.grpTim1RS232.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTim1RS232.Location = New System.Drawing.Point(3, 10)
        Me.grpTim1RS232.Margin = New System.Windows.Forms.Padding(4)
        Me.grpTim1RS232.Name = "grpTim1RS232"
        Me.grpTim1RS232.Padding = New System.Windows.Forms.Padding(4)
        Me.grpTim1RS232.Size = New System.Drawing.Size(315, 115)
        Me.grpTim1RS232.TabIndex = 8
        Me.grpTim1RS232.TabStop = False
        Me.grpTim1RS232.Text = "Timing 1 - RS232"
        '
        'lblDevice1RS232
        '
        Me.lblDevice1RS232.AutoSize = True
        Me.lblDevice1RS232.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDevice1RS232.Location = New System.Drawing.Point(106, 26)
        Me.lblDevice1RS232.Name = "lblDevice1RS232"
        Me.lblDevice1RS232.Size = New System.Drawing.Size(44, 15)
        Me.lblDevice1RS232.TabIndex = 11
        Me.lblDevice1RS232.Text = "Device"
        '
        'cboDevice1RS232
        '
        Me.cboDevice1RS232.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDevice1RS232.ForeColor = System.Drawing.Color.Black
        Me.cboDevice1RS232.FormattingEnabled = True
        Me.cboDevice1RS232.Location = New System.Drawing.Point(172, 23)
        Me.cboDevice1RS232.Name = "cboDevice1RS232"
        Me.cboDevice1RS232.Size = New System.Drawing.Size(135, 23)
        Me.cboDevice1RS232.TabIndex = 10
        '
        'lblCom1RS232
        '
        Me.lblCom1RS232.AutoSize = True
        Me.lblCom1RS232.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCom1RS232.Location = New System.Drawing.Point(106, 55)
        Me.lblCom1RS232.Name = "lblCom1RS232"
        Me.lblCom1RS232.Size = New System.Drawing.Size(60, 15)
        Me.lblCom1RS232.TabIndex = 7
        Me.lblCom1RS232.Text = "COM-Port"
        '
        'cboCom1RS232
        '
        Me.cboCom1RS232.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCom1RS232.ForeColor = System.Drawing.Color.Black
        Me.cboCom1RS232.FormattingEnabled = True
        Me.cboCom1RS232.Location = New System.Drawing.Point(172, 52)
        Me.cboCom1RS232.Name = "cboCom1RS232"
        Me.cboCom1RS232.Size = New System.Drawing.Size(135, 23)
        Me.cboCom1RS232.TabIndex = 6
        '
        'btnTest1RS232
        '
        Me.btnTest1RS232.BackColor = System.Drawing.SystemColors.Control
        Me.btnTest1RS232.FlatAppearance.BorderColor = System.Drawing.Color.Navy
        Me.btnTest1RS232.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnTest1RS232.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnTest1RS232.Location = New System.Drawing.Point(108, 80)
        Me.btnTest1RS232.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTest1RS232.Name = "btnTest1RS232"
        Me.btnTest1RS232.Size = New System.Drawing.Size(199, 30)
        Me.btnTest1RS232.TabIndex = 5
        Me.btnTest1RS232.Text = "Test start"
        Me.btnTest1RS232.UseVisualStyleBackColor = False
        '
        'pic1RS232
        '
        Me.pic1RS232.Image = My.Resources.Resources.b_RS232_TDC1
        Me.pic1RS232.Location = New System.Drawing.Point(10, 20)
        Me.pic1RS232.Margin = New System.Windows.Forms.Padding(4)
        Me.pic1RS232.Name = "pic1RS232"
        Me.pic1RS232.Size = New System.Drawing.Size(90, 90)
        Me.pic1RS232.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pic1RS232.TabIndex = 2
        Me.pic1RS232.TabStop = False
        '
        'tbcProgSet
        '
        Me.tbcProgSet.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcProgSet.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.tbcProgSet.Controls.Add(Me.tbpConnect)
        Me.tbcProgSet.Controls.Add(Me.tbpListFormat)
        Me.tbcProgSet.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbcProgSet.HotTrack = True
        Me.tbcProgSet.ItemSize = New System.Drawing.Size(150, 25)
        Me.tbcProgSet.Location = New System.Drawing.Point(4, 33)
        Me.tbcProgSet.Name = "tbcProgSet"
        Me.tbcProgSet.SelectedIndex = 0
        Me.tbcProgSet.Size = New System.Drawing.Size(680, 627)
        Me.tbcProgSet.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tbcProgSet.TabIndex = 2
        '
        'spSB
        '
        Me.spSB.BaudRate = 2400
        '
        'frmProgSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(684, 661)
        Me.Controls.Add(Me.tbcProgSet)
        Me.Controls.Add(Me.lblTitel)
        Me.Name = "frmProgSet"
        Me.Text = "Program Settings"
        Me.cmsListFormat.ResumeLayout(False)
        Me.tbpListFormat.ResumeLayout(False)
        Me.tbpListFormat.PerformLayout()
        Me.grpFooter.ResumeLayout(False)
        CType(Me.nudBottomBorder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBottomLogoHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBottomLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpHeader.ResumeLayout(False)
        CType(Me.nudLeftLogoWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRightLogoWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRightLeftLogoHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTopLogoHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTopBorder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRightLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLeftLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTopLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpConnect.ResumeLayout(False)
        Me.grbScoreboard.ResumeLayout(False)
        Me.grbScoreboard.PerformLayout()
        CType(Me.nudScrollTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picScroreboardRS232, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlpPortSet.ResumeLayout(False)
        Me.tlpPortTest.ResumeLayout(False)
        Me.tlpPortTest.PerformLayout()
        Me.grpTim2RS232.ResumeLayout(False)
        Me.grpTim2RS232.PerformLayout()
        CType(Me.pic2RS232, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTimUSB.ResumeLayout(False)
        CType(Me.picUSB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTim1RS232.ResumeLayout(False)
        Me.grpTim1RS232.PerformLayout()
        CType(Me.pic1RS232, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbcProgSet.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTitel As System.Windows.Forms.Label
    Friend WithEvents cmsListFormat As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmiLoadPicture As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiDeletePicture As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbpListFormat As System.Windows.Forms.TabPage
    Friend WithEvents lblZebraDesign As System.Windows.Forms.Label
    Friend WithEvents cboZebraDesign As System.Windows.Forms.ComboBox
    Friend WithEvents grpFooter As System.Windows.Forms.GroupBox
    Friend WithEvents nudBottomBorder As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudBottomLogoHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents picBottomLogo As System.Windows.Forms.PictureBox
    Friend WithEvents grpHeader As System.Windows.Forms.GroupBox
    Friend WithEvents nudLeftLogoWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRightLogoWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRightLeftLogoHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTopLogoHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTopBorder As System.Windows.Forms.NumericUpDown
    Friend WithEvents picRightLogo As System.Windows.Forms.PictureBox
    Friend WithEvents picLeftLogo As System.Windows.Forms.PictureBox
    Friend WithEvents picTopLogo As System.Windows.Forms.PictureBox
    Friend WithEvents tbpConnect As System.Windows.Forms.TabPage
    Private WithEvents grpTim2RS232 As System.Windows.Forms.GroupBox
    Private WithEvents lblDevice2RS232 As System.Windows.Forms.Label
    Private WithEvents cboDevice2RS232 As System.Windows.Forms.ComboBox
    Private WithEvents lblCom2RS232 As System.Windows.Forms.Label
    Private WithEvents cboCom2RS232 As System.Windows.Forms.ComboBox
    Private WithEvents btnTest2RS232 As System.Windows.Forms.Button
    Friend WithEvents pic2RS232 As System.Windows.Forms.PictureBox
    Private WithEvents grpTimUSB As System.Windows.Forms.GroupBox
    Private WithEvents btnTestUSB As System.Windows.Forms.Button
    Friend WithEvents picUSB As System.Windows.Forms.PictureBox
    Private WithEvents grpTim1RS232 As System.Windows.Forms.GroupBox
    Private WithEvents lblDevice1RS232 As System.Windows.Forms.Label
    Private WithEvents cboDevice1RS232 As System.Windows.Forms.ComboBox
    Private WithEvents lblCom1RS232 As System.Windows.Forms.Label
    Private WithEvents cboCom1RS232 As System.Windows.Forms.ComboBox
    Private WithEvents btnTest1RS232 As System.Windows.Forms.Button
    Friend WithEvents pic1RS232 As System.Windows.Forms.PictureBox
    Friend WithEvents tbcProgSet As System.Windows.Forms.TabControl
    Friend WithEvents tlpPortSet As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblSetTimeTitel As System.Windows.Forms.Label
    Friend WithEvents lblPort1SetTitel As System.Windows.Forms.Label
    Friend WithEvents lblPort2SetTitel As System.Windows.Forms.Label
    Friend WithEvents lblUSBSetTitel As System.Windows.Forms.Label
    Friend WithEvents tlpPortTest As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lblUSBTestTitel As System.Windows.Forms.Label
    Friend WithEvents lblPort2TestTitel As System.Windows.Forms.Label
    Friend WithEvents lblTestTmeTitel As System.Windows.Forms.Label
    Friend WithEvents lblPort1TestTitel As System.Windows.Forms.Label
    Friend WithEvents txtUSBTest As System.Windows.Forms.TextBox
    Friend WithEvents txtPort2Test As System.Windows.Forms.TextBox
    Friend WithEvents txtPort1Test As System.Windows.Forms.TextBox
    Friend WithEvents pgdPort1Set As System.Windows.Forms.PropertyGrid
    Friend WithEvents pgdPort2Set As System.Windows.Forms.PropertyGrid
    Friend WithEvents pgdUSBSet As System.Windows.Forms.PropertyGrid
    Private WithEvents grbScoreboard As System.Windows.Forms.GroupBox
    Private WithEvents btnTestSB As System.Windows.Forms.Button
    Friend WithEvents picScroreboardRS232 As System.Windows.Forms.PictureBox
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents cboDeviceSB As System.Windows.Forms.ComboBox
    Private WithEvents lblComSB As System.Windows.Forms.Label
    Private WithEvents cboComSB As System.Windows.Forms.ComboBox
    Friend WithEvents spSB As System.IO.Ports.SerialPort
    Private WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudScrollTime As System.Windows.Forms.NumericUpDown
End Class
