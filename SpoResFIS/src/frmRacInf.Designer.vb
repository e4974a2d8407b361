<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRacInf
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRacInf))
        Me.lblTitel = New System.Windows.Forms.Label()
        Me.pnlRacInfo = New System.Windows.Forms.Panel()
        Me.txtSR = New System.Windows.Forms.TextBox()
        Me.txtCTPhone = New System.Windows.Forms.TextBox()
        Me.txtSRNat = New System.Windows.Forms.TextBox()
        Me.grpWeather = New System.Windows.Forms.GroupBox()
        Me.cboSnow = New System.Windows.Forms.ComboBox()
        Me.cboWeather = New System.Windows.Forms.ComboBox()
        Me.txtTempFin = New System.Windows.Forms.TextBox()
        Me.lblTempFin = New System.Windows.Forms.Label()
        Me.txtTempSt = New System.Windows.Forms.TextBox()
        Me.lblTempSt = New System.Windows.Forms.Label()
        Me.txtSnow = New System.Windows.Forms.TextBox()
        Me.lblSnow = New System.Windows.Forms.Label()
        Me.txtWeather = New System.Windows.Forms.TextBox()
        Me.lblWeather = New System.Windows.Forms.Label()
        Me.lblSR = New System.Windows.Forms.Label()
        Me.txtFR = New System.Windows.Forms.TextBox()
        Me.lblCTPhone = New System.Windows.Forms.Label()
        Me.txtFRNat = New System.Windows.Forms.TextBox()
        Me.grpTimDat = New System.Windows.Forms.GroupBox()
        Me.lblData = New System.Windows.Forms.Label()
        Me.txtData = New System.Windows.Forms.TextBox()
        Me.lblTim = New System.Windows.Forms.Label()
        Me.cboTim = New System.Windows.Forms.ComboBox()
        Me.lblFR = New System.Windows.Forms.Label()
        Me.txtCTMail = New System.Windows.Forms.TextBox()
        Me.txtCTNat = New System.Windows.Forms.TextBox()
        Me.grpJury = New System.Windows.Forms.GroupBox()
        Me.txtCR = New System.Windows.Forms.TextBox()
        Me.txtAR = New System.Windows.Forms.TextBox()
        Me.txtRE = New System.Windows.Forms.TextBox()
        Me.txtTD = New System.Windows.Forms.TextBox()
        Me.txtCRNat = New System.Windows.Forms.TextBox()
        Me.txtARNat = New System.Windows.Forms.TextBox()
        Me.txtRENat = New System.Windows.Forms.TextBox()
        Me.txtTDNat = New System.Windows.Forms.TextBox()
        Me.txtTDNr = New System.Windows.Forms.TextBox()
        Me.lblCR = New System.Windows.Forms.Label()
        Me.lblAR = New System.Windows.Forms.Label()
        Me.lblR = New System.Windows.Forms.Label()
        Me.lblTD = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnExtractRun1 = New System.Windows.Forms.Button()
        Me.txtArea = New System.Windows.Forms.TextBox()
        Me.cboDisc = New System.Windows.Forms.ComboBox()
        Me.btnChangeDisc = New System.Windows.Forms.Button()
        Me.lblGender = New System.Windows.Forms.Label()
        Me.rbtM = New System.Windows.Forms.RadioButton()
        Me.rbtL = New System.Windows.Forms.RadioButton()
        Me.txtGen = New System.Windows.Forms.TextBox()
        Me.cboRacCat = New System.Windows.Forms.ComboBox()
        Me.lblRacCat = New System.Windows.Forms.Label()
        Me.txtCodex = New System.Windows.Forms.TextBox()
        Me.lblCodex = New System.Windows.Forms.Label()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.dtpDate = New System.Windows.Forms.DateTimePicker()
        Me.lblArea = New System.Windows.Forms.Label()
        Me.txtPlace = New System.Windows.Forms.TextBox()
        Me.lblPlace = New System.Windows.Forms.Label()
        Me.txtRacName2 = New System.Windows.Forms.TextBox()
        Me.lblRacName = New System.Windows.Forms.Label()
        Me.txtRacName1 = New System.Windows.Forms.TextBox()
        Me.lblDisc = New System.Windows.Forms.Label()
        Me.txtCT = New System.Windows.Forms.TextBox()
        Me.lblCT = New System.Windows.Forms.Label()
        Me.lblCTMail = New System.Windows.Forms.Label()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.btnExtractRun2 = New System.Windows.Forms.Button()
        Me.pnlRacInfo.SuspendLayout()
        Me.grpWeather.SuspendLayout()
        Me.grpTimDat.SuspendLayout()
        Me.grpJury.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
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
        Me.lblTitel.Size = New System.Drawing.Size(687, 30)
        Me.lblTitel.TabIndex = 0
        Me.lblTitel.Text = "Race Informations:"
        Me.lblTitel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlRacInfo
        '
        Me.pnlRacInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlRacInfo.AutoScroll = True
        Me.pnlRacInfo.Controls.Add(Me.txtSR)
        Me.pnlRacInfo.Controls.Add(Me.txtCTPhone)
        Me.pnlRacInfo.Controls.Add(Me.txtSRNat)
        Me.pnlRacInfo.Controls.Add(Me.grpWeather)
        Me.pnlRacInfo.Controls.Add(Me.lblSR)
        Me.pnlRacInfo.Controls.Add(Me.txtFR)
        Me.pnlRacInfo.Controls.Add(Me.lblCTPhone)
        Me.pnlRacInfo.Controls.Add(Me.txtFRNat)
        Me.pnlRacInfo.Controls.Add(Me.grpTimDat)
        Me.pnlRacInfo.Controls.Add(Me.lblFR)
        Me.pnlRacInfo.Controls.Add(Me.txtCTMail)
        Me.pnlRacInfo.Controls.Add(Me.txtCTNat)
        Me.pnlRacInfo.Controls.Add(Me.grpJury)
        Me.pnlRacInfo.Controls.Add(Me.GroupBox1)
        Me.pnlRacInfo.Controls.Add(Me.txtCT)
        Me.pnlRacInfo.Controls.Add(Me.lblCT)
        Me.pnlRacInfo.Controls.Add(Me.lblCTMail)
        Me.pnlRacInfo.Location = New System.Drawing.Point(4, 33)
        Me.pnlRacInfo.Name = "pnlRacInfo"
        Me.pnlRacInfo.Size = New System.Drawing.Size(677, 637)
        Me.pnlRacInfo.TabIndex = 2
        '
        'txtSR
        '
        Me.txtSR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSR.Location = New System.Drawing.Point(603, 382)
        Me.txtSR.Name = "txtSR"
        Me.txtSR.Size = New System.Drawing.Size(40, 20)
        Me.txtSR.TabIndex = 15
        Me.txtSR.Visible = False
        '
        'txtCTPhone
        '
        Me.txtCTPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCTPhone.Location = New System.Drawing.Point(557, 333)
        Me.txtCTPhone.Name = "txtCTPhone"
        Me.txtCTPhone.Size = New System.Drawing.Size(85, 20)
        Me.txtCTPhone.TabIndex = 10
        Me.txtCTPhone.Visible = False
        '
        'txtSRNat
        '
        Me.txtSRNat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSRNat.Location = New System.Drawing.Point(557, 382)
        Me.txtSRNat.Name = "txtSRNat"
        Me.txtSRNat.Size = New System.Drawing.Size(40, 20)
        Me.txtSRNat.TabIndex = 14
        Me.txtSRNat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtSRNat.Visible = False
        '
        'grpWeather
        '
        Me.grpWeather.Controls.Add(Me.cboSnow)
        Me.grpWeather.Controls.Add(Me.cboWeather)
        Me.grpWeather.Controls.Add(Me.txtTempFin)
        Me.grpWeather.Controls.Add(Me.lblTempFin)
        Me.grpWeather.Controls.Add(Me.txtTempSt)
        Me.grpWeather.Controls.Add(Me.lblTempSt)
        Me.grpWeather.Controls.Add(Me.txtSnow)
        Me.grpWeather.Controls.Add(Me.lblSnow)
        Me.grpWeather.Controls.Add(Me.txtWeather)
        Me.grpWeather.Controls.Add(Me.lblWeather)
        Me.grpWeather.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpWeather.Location = New System.Drawing.Point(11, 498)
        Me.grpWeather.Name = "grpWeather"
        Me.grpWeather.Size = New System.Drawing.Size(430, 130)
        Me.grpWeather.TabIndex = 3
        Me.grpWeather.TabStop = False
        Me.grpWeather.Text = "Weather Informations"
        '
        'cboSnow
        '
        Me.cboSnow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSnow.FormattingEnabled = True
        Me.cboSnow.Location = New System.Drawing.Point(113, 45)
        Me.cboSnow.Name = "cboSnow"
        Me.cboSnow.Size = New System.Drawing.Size(224, 21)
        Me.cboSnow.TabIndex = 4
        '
        'cboWeather
        '
        Me.cboWeather.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboWeather.FormattingEnabled = True
        Me.cboWeather.Location = New System.Drawing.Point(113, 19)
        Me.cboWeather.Name = "cboWeather"
        Me.cboWeather.Size = New System.Drawing.Size(224, 21)
        Me.cboWeather.TabIndex = 1
        '
        'txtTempFin
        '
        Me.txtTempFin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTempFin.Location = New System.Drawing.Point(113, 97)
        Me.txtTempFin.Name = "txtTempFin"
        Me.txtTempFin.Size = New System.Drawing.Size(308, 20)
        Me.txtTempFin.TabIndex = 9
        '
        'lblTempFin
        '
        Me.lblTempFin.AutoSize = True
        Me.lblTempFin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempFin.Location = New System.Drawing.Point(8, 100)
        Me.lblTempFin.Name = "lblTempFin"
        Me.lblTempFin.Size = New System.Drawing.Size(80, 13)
        Me.lblTempFin.TabIndex = 8
        Me.lblTempFin.Text = "Snow-Temp. [°]"
        '
        'txtTempSt
        '
        Me.txtTempSt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTempSt.Location = New System.Drawing.Point(113, 71)
        Me.txtTempSt.Name = "txtTempSt"
        Me.txtTempSt.Size = New System.Drawing.Size(308, 20)
        Me.txtTempSt.TabIndex = 7
        '
        'lblTempSt
        '
        Me.lblTempSt.AutoSize = True
        Me.lblTempSt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempSt.Location = New System.Drawing.Point(8, 74)
        Me.lblTempSt.Name = "lblTempSt"
        Me.lblTempSt.Size = New System.Drawing.Size(50, 13)
        Me.lblTempSt.TabIndex = 6
        Me.lblTempSt.Text = "Temp. [°]"
        '
        'txtSnow
        '
        Me.txtSnow.Enabled = False
        Me.txtSnow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSnow.Location = New System.Drawing.Point(343, 45)
        Me.txtSnow.Name = "txtSnow"
        Me.txtSnow.Size = New System.Drawing.Size(78, 20)
        Me.txtSnow.TabIndex = 5
        '
        'lblSnow
        '
        Me.lblSnow.AutoSize = True
        Me.lblSnow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSnow.Location = New System.Drawing.Point(8, 48)
        Me.lblSnow.Name = "lblSnow"
        Me.lblSnow.Size = New System.Drawing.Size(34, 13)
        Me.lblSnow.TabIndex = 3
        Me.lblSnow.Text = "Snow"
        '
        'txtWeather
        '
        Me.txtWeather.Enabled = False
        Me.txtWeather.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWeather.Location = New System.Drawing.Point(343, 19)
        Me.txtWeather.Name = "txtWeather"
        Me.txtWeather.Size = New System.Drawing.Size(78, 20)
        Me.txtWeather.TabIndex = 2
        '
        'lblWeather
        '
        Me.lblWeather.AutoSize = True
        Me.lblWeather.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWeather.Location = New System.Drawing.Point(8, 22)
        Me.lblWeather.Name = "lblWeather"
        Me.lblWeather.Size = New System.Drawing.Size(48, 13)
        Me.lblWeather.TabIndex = 0
        Me.lblWeather.Text = "Weather"
        '
        'lblSR
        '
        Me.lblSR.AutoSize = True
        Me.lblSR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSR.Location = New System.Drawing.Point(452, 385)
        Me.lblSR.Name = "lblSR"
        Me.lblSR.Size = New System.Drawing.Size(70, 13)
        Me.lblSR.TabIndex = 13
        Me.lblSR.Text = "Start Referee"
        Me.lblSR.Visible = False
        '
        'txtFR
        '
        Me.txtFR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFR.Location = New System.Drawing.Point(603, 408)
        Me.txtFR.Name = "txtFR"
        Me.txtFR.Size = New System.Drawing.Size(40, 20)
        Me.txtFR.TabIndex = 18
        Me.txtFR.Visible = False
        '
        'lblCTPhone
        '
        Me.lblCTPhone.AutoSize = True
        Me.lblCTPhone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCTPhone.Location = New System.Drawing.Point(452, 335)
        Me.lblCTPhone.Name = "lblCTPhone"
        Me.lblCTPhone.Size = New System.Drawing.Size(50, 13)
        Me.lblCTPhone.TabIndex = 9
        Me.lblCTPhone.Text = "... Phone"
        Me.lblCTPhone.Visible = False
        '
        'txtFRNat
        '
        Me.txtFRNat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFRNat.Location = New System.Drawing.Point(557, 408)
        Me.txtFRNat.Name = "txtFRNat"
        Me.txtFRNat.Size = New System.Drawing.Size(40, 20)
        Me.txtFRNat.TabIndex = 17
        Me.txtFRNat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtFRNat.Visible = False
        '
        'grpTimDat
        '
        Me.grpTimDat.Controls.Add(Me.lblData)
        Me.grpTimDat.Controls.Add(Me.txtData)
        Me.grpTimDat.Controls.Add(Me.lblTim)
        Me.grpTimDat.Controls.Add(Me.cboTim)
        Me.grpTimDat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTimDat.Location = New System.Drawing.Point(11, 276)
        Me.grpTimDat.Name = "grpTimDat"
        Me.grpTimDat.Size = New System.Drawing.Size(430, 77)
        Me.grpTimDat.TabIndex = 1
        Me.grpTimDat.TabStop = False
        Me.grpTimDat.Text = "Timing / Data"
        '
        'lblData
        '
        Me.lblData.AutoSize = True
        Me.lblData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblData.Location = New System.Drawing.Point(5, 48)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(69, 13)
        Me.lblData.TabIndex = 2
        Me.lblData.Text = "Data Service"
        '
        'txtData
        '
        Me.txtData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtData.Location = New System.Drawing.Point(110, 45)
        Me.txtData.Name = "txtData"
        Me.txtData.Size = New System.Drawing.Size(308, 20)
        Me.txtData.TabIndex = 3
        Me.txtData.Text = "bridaNix"
        '
        'lblTim
        '
        Me.lblTim.AutoSize = True
        Me.lblTim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTim.Location = New System.Drawing.Point(5, 21)
        Me.lblTim.Name = "lblTim"
        Me.lblTim.Size = New System.Drawing.Size(75, 13)
        Me.lblTim.TabIndex = 0
        Me.lblTim.Text = "Timing Device"
        '
        'cboTim
        '
        Me.cboTim.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboTim.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTim.FormattingEnabled = True
        Me.cboTim.Location = New System.Drawing.Point(110, 18)
        Me.cboTim.Name = "cboTim"
        Me.cboTim.Size = New System.Drawing.Size(308, 21)
        Me.cboTim.TabIndex = 1
        '
        'lblFR
        '
        Me.lblFR.AutoSize = True
        Me.lblFR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFR.Location = New System.Drawing.Point(452, 411)
        Me.lblFR.Name = "lblFR"
        Me.lblFR.Size = New System.Drawing.Size(75, 13)
        Me.lblFR.TabIndex = 16
        Me.lblFR.Text = "Finish Referee"
        Me.lblFR.Visible = False
        '
        'txtCTMail
        '
        Me.txtCTMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCTMail.Location = New System.Drawing.Point(557, 307)
        Me.txtCTMail.Name = "txtCTMail"
        Me.txtCTMail.Size = New System.Drawing.Size(85, 20)
        Me.txtCTMail.TabIndex = 8
        Me.txtCTMail.Visible = False
        '
        'txtCTNat
        '
        Me.txtCTNat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCTNat.Location = New System.Drawing.Point(557, 281)
        Me.txtCTNat.Name = "txtCTNat"
        Me.txtCTNat.Size = New System.Drawing.Size(40, 20)
        Me.txtCTNat.TabIndex = 5
        Me.txtCTNat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtCTNat.Visible = False
        '
        'grpJury
        '
        Me.grpJury.Controls.Add(Me.txtCR)
        Me.grpJury.Controls.Add(Me.txtAR)
        Me.grpJury.Controls.Add(Me.txtRE)
        Me.grpJury.Controls.Add(Me.txtTD)
        Me.grpJury.Controls.Add(Me.txtCRNat)
        Me.grpJury.Controls.Add(Me.txtARNat)
        Me.grpJury.Controls.Add(Me.txtRENat)
        Me.grpJury.Controls.Add(Me.txtTDNat)
        Me.grpJury.Controls.Add(Me.txtTDNr)
        Me.grpJury.Controls.Add(Me.lblCR)
        Me.grpJury.Controls.Add(Me.lblAR)
        Me.grpJury.Controls.Add(Me.lblR)
        Me.grpJury.Controls.Add(Me.lblTD)
        Me.grpJury.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpJury.Location = New System.Drawing.Point(11, 359)
        Me.grpJury.Name = "grpJury"
        Me.grpJury.Size = New System.Drawing.Size(430, 133)
        Me.grpJury.TabIndex = 2
        Me.grpJury.TabStop = False
        Me.grpJury.Text = "Jury"
        '
        'txtCR
        '
        Me.txtCR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCR.Location = New System.Drawing.Point(159, 45)
        Me.txtCR.Name = "txtCR"
        Me.txtCR.Size = New System.Drawing.Size(262, 20)
        Me.txtCR.TabIndex = 6
        '
        'txtAR
        '
        Me.txtAR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAR.Location = New System.Drawing.Point(159, 101)
        Me.txtAR.Name = "txtAR"
        Me.txtAR.Size = New System.Drawing.Size(262, 20)
        Me.txtAR.TabIndex = 12
        '
        'txtRE
        '
        Me.txtRE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRE.Location = New System.Drawing.Point(159, 73)
        Me.txtRE.Name = "txtRE"
        Me.txtRE.Size = New System.Drawing.Size(262, 20)
        Me.txtRE.TabIndex = 9
        '
        'txtTD
        '
        Me.txtTD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTD.Location = New System.Drawing.Point(205, 19)
        Me.txtTD.Name = "txtTD"
        Me.txtTD.Size = New System.Drawing.Size(216, 20)
        Me.txtTD.TabIndex = 3
        '
        'txtCRNat
        '
        Me.txtCRNat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCRNat.Location = New System.Drawing.Point(113, 45)
        Me.txtCRNat.Name = "txtCRNat"
        Me.txtCRNat.Size = New System.Drawing.Size(40, 20)
        Me.txtCRNat.TabIndex = 5
        Me.txtCRNat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtARNat
        '
        Me.txtARNat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtARNat.Location = New System.Drawing.Point(113, 101)
        Me.txtARNat.Name = "txtARNat"
        Me.txtARNat.Size = New System.Drawing.Size(40, 20)
        Me.txtARNat.TabIndex = 11
        Me.txtARNat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtRENat
        '
        Me.txtRENat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRENat.Location = New System.Drawing.Point(113, 73)
        Me.txtRENat.Name = "txtRENat"
        Me.txtRENat.Size = New System.Drawing.Size(40, 20)
        Me.txtRENat.TabIndex = 8
        Me.txtRENat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTDNat
        '
        Me.txtTDNat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTDNat.Location = New System.Drawing.Point(113, 19)
        Me.txtTDNat.Name = "txtTDNat"
        Me.txtTDNat.Size = New System.Drawing.Size(40, 20)
        Me.txtTDNat.TabIndex = 1
        Me.txtTDNat.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTDNr
        '
        Me.txtTDNr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTDNr.Location = New System.Drawing.Point(159, 19)
        Me.txtTDNr.Name = "txtTDNr"
        Me.txtTDNr.Size = New System.Drawing.Size(40, 20)
        Me.txtTDNr.TabIndex = 2
        Me.txtTDNr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCR
        '
        Me.lblCR.AutoSize = True
        Me.lblCR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCR.Location = New System.Drawing.Point(8, 48)
        Me.lblCR.Name = "lblCR"
        Me.lblCR.Size = New System.Drawing.Size(72, 13)
        Me.lblCR.TabIndex = 4
        Me.lblCR.Text = "Chief of Race"
        '
        'lblAR
        '
        Me.lblAR.AutoSize = True
        Me.lblAR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAR.Location = New System.Drawing.Point(8, 104)
        Me.lblAR.Name = "lblAR"
        Me.lblAR.Size = New System.Drawing.Size(90, 13)
        Me.lblAR.TabIndex = 10
        Me.lblAR.Text = "Assistent Referee"
        '
        'lblR
        '
        Me.lblR.AutoSize = True
        Me.lblR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblR.Location = New System.Drawing.Point(8, 76)
        Me.lblR.Name = "lblR"
        Me.lblR.Size = New System.Drawing.Size(45, 13)
        Me.lblR.TabIndex = 7
        Me.lblR.Text = "Referee"
        '
        'lblTD
        '
        Me.lblTD.AutoSize = True
        Me.lblTD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTD.Location = New System.Drawing.Point(8, 22)
        Me.lblTD.Name = "lblTD"
        Me.lblTD.Size = New System.Drawing.Size(100, 13)
        Me.lblTD.TabIndex = 0
        Me.lblTD.Text = "Technical Delegate"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.btnExtractRun2)
        Me.GroupBox1.Controls.Add(Me.btnExtractRun1)
        Me.GroupBox1.Controls.Add(Me.txtArea)
        Me.GroupBox1.Controls.Add(Me.cboDisc)
        Me.GroupBox1.Controls.Add(Me.btnChangeDisc)
        Me.GroupBox1.Controls.Add(Me.lblGender)
        Me.GroupBox1.Controls.Add(Me.rbtM)
        Me.GroupBox1.Controls.Add(Me.rbtL)
        Me.GroupBox1.Controls.Add(Me.txtGen)
        Me.GroupBox1.Controls.Add(Me.cboRacCat)
        Me.GroupBox1.Controls.Add(Me.lblRacCat)
        Me.GroupBox1.Controls.Add(Me.txtCodex)
        Me.GroupBox1.Controls.Add(Me.lblCodex)
        Me.GroupBox1.Controls.Add(Me.lblDate)
        Me.GroupBox1.Controls.Add(Me.dtpDate)
        Me.GroupBox1.Controls.Add(Me.lblArea)
        Me.GroupBox1.Controls.Add(Me.txtPlace)
        Me.GroupBox1.Controls.Add(Me.lblPlace)
        Me.GroupBox1.Controls.Add(Me.txtRacName2)
        Me.GroupBox1.Controls.Add(Me.lblRacName)
        Me.GroupBox1.Controls.Add(Me.txtRacName1)
        Me.GroupBox1.Controls.Add(Me.lblDisc)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(430, 263)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "General Informations"
        '
        'btnExtractRun1
        '
        Me.btnExtractRun1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExtractRun1.Location = New System.Drawing.Point(113, 18)
        Me.btnExtractRun1.Name = "btnExtractRun1"
        Me.btnExtractRun1.Size = New System.Drawing.Size(100, 26)
        Me.btnExtractRun1.TabIndex = 2
        Me.btnExtractRun1.Text = "Extract Run 1"
        Me.btnExtractRun1.UseVisualStyleBackColor = True
        '
        'txtArea
        '
        Me.txtArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtArea.Location = New System.Drawing.Point(113, 181)
        Me.txtArea.Name = "txtArea"
        Me.txtArea.Size = New System.Drawing.Size(308, 20)
        Me.txtArea.TabIndex = 15
        '
        'cboDisc
        '
        Me.cboDisc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDisc.Font = New System.Drawing.Font("Arial Black", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboDisc.FormattingEnabled = True
        Me.cboDisc.Items.AddRange(New Object() {"DH", "SG", "AC", "GS", "SL"})
        Me.cboDisc.Location = New System.Drawing.Point(346, 19)
        Me.cboDisc.Name = "cboDisc"
        Me.cboDisc.Size = New System.Drawing.Size(75, 26)
        Me.cboDisc.TabIndex = 2
        '
        'btnChangeDisc
        '
        Me.btnChangeDisc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChangeDisc.Location = New System.Drawing.Point(219, 18)
        Me.btnChangeDisc.Name = "btnChangeDisc"
        Me.btnChangeDisc.Size = New System.Drawing.Size(100, 26)
        Me.btnChangeDisc.TabIndex = 1
        Me.btnChangeDisc.Text = "Change Discipline"
        Me.btnChangeDisc.UseVisualStyleBackColor = True
        '
        'lblGender
        '
        Me.lblGender.AutoSize = True
        Me.lblGender.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGender.Location = New System.Drawing.Point(8, 53)
        Me.lblGender.Name = "lblGender"
        Me.lblGender.Size = New System.Drawing.Size(83, 13)
        Me.lblGender.TabIndex = 3
        Me.lblGender.Text = "Gender of Race"
        '
        'rbtM
        '
        Me.rbtM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbtM.AutoSize = True
        Me.rbtM.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbtM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtM.Location = New System.Drawing.Point(375, 53)
        Me.rbtM.Name = "rbtM"
        Me.rbtM.Size = New System.Drawing.Size(46, 17)
        Me.rbtM.TabIndex = 6
        Me.rbtM.TabStop = True
        Me.rbtM.Text = "Men"
        Me.rbtM.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbtM.UseVisualStyleBackColor = True
        '
        'rbtL
        '
        Me.rbtL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbtL.AutoSize = True
        Me.rbtL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtL.Location = New System.Drawing.Point(291, 53)
        Me.rbtL.Name = "rbtL"
        Me.rbtL.Size = New System.Drawing.Size(62, 17)
        Me.rbtL.TabIndex = 5
        Me.rbtL.TabStop = True
        Me.rbtL.Text = "Women"
        Me.rbtL.UseVisualStyleBackColor = True
        '
        'txtGen
        '
        Me.txtGen.Enabled = False
        Me.txtGen.Location = New System.Drawing.Point(241, 50)
        Me.txtGen.Name = "txtGen"
        Me.txtGen.Size = New System.Drawing.Size(30, 20)
        Me.txtGen.TabIndex = 4
        Me.txtGen.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cboRacCat
        '
        Me.cboRacCat.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboRacCat.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRacCat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboRacCat.FormattingEnabled = True
        Me.cboRacCat.Location = New System.Drawing.Point(113, 76)
        Me.cboRacCat.Name = "cboRacCat"
        Me.cboRacCat.Size = New System.Drawing.Size(308, 21)
        Me.cboRacCat.TabIndex = 8
        '
        'lblRacCat
        '
        Me.lblRacCat.AutoSize = True
        Me.lblRacCat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRacCat.Location = New System.Drawing.Point(8, 79)
        Me.lblRacCat.Name = "lblRacCat"
        Me.lblRacCat.Size = New System.Drawing.Size(78, 13)
        Me.lblRacCat.TabIndex = 7
        Me.lblRacCat.Text = "Race-Category"
        '
        'txtCodex
        '
        Me.txtCodex.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCodex.Location = New System.Drawing.Point(113, 234)
        Me.txtCodex.Name = "txtCodex"
        Me.txtCodex.Size = New System.Drawing.Size(308, 20)
        Me.txtCodex.TabIndex = 19
        '
        'lblCodex
        '
        Me.lblCodex.AutoSize = True
        Me.lblCodex.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodex.Location = New System.Drawing.Point(8, 237)
        Me.lblCodex.Name = "lblCodex"
        Me.lblCodex.Size = New System.Drawing.Size(66, 13)
        Me.lblCodex.TabIndex = 18
        Me.lblCodex.Text = "Race-Codex"
        '
        'lblDate
        '
        Me.lblDate.AutoSize = True
        Me.lblDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(8, 214)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(71, 13)
        Me.lblDate.TabIndex = 16
        Me.lblDate.Text = "Date of Race"
        '
        'dtpDate
        '
        Me.dtpDate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpDate.Location = New System.Drawing.Point(113, 208)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(308, 20)
        Me.dtpDate.TabIndex = 17
        '
        'lblArea
        '
        Me.lblArea.AutoSize = True
        Me.lblArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArea.Location = New System.Drawing.Point(8, 184)
        Me.lblArea.Name = "lblArea"
        Me.lblArea.Size = New System.Drawing.Size(79, 13)
        Me.lblArea.TabIndex = 14
        Me.lblArea.Text = "Nation of Race"
        '
        'txtPlace
        '
        Me.txtPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlace.Location = New System.Drawing.Point(113, 155)
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.Size = New System.Drawing.Size(308, 20)
        Me.txtPlace.TabIndex = 13
        '
        'lblPlace
        '
        Me.lblPlace.AutoSize = True
        Me.lblPlace.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlace.Location = New System.Drawing.Point(8, 158)
        Me.lblPlace.Name = "lblPlace"
        Me.lblPlace.Size = New System.Drawing.Size(75, 13)
        Me.lblPlace.TabIndex = 12
        Me.lblPlace.Text = "Place of Race"
        '
        'txtRacName2
        '
        Me.txtRacName2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRacName2.Location = New System.Drawing.Point(113, 129)
        Me.txtRacName2.Name = "txtRacName2"
        Me.txtRacName2.Size = New System.Drawing.Size(308, 20)
        Me.txtRacName2.TabIndex = 11
        '
        'lblRacName
        '
        Me.lblRacName.AutoSize = True
        Me.lblRacName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRacName.Location = New System.Drawing.Point(8, 106)
        Me.lblRacName.Name = "lblRacName"
        Me.lblRacName.Size = New System.Drawing.Size(76, 13)
        Me.lblRacName.TabIndex = 9
        Me.lblRacName.Text = "Name of Race"
        '
        'txtRacName1
        '
        Me.txtRacName1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRacName1.Location = New System.Drawing.Point(113, 103)
        Me.txtRacName1.Name = "txtRacName1"
        Me.txtRacName1.Size = New System.Drawing.Size(308, 20)
        Me.txtRacName1.TabIndex = 10
        '
        'lblDisc
        '
        Me.lblDisc.AutoSize = True
        Me.lblDisc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDisc.Location = New System.Drawing.Point(8, 25)
        Me.lblDisc.Name = "lblDisc"
        Me.lblDisc.Size = New System.Drawing.Size(62, 13)
        Me.lblDisc.TabIndex = 0
        Me.lblDisc.Text = "Discipline"
        '
        'txtCT
        '
        Me.txtCT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCT.Location = New System.Drawing.Point(606, 281)
        Me.txtCT.Name = "txtCT"
        Me.txtCT.Size = New System.Drawing.Size(36, 20)
        Me.txtCT.TabIndex = 6
        Me.txtCT.Visible = False
        '
        'lblCT
        '
        Me.lblCT.AutoSize = True
        Me.lblCT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCT.Location = New System.Drawing.Point(452, 284)
        Me.lblCT.Name = "lblCT"
        Me.lblCT.Size = New System.Drawing.Size(77, 13)
        Me.lblCT.TabIndex = 4
        Me.lblCT.Text = "Chief of Timing"
        Me.lblCT.Visible = False
        '
        'lblCTMail
        '
        Me.lblCTMail.AutoSize = True
        Me.lblCTMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCTMail.Location = New System.Drawing.Point(452, 309)
        Me.lblCTMail.Name = "lblCTMail"
        Me.lblCTMail.Size = New System.Drawing.Size(38, 13)
        Me.lblCTMail.TabIndex = 7
        Me.lblCTMail.Text = "... Mail"
        Me.lblCTMail.Visible = False
        '
        'lblFileName
        '
        Me.lblFileName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFileName.BackColor = System.Drawing.Color.Navy
        Me.lblFileName.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileName.ForeColor = System.Drawing.Color.White
        Me.lblFileName.Location = New System.Drawing.Point(431, 5)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(250, 23)
        Me.lblFileName.TabIndex = 1
        Me.lblFileName.Text = "FileName"
        Me.lblFileName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnExtractRun2
        '
        Me.btnExtractRun2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExtractRun2.Location = New System.Drawing.Point(113, 46)
        Me.btnExtractRun2.Name = "btnExtractRun2"
        Me.btnExtractRun2.Size = New System.Drawing.Size(100, 26)
        Me.btnExtractRun2.TabIndex = 20
        Me.btnExtractRun2.Text = "Extract Run 2"
        Me.btnExtractRun2.UseVisualStyleBackColor = True
        '
        'frmRacInf
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(684, 672)
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.lblTitel)
        Me.Controls.Add(Me.pnlRacInfo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRacInf"
        Me.Text = "Race Info"
        Me.pnlRacInfo.ResumeLayout(False)
        Me.pnlRacInfo.PerformLayout()
        Me.grpWeather.ResumeLayout(False)
        Me.grpWeather.PerformLayout()
        Me.grpTimDat.ResumeLayout(False)
        Me.grpTimDat.PerformLayout()
        Me.grpJury.ResumeLayout(False)
        Me.grpJury.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTitel As System.Windows.Forms.Label
    Friend WithEvents pnlRacInfo As System.Windows.Forms.Panel
    Friend WithEvents grpWeather As System.Windows.Forms.GroupBox
    Friend WithEvents txtTempFin As System.Windows.Forms.TextBox
    Friend WithEvents lblTempFin As System.Windows.Forms.Label
    Friend WithEvents txtTempSt As System.Windows.Forms.TextBox
    Friend WithEvents lblTempSt As System.Windows.Forms.Label
    Friend WithEvents txtSnow As System.Windows.Forms.TextBox
    Friend WithEvents lblSnow As System.Windows.Forms.Label
    Friend WithEvents txtWeather As System.Windows.Forms.TextBox
    Friend WithEvents lblWeather As System.Windows.Forms.Label
    Friend WithEvents grpTimDat As System.Windows.Forms.GroupBox
    Friend WithEvents lblData As System.Windows.Forms.Label
    Friend WithEvents txtData As System.Windows.Forms.TextBox
    Friend WithEvents lblTim As System.Windows.Forms.Label
    Friend WithEvents cboTim As System.Windows.Forms.ComboBox
    Friend WithEvents lblCTMail As System.Windows.Forms.Label
    Friend WithEvents grpJury As System.Windows.Forms.GroupBox
    Friend WithEvents txtCRNat As System.Windows.Forms.TextBox
    Friend WithEvents txtARNat As System.Windows.Forms.TextBox
    Friend WithEvents txtRENat As System.Windows.Forms.TextBox
    Friend WithEvents txtTDNat As System.Windows.Forms.TextBox
    Friend WithEvents txtTDNr As System.Windows.Forms.TextBox
    Friend WithEvents lblCR As System.Windows.Forms.Label
    Friend WithEvents lblAR As System.Windows.Forms.Label
    Friend WithEvents lblR As System.Windows.Forms.Label
    Friend WithEvents lblTD As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboDisc As System.Windows.Forms.ComboBox
    Friend WithEvents btnChangeDisc As System.Windows.Forms.Button
    Friend WithEvents lblGender As System.Windows.Forms.Label
    Friend WithEvents rbtM As System.Windows.Forms.RadioButton
    Friend WithEvents rbtL As System.Windows.Forms.RadioButton
    Friend WithEvents txtGen As System.Windows.Forms.TextBox
    Friend WithEvents cboRacCat As System.Windows.Forms.ComboBox
    Friend WithEvents lblRacCat As System.Windows.Forms.Label
    Friend WithEvents txtCodex As System.Windows.Forms.TextBox
    Friend WithEvents lblCodex As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblArea As System.Windows.Forms.Label
    Friend WithEvents txtPlace As System.Windows.Forms.TextBox
    Friend WithEvents lblPlace As System.Windows.Forms.Label
    Friend WithEvents txtRacName2 As System.Windows.Forms.TextBox
    Friend WithEvents lblRacName As System.Windows.Forms.Label
    Friend WithEvents txtRacName1 As System.Windows.Forms.TextBox
    Friend WithEvents lblDisc As System.Windows.Forms.Label
    Friend WithEvents txtArea As System.Windows.Forms.TextBox
    Friend WithEvents txtCR As System.Windows.Forms.TextBox
    Friend WithEvents txtAR As System.Windows.Forms.TextBox
    Friend WithEvents txtRE As System.Windows.Forms.TextBox
    Friend WithEvents txtTD As System.Windows.Forms.TextBox
    Friend WithEvents lblCT As System.Windows.Forms.Label
    Friend WithEvents txtCT As System.Windows.Forms.TextBox
    Friend WithEvents txtCTPhone As System.Windows.Forms.TextBox
    Friend WithEvents lblCTPhone As System.Windows.Forms.Label
    Friend WithEvents txtCTMail As System.Windows.Forms.TextBox
    Friend WithEvents txtCTNat As System.Windows.Forms.TextBox
    Friend WithEvents txtSR As System.Windows.Forms.TextBox
    Friend WithEvents txtSRNat As System.Windows.Forms.TextBox
    Friend WithEvents lblSR As System.Windows.Forms.Label
    Friend WithEvents txtFR As System.Windows.Forms.TextBox
    Friend WithEvents txtFRNat As System.Windows.Forms.TextBox
    Friend WithEvents lblFR As System.Windows.Forms.Label
    Friend WithEvents btnExtractRun1 As System.Windows.Forms.Button
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents cboSnow As System.Windows.Forms.ComboBox
    Friend WithEvents cboWeather As System.Windows.Forms.ComboBox
    Friend WithEvents btnExtractRun2 As System.Windows.Forms.Button
End Class
