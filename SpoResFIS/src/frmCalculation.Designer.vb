<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCalculation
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblTitel = New System.Windows.Forms.Label()
        Me.btnRacePointsCalculation = New System.Windows.Forms.Button()
        Me.txtFValue = New System.Windows.Forms.TextBox()
        Me.lblFValue = New System.Windows.Forms.Label()
        Me.tbcCalculation = New System.Windows.Forms.TabControl()
        Me.tbpRacePoints = New System.Windows.Forms.TabPage()
        Me.lblNoResults1 = New System.Windows.Forms.Label()
        Me.dgvPoints = New System.Windows.Forms.DataGridView()
        Me.tbpPenalty = New System.Windows.Forms.TabPage()
        Me.dgvPenCalc = New System.Windows.Forms.DataGridView()
        Me.lblPenaltyApplied = New System.Windows.Forms.Label()
        Me.txtPenaltyApplied = New System.Windows.Forms.Label()
        Me.lblPenaltyCalculated = New System.Windows.Forms.Label()
        Me.txtPenaltyCalculated = New System.Windows.Forms.Label()
        Me.lblRacePoints = New System.Windows.Forms.Label()
        Me.txtRacePoints = New System.Windows.Forms.Label()
        Me.lblBest5Finish = New System.Windows.Forms.Label()
        Me.txtBest5Finish = New System.Windows.Forms.Label()
        Me.lblBest5Start = New System.Windows.Forms.Label()
        Me.txtBest5Start = New System.Windows.Forms.Label()
        Me.lblPointsMax = New System.Windows.Forms.Label()
        Me.txtPointsMax = New System.Windows.Forms.TextBox()
        Me.lblZValue = New System.Windows.Forms.Label()
        Me.txtZValue = New System.Windows.Forms.TextBox()
        Me.lblAdder = New System.Windows.Forms.Label()
        Me.txtAdder = New System.Windows.Forms.TextBox()
        Me.lblPenaltyMax = New System.Windows.Forms.Label()
        Me.txtPenaltyMax = New System.Windows.Forms.TextBox()
        Me.lblPenaltyMin = New System.Windows.Forms.Label()
        Me.txtPenaltyMin = New System.Windows.Forms.TextBox()
        Me.btnPenaltyCalculation = New System.Windows.Forms.Button()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.tbcCalculation.SuspendLayout()
        Me.tbpRacePoints.SuspendLayout()
        CType(Me.dgvPoints, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpPenalty.SuspendLayout()
        CType(Me.dgvPenCalc, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lblTitel.Size = New System.Drawing.Size(484, 30)
        Me.lblTitel.TabIndex = 1
        Me.lblTitel.Text = "Calculation:"
        Me.lblTitel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnRacePointsCalculation
        '
        Me.btnRacePointsCalculation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRacePointsCalculation.BackColor = System.Drawing.Color.White
        Me.btnRacePointsCalculation.FlatAppearance.BorderColor = System.Drawing.Color.Navy
        Me.btnRacePointsCalculation.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnRacePointsCalculation.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnRacePointsCalculation.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRacePointsCalculation.ForeColor = System.Drawing.Color.Navy
        Me.btnRacePointsCalculation.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRacePointsCalculation.ImageKey = "BibsDraw.png"
        Me.btnRacePointsCalculation.Location = New System.Drawing.Point(9, 35)
        Me.btnRacePointsCalculation.Name = "btnRacePointsCalculation"
        Me.btnRacePointsCalculation.Size = New System.Drawing.Size(461, 34)
        Me.btnRacePointsCalculation.TabIndex = 14
        Me.btnRacePointsCalculation.Text = "Race Point Calculation"
        Me.btnRacePointsCalculation.UseVisualStyleBackColor = True
        '
        'txtFValue
        '
        Me.txtFValue.Location = New System.Drawing.Point(63, 7)
        Me.txtFValue.Name = "txtFValue"
        Me.txtFValue.Size = New System.Drawing.Size(75, 22)
        Me.txtFValue.TabIndex = 17
        Me.txtFValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFValue
        '
        Me.lblFValue.AutoSize = True
        Me.lblFValue.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFValue.Location = New System.Drawing.Point(6, 10)
        Me.lblFValue.Name = "lblFValue"
        Me.lblFValue.Size = New System.Drawing.Size(51, 15)
        Me.lblFValue.TabIndex = 18
        Me.lblFValue.Text = "F-Value:"
        '
        'tbcCalculation
        '
        Me.tbcCalculation.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcCalculation.Appearance = System.Windows.Forms.TabAppearance.Buttons
        Me.tbcCalculation.Controls.Add(Me.tbpRacePoints)
        Me.tbcCalculation.Controls.Add(Me.tbpPenalty)
        Me.tbcCalculation.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbcCalculation.HotTrack = True
        Me.tbcCalculation.ItemSize = New System.Drawing.Size(125, 24)
        Me.tbcCalculation.Location = New System.Drawing.Point(-2, 33)
        Me.tbcCalculation.Name = "tbcCalculation"
        Me.tbcCalculation.SelectedIndex = 0
        Me.tbcCalculation.Size = New System.Drawing.Size(486, 433)
        Me.tbcCalculation.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tbcCalculation.TabIndex = 24
        '
        'tbpRacePoints
        '
        Me.tbpRacePoints.BackColor = System.Drawing.Color.White
        Me.tbpRacePoints.Controls.Add(Me.lblNoResults1)
        Me.tbpRacePoints.Controls.Add(Me.dgvPoints)
        Me.tbpRacePoints.Controls.Add(Me.btnRacePointsCalculation)
        Me.tbpRacePoints.Controls.Add(Me.txtFValue)
        Me.tbpRacePoints.Controls.Add(Me.lblFValue)
        Me.tbpRacePoints.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpRacePoints.Location = New System.Drawing.Point(4, 28)
        Me.tbpRacePoints.Name = "tbpRacePoints"
        Me.tbpRacePoints.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpRacePoints.Size = New System.Drawing.Size(478, 401)
        Me.tbpRacePoints.TabIndex = 0
        Me.tbpRacePoints.Text = "Race Points"
        '
        'lblNoResults1
        '
        Me.lblNoResults1.AutoSize = True
        Me.lblNoResults1.Font = New System.Drawing.Font("Arial", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoResults1.ForeColor = System.Drawing.Color.Gray
        Me.lblNoResults1.Location = New System.Drawing.Point(20, 87)
        Me.lblNoResults1.Name = "lblNoResults1"
        Me.lblNoResults1.Size = New System.Drawing.Size(209, 22)
        Me.lblNoResults1.TabIndex = 20
        Me.lblNoResults1.Text = "No Results for Run n !"
        Me.lblNoResults1.Visible = False
        '
        'dgvPoints
        '
        Me.dgvPoints.AllowUserToAddRows = False
        Me.dgvPoints.AllowUserToDeleteRows = False
        Me.dgvPoints.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPoints.BackgroundColor = System.Drawing.Color.White
        Me.dgvPoints.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPoints.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPoints.GridColor = System.Drawing.Color.White
        Me.dgvPoints.Location = New System.Drawing.Point(9, 75)
        Me.dgvPoints.Name = "dgvPoints"
        Me.dgvPoints.Size = New System.Drawing.Size(463, 320)
        Me.dgvPoints.TabIndex = 19
        '
        'tbpPenalty
        '
        Me.tbpPenalty.BackColor = System.Drawing.Color.White
        Me.tbpPenalty.Controls.Add(Me.dgvPenCalc)
        Me.tbpPenalty.Controls.Add(Me.lblPenaltyApplied)
        Me.tbpPenalty.Controls.Add(Me.txtPenaltyApplied)
        Me.tbpPenalty.Controls.Add(Me.lblPenaltyCalculated)
        Me.tbpPenalty.Controls.Add(Me.txtPenaltyCalculated)
        Me.tbpPenalty.Controls.Add(Me.lblRacePoints)
        Me.tbpPenalty.Controls.Add(Me.txtRacePoints)
        Me.tbpPenalty.Controls.Add(Me.lblBest5Finish)
        Me.tbpPenalty.Controls.Add(Me.txtBest5Finish)
        Me.tbpPenalty.Controls.Add(Me.lblBest5Start)
        Me.tbpPenalty.Controls.Add(Me.txtBest5Start)
        Me.tbpPenalty.Controls.Add(Me.lblPointsMax)
        Me.tbpPenalty.Controls.Add(Me.txtPointsMax)
        Me.tbpPenalty.Controls.Add(Me.lblZValue)
        Me.tbpPenalty.Controls.Add(Me.txtZValue)
        Me.tbpPenalty.Controls.Add(Me.lblAdder)
        Me.tbpPenalty.Controls.Add(Me.txtAdder)
        Me.tbpPenalty.Controls.Add(Me.lblPenaltyMax)
        Me.tbpPenalty.Controls.Add(Me.txtPenaltyMax)
        Me.tbpPenalty.Controls.Add(Me.lblPenaltyMin)
        Me.tbpPenalty.Controls.Add(Me.txtPenaltyMin)
        Me.tbpPenalty.Controls.Add(Me.btnPenaltyCalculation)
        Me.tbpPenalty.Location = New System.Drawing.Point(4, 28)
        Me.tbpPenalty.Name = "tbpPenalty"
        Me.tbpPenalty.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpPenalty.Size = New System.Drawing.Size(478, 401)
        Me.tbpPenalty.TabIndex = 1
        Me.tbpPenalty.Text = "Penalty"
        '
        'dgvPenCalc
        '
        Me.dgvPenCalc.AllowUserToAddRows = False
        Me.dgvPenCalc.AllowUserToDeleteRows = False
        Me.dgvPenCalc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPenCalc.BackgroundColor = System.Drawing.Color.White
        Me.dgvPenCalc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvPenCalc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPenCalc.Location = New System.Drawing.Point(14, 336)
        Me.dgvPenCalc.Name = "dgvPenCalc"
        Me.dgvPenCalc.ReadOnly = True
        Me.dgvPenCalc.Size = New System.Drawing.Size(455, 64)
        Me.dgvPenCalc.TabIndex = 45
        '
        'lblPenaltyApplied
        '
        Me.lblPenaltyApplied.AutoSize = True
        Me.lblPenaltyApplied.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPenaltyApplied.Location = New System.Drawing.Point(10, 293)
        Me.lblPenaltyApplied.Name = "lblPenaltyApplied"
        Me.lblPenaltyApplied.Size = New System.Drawing.Size(350, 19)
        Me.lblPenaltyApplied.TabIndex = 44
        Me.lblPenaltyApplied.Text = "Penalty applied ......................................................."
        '
        'txtPenaltyApplied
        '
        Me.txtPenaltyApplied.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPenaltyApplied.Font = New System.Drawing.Font("Arial Black", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPenaltyApplied.ForeColor = System.Drawing.Color.Maroon
        Me.txtPenaltyApplied.Location = New System.Drawing.Point(370, 281)
        Me.txtPenaltyApplied.Name = "txtPenaltyApplied"
        Me.txtPenaltyApplied.Size = New System.Drawing.Size(100, 40)
        Me.txtPenaltyApplied.TabIndex = 43
        Me.txtPenaltyApplied.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPenaltyCalculated
        '
        Me.lblPenaltyCalculated.AutoSize = True
        Me.lblPenaltyCalculated.Location = New System.Drawing.Point(10, 248)
        Me.lblPenaltyCalculated.Name = "lblPenaltyCalculated"
        Me.lblPenaltyCalculated.Size = New System.Drawing.Size(355, 16)
        Me.lblPenaltyCalculated.TabIndex = 42
        Me.lblPenaltyCalculated.Text = "Penalty calculated .................................. [(A + B - C) : 10]"
        '
        'txtPenaltyCalculated
        '
        Me.txtPenaltyCalculated.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPenaltyCalculated.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPenaltyCalculated.Location = New System.Drawing.Point(370, 241)
        Me.txtPenaltyCalculated.Name = "txtPenaltyCalculated"
        Me.txtPenaltyCalculated.Size = New System.Drawing.Size(100, 30)
        Me.txtPenaltyCalculated.TabIndex = 41
        Me.txtPenaltyCalculated.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRacePoints
        '
        Me.lblRacePoints.AutoSize = True
        Me.lblRacePoints.Location = New System.Drawing.Point(10, 208)
        Me.lblRacePoints.Name = "lblRacePoints"
        Me.lblRacePoints.Size = New System.Drawing.Size(355, 16)
        Me.lblRacePoints.TabIndex = 40
        Me.lblRacePoints.Text = "Race-Points of corresponding competitors .................... [C]"
        '
        'txtRacePoints
        '
        Me.txtRacePoints.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRacePoints.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRacePoints.Location = New System.Drawing.Point(370, 201)
        Me.txtRacePoints.Name = "txtRacePoints"
        Me.txtRacePoints.Size = New System.Drawing.Size(100, 30)
        Me.txtRacePoints.TabIndex = 39
        Me.txtRacePoints.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBest5Finish
        '
        Me.lblBest5Finish.AutoSize = True
        Me.lblBest5Finish.Location = New System.Drawing.Point(10, 168)
        Me.lblBest5Finish.Name = "lblBest5Finish"
        Me.lblBest5Finish.Size = New System.Drawing.Size(355, 16)
        Me.lblBest5Finish.TabIndex = 38
        Me.lblBest5Finish.Text = "FIS-Points of best 5 at finish in top 10 .......................... [A]"
        '
        'txtBest5Finish
        '
        Me.txtBest5Finish.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBest5Finish.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBest5Finish.Location = New System.Drawing.Point(370, 161)
        Me.txtBest5Finish.Name = "txtBest5Finish"
        Me.txtBest5Finish.Size = New System.Drawing.Size(100, 30)
        Me.txtBest5Finish.TabIndex = 37
        Me.txtBest5Finish.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBest5Start
        '
        Me.lblBest5Start.AutoSize = True
        Me.lblBest5Start.Location = New System.Drawing.Point(10, 130)
        Me.lblBest5Start.Name = "lblBest5Start"
        Me.lblBest5Start.Size = New System.Drawing.Size(353, 16)
        Me.lblBest5Start.TabIndex = 36
        Me.lblBest5Start.Text = "FIS-Points of best 5 at start ........................................ [B]"
        '
        'txtBest5Start
        '
        Me.txtBest5Start.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBest5Start.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBest5Start.Location = New System.Drawing.Point(370, 121)
        Me.txtBest5Start.Name = "txtBest5Start"
        Me.txtBest5Start.Size = New System.Drawing.Size(100, 30)
        Me.txtBest5Start.TabIndex = 35
        Me.txtBest5Start.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPointsMax
        '
        Me.lblPointsMax.AutoSize = True
        Me.lblPointsMax.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPointsMax.Location = New System.Drawing.Point(317, 12)
        Me.lblPointsMax.Name = "lblPointsMax"
        Me.lblPointsMax.Size = New System.Drawing.Size(97, 15)
        Me.lblPointsMax.TabIndex = 34
        Me.lblPointsMax.Text = "Maximal Points:"
        '
        'txtPointsMax
        '
        Me.txtPointsMax.Location = New System.Drawing.Point(420, 8)
        Me.txtPointsMax.Name = "txtPointsMax"
        Me.txtPointsMax.Size = New System.Drawing.Size(50, 22)
        Me.txtPointsMax.TabIndex = 33
        Me.txtPointsMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblZValue
        '
        Me.lblZValue.AutoSize = True
        Me.lblZValue.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblZValue.Location = New System.Drawing.Point(186, 38)
        Me.lblZValue.Name = "lblZValue"
        Me.lblZValue.Size = New System.Drawing.Size(52, 15)
        Me.lblZValue.TabIndex = 32
        Me.lblZValue.Text = "Z-Value:"
        '
        'txtZValue
        '
        Me.txtZValue.Location = New System.Drawing.Point(244, 34)
        Me.txtZValue.Name = "txtZValue"
        Me.txtZValue.Size = New System.Drawing.Size(50, 22)
        Me.txtZValue.TabIndex = 31
        Me.txtZValue.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAdder
        '
        Me.lblAdder.AutoSize = True
        Me.lblAdder.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdder.Location = New System.Drawing.Point(186, 12)
        Me.lblAdder.Name = "lblAdder"
        Me.lblAdder.Size = New System.Drawing.Size(44, 15)
        Me.lblAdder.TabIndex = 30
        Me.lblAdder.Text = "Adder:"
        '
        'txtAdder
        '
        Me.txtAdder.Location = New System.Drawing.Point(244, 8)
        Me.txtAdder.Name = "txtAdder"
        Me.txtAdder.Size = New System.Drawing.Size(50, 22)
        Me.txtAdder.TabIndex = 29
        Me.txtAdder.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPenaltyMax
        '
        Me.lblPenaltyMax.AutoSize = True
        Me.lblPenaltyMax.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPenaltyMax.Location = New System.Drawing.Point(6, 38)
        Me.lblPenaltyMax.Name = "lblPenaltyMax"
        Me.lblPenaltyMax.Size = New System.Drawing.Size(103, 15)
        Me.lblPenaltyMax.TabIndex = 28
        Me.lblPenaltyMax.Text = "Maximal Penalty:"
        '
        'txtPenaltyMax
        '
        Me.txtPenaltyMax.Location = New System.Drawing.Point(115, 34)
        Me.txtPenaltyMax.Name = "txtPenaltyMax"
        Me.txtPenaltyMax.Size = New System.Drawing.Size(50, 22)
        Me.txtPenaltyMax.TabIndex = 27
        Me.txtPenaltyMax.Text = "999,00"
        Me.txtPenaltyMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblPenaltyMin
        '
        Me.lblPenaltyMin.AutoSize = True
        Me.lblPenaltyMin.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPenaltyMin.Location = New System.Drawing.Point(6, 12)
        Me.lblPenaltyMin.Name = "lblPenaltyMin"
        Me.lblPenaltyMin.Size = New System.Drawing.Size(99, 15)
        Me.lblPenaltyMin.TabIndex = 26
        Me.lblPenaltyMin.Text = "Minimal Penalty:"
        '
        'txtPenaltyMin
        '
        Me.txtPenaltyMin.Location = New System.Drawing.Point(115, 8)
        Me.txtPenaltyMin.Name = "txtPenaltyMin"
        Me.txtPenaltyMin.Size = New System.Drawing.Size(50, 22)
        Me.txtPenaltyMin.TabIndex = 25
        Me.txtPenaltyMin.Text = "0,00"
        Me.txtPenaltyMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnPenaltyCalculation
        '
        Me.btnPenaltyCalculation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPenaltyCalculation.BackColor = System.Drawing.Color.White
        Me.btnPenaltyCalculation.FlatAppearance.BorderColor = System.Drawing.Color.Navy
        Me.btnPenaltyCalculation.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnPenaltyCalculation.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnPenaltyCalculation.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPenaltyCalculation.ForeColor = System.Drawing.Color.Navy
        Me.btnPenaltyCalculation.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPenaltyCalculation.ImageKey = "BibsDraw.png"
        Me.btnPenaltyCalculation.Location = New System.Drawing.Point(9, 62)
        Me.btnPenaltyCalculation.Name = "btnPenaltyCalculation"
        Me.btnPenaltyCalculation.Size = New System.Drawing.Size(461, 34)
        Me.btnPenaltyCalculation.TabIndex = 24
        Me.btnPenaltyCalculation.Text = "Penalty Calculation"
        Me.btnPenaltyCalculation.UseVisualStyleBackColor = True
        '
        'lblFileName
        '
        Me.lblFileName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFileName.BackColor = System.Drawing.Color.Navy
        Me.lblFileName.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileName.ForeColor = System.Drawing.Color.White
        Me.lblFileName.Location = New System.Drawing.Point(230, 5)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(250, 23)
        Me.lblFileName.TabIndex = 25
        Me.lblFileName.Text = "FileName"
        Me.lblFileName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmCalculation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(484, 464)
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.tbcCalculation)
        Me.Controls.Add(Me.lblTitel)
        Me.Name = "frmCalculation"
        Me.Text = "Calculation"
        Me.tbcCalculation.ResumeLayout(False)
        Me.tbpRacePoints.ResumeLayout(False)
        Me.tbpRacePoints.PerformLayout()
        CType(Me.dgvPoints, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpPenalty.ResumeLayout(False)
        Me.tbpPenalty.PerformLayout()
        CType(Me.dgvPenCalc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTitel As System.Windows.Forms.Label
    Friend WithEvents btnRacePointsCalculation As System.Windows.Forms.Button
    Friend WithEvents txtFValue As System.Windows.Forms.TextBox
    Friend WithEvents lblFValue As System.Windows.Forms.Label
    Friend WithEvents tbcCalculation As System.Windows.Forms.TabControl
    Friend WithEvents tbpRacePoints As System.Windows.Forms.TabPage
    Friend WithEvents tbpPenalty As System.Windows.Forms.TabPage
    Friend WithEvents lblNoResults1 As System.Windows.Forms.Label
    Friend WithEvents dgvPoints As System.Windows.Forms.DataGridView
    Friend WithEvents lblPointsMax As System.Windows.Forms.Label
    Friend WithEvents txtPointsMax As System.Windows.Forms.TextBox
    Friend WithEvents lblZValue As System.Windows.Forms.Label
    Friend WithEvents txtZValue As System.Windows.Forms.TextBox
    Friend WithEvents lblAdder As System.Windows.Forms.Label
    Friend WithEvents txtAdder As System.Windows.Forms.TextBox
    Friend WithEvents lblPenaltyMax As System.Windows.Forms.Label
    Friend WithEvents txtPenaltyMax As System.Windows.Forms.TextBox
    Friend WithEvents lblPenaltyMin As System.Windows.Forms.Label
    Friend WithEvents txtPenaltyMin As System.Windows.Forms.TextBox
    Friend WithEvents btnPenaltyCalculation As System.Windows.Forms.Button
    Friend WithEvents lblPenaltyApplied As System.Windows.Forms.Label
    Friend WithEvents txtPenaltyApplied As System.Windows.Forms.Label
    Friend WithEvents lblPenaltyCalculated As System.Windows.Forms.Label
    Friend WithEvents txtPenaltyCalculated As System.Windows.Forms.Label
    Friend WithEvents lblRacePoints As System.Windows.Forms.Label
    Friend WithEvents txtRacePoints As System.Windows.Forms.Label
    Friend WithEvents lblBest5Finish As System.Windows.Forms.Label
    Friend WithEvents txtBest5Finish As System.Windows.Forms.Label
    Friend WithEvents lblBest5Start As System.Windows.Forms.Label
    Friend WithEvents txtBest5Start As System.Windows.Forms.Label
    Friend WithEvents dgvPenCalc As System.Windows.Forms.DataGridView
    Friend WithEvents lblFileName As System.Windows.Forms.Label
End Class
