<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgOffNew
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
        Me.btnOK = New System.Windows.Forms.Button()
        Me.dgvOff = New System.Windows.Forms.DataGridView()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblFstName = New System.Windows.Forms.Label()
        Me.txtFstName = New System.Windows.Forms.TextBox()
        Me.txtLstName = New System.Windows.Forms.TextBox()
        Me.lblLstName = New System.Windows.Forms.Label()
        Me.lblGender = New System.Windows.Forms.Label()
        Me.cboGender = New System.Windows.Forms.ComboBox()
        Me.cboNat = New System.Windows.Forms.ComboBox()
        Me.lblNat = New System.Windows.Forms.Label()
        Me.txtTDNr = New System.Windows.Forms.TextBox()
        Me.lblTDNr = New System.Windows.Forms.Label()
        Me.txtOffIdent = New System.Windows.Forms.TextBox()
        Me.lblOffType = New System.Windows.Forms.Label()
        Me.txtOffSM = New System.Windows.Forms.TextBox()
        CType(Me.dgvOff, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(98, 196)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 25)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "Ok"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'dgvOff
        '
        Me.dgvOff.AllowUserToDeleteRows = False
        Me.dgvOff.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvOff.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvOff.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOff.Location = New System.Drawing.Point(15, 83)
        Me.dgvOff.Name = "dgvOff"
        Me.dgvOff.RowHeadersVisible = False
        Me.dgvOff.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvOff.Size = New System.Drawing.Size(34, 10)
        Me.dgvOff.TabIndex = 3
        Me.dgvOff.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(10, 196)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 25)
        Me.btnCancel.TabIndex = 7
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'lblFstName
        '
        Me.lblFstName.AutoSize = True
        Me.lblFstName.Location = New System.Drawing.Point(10, 93)
        Me.lblFstName.Name = "lblFstName"
        Me.lblFstName.Size = New System.Drawing.Size(55, 13)
        Me.lblFstName.TabIndex = 5
        Me.lblFstName.Text = "Firstname:"
        '
        'txtFstName
        '
        Me.txtFstName.Location = New System.Drawing.Point(73, 90)
        Me.txtFstName.Name = "txtFstName"
        Me.txtFstName.Size = New System.Drawing.Size(100, 20)
        Me.txtFstName.TabIndex = 3
        Me.txtFstName.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLstName
        '
        Me.txtLstName.Location = New System.Drawing.Point(73, 64)
        Me.txtLstName.Name = "txtLstName"
        Me.txtLstName.Size = New System.Drawing.Size(100, 20)
        Me.txtLstName.TabIndex = 2
        Me.txtLstName.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblLstName
        '
        Me.lblLstName.AutoSize = True
        Me.lblLstName.Location = New System.Drawing.Point(10, 67)
        Me.lblLstName.Name = "lblLstName"
        Me.lblLstName.Size = New System.Drawing.Size(56, 13)
        Me.lblLstName.TabIndex = 7
        Me.lblLstName.Text = "Lastname:"
        '
        'lblGender
        '
        Me.lblGender.AutoSize = True
        Me.lblGender.Location = New System.Drawing.Point(12, 119)
        Me.lblGender.Name = "lblGender"
        Me.lblGender.Size = New System.Drawing.Size(45, 13)
        Me.lblGender.TabIndex = 9
        Me.lblGender.Text = "Gender:"
        '
        'cboGender
        '
        Me.cboGender.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboGender.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboGender.FormattingEnabled = True
        Me.cboGender.Location = New System.Drawing.Point(73, 116)
        Me.cboGender.Name = "cboGender"
        Me.cboGender.Size = New System.Drawing.Size(100, 21)
        Me.cboGender.TabIndex = 4
        '
        'cboNat
        '
        Me.cboNat.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboNat.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboNat.FormattingEnabled = True
        Me.cboNat.Location = New System.Drawing.Point(73, 143)
        Me.cboNat.Name = "cboNat"
        Me.cboNat.Size = New System.Drawing.Size(100, 21)
        Me.cboNat.TabIndex = 5
        '
        'lblNat
        '
        Me.lblNat.AutoSize = True
        Me.lblNat.Location = New System.Drawing.Point(12, 146)
        Me.lblNat.Name = "lblNat"
        Me.lblNat.Size = New System.Drawing.Size(41, 13)
        Me.lblNat.TabIndex = 11
        Me.lblNat.Text = "Nation:"
        '
        'txtTDNr
        '
        Me.txtTDNr.Location = New System.Drawing.Point(73, 170)
        Me.txtTDNr.Name = "txtTDNr"
        Me.txtTDNr.Size = New System.Drawing.Size(100, 20)
        Me.txtTDNr.TabIndex = 6
        Me.txtTDNr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTDNr
        '
        Me.lblTDNr.AutoSize = True
        Me.lblTDNr.Location = New System.Drawing.Point(11, 173)
        Me.lblTDNr.Name = "lblTDNr"
        Me.lblTDNr.Size = New System.Drawing.Size(42, 13)
        Me.lblTDNr.TabIndex = 13
        Me.lblTDNr.Text = "TD-Nr.:"
        '
        'txtOffIdent
        '
        Me.txtOffIdent.Enabled = False
        Me.txtOffIdent.Location = New System.Drawing.Point(16, 38)
        Me.txtOffIdent.Name = "txtOffIdent"
        Me.txtOffIdent.Size = New System.Drawing.Size(157, 20)
        Me.txtOffIdent.TabIndex = 1
        Me.txtOffIdent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblOffType
        '
        Me.lblOffType.AutoSize = True
        Me.lblOffType.Location = New System.Drawing.Point(10, 15)
        Me.lblOffType.Name = "lblOffType"
        Me.lblOffType.Size = New System.Drawing.Size(81, 13)
        Me.lblOffType.TabIndex = 15
        Me.lblOffType.Text = "Type of Official:"
        '
        'txtOffSM
        '
        Me.txtOffSM.Enabled = False
        Me.txtOffSM.Location = New System.Drawing.Point(99, 12)
        Me.txtOffSM.Name = "txtOffSM"
        Me.txtOffSM.Size = New System.Drawing.Size(74, 20)
        Me.txtOffSM.TabIndex = 0
        Me.txtOffSM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dlgOffNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(184, 233)
        Me.Controls.Add(Me.txtOffSM)
        Me.Controls.Add(Me.txtOffIdent)
        Me.Controls.Add(Me.lblOffType)
        Me.Controls.Add(Me.txtTDNr)
        Me.Controls.Add(Me.lblTDNr)
        Me.Controls.Add(Me.cboNat)
        Me.Controls.Add(Me.lblNat)
        Me.Controls.Add(Me.cboGender)
        Me.Controls.Add(Me.lblGender)
        Me.Controls.Add(Me.txtLstName)
        Me.Controls.Add(Me.lblLstName)
        Me.Controls.Add(Me.txtFstName)
        Me.Controls.Add(Me.lblFstName)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.dgvOff)
        Me.Controls.Add(Me.btnOK)
        Me.Name = "dlgOffNew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "New Official"
        CType(Me.dgvOff, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents dgvOff As System.Windows.Forms.DataGridView
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblFstName As System.Windows.Forms.Label
    Friend WithEvents txtFstName As System.Windows.Forms.TextBox
    Friend WithEvents txtLstName As System.Windows.Forms.TextBox
    Friend WithEvents lblLstName As System.Windows.Forms.Label
    Friend WithEvents lblGender As System.Windows.Forms.Label
    Friend WithEvents cboGender As System.Windows.Forms.ComboBox
    Friend WithEvents cboNat As System.Windows.Forms.ComboBox
    Friend WithEvents lblNat As System.Windows.Forms.Label
    Friend WithEvents txtTDNr As System.Windows.Forms.TextBox
    Friend WithEvents lblTDNr As System.Windows.Forms.Label
    Friend WithEvents txtOffIdent As System.Windows.Forms.TextBox
    Friend WithEvents lblOffType As System.Windows.Forms.Label
    Friend WithEvents txtOffSM As System.Windows.Forms.TextBox
End Class
