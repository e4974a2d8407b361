<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExport))
        Me.lblTitel = New System.Windows.Forms.Label()
        Me.pgbExport = New System.Windows.Forms.ProgressBar()
        Me.btnExportFisXml = New System.Windows.Forms.Button()
        Me.ilstExport = New System.Windows.Forms.ImageList(Me.components)
        Me.btnExportDispStud = New System.Windows.Forms.Button()
        Me.btnExportTR = New System.Windows.Forms.Button()
        Me.btnExportTimeNet = New System.Windows.Forms.Button()
        Me.chkTraining = New System.Windows.Forms.CheckBox()
        Me.nudTrainingNr = New System.Windows.Forms.NumericUpDown()
        Me.btnExportFisXmlOLD = New System.Windows.Forms.Button()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.btnExportAll = New System.Windows.Forms.Button()
        Me.btnExportSpoResINFO = New System.Windows.Forms.Button()
        CType(Me.nudTrainingNr, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lblTitel.Size = New System.Drawing.Size(537, 30)
        Me.lblTitel.TabIndex = 0
        Me.lblTitel.Text = "Export:"
        Me.lblTitel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pgbExport
        '
        Me.pgbExport.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pgbExport.ForeColor = System.Drawing.Color.Navy
        Me.pgbExport.Location = New System.Drawing.Point(9, 535)
        Me.pgbExport.Margin = New System.Windows.Forms.Padding(2)
        Me.pgbExport.Name = "pgbExport"
        Me.pgbExport.Size = New System.Drawing.Size(516, 16)
        Me.pgbExport.TabIndex = 15
        Me.pgbExport.Visible = False
        '
        'btnExportFisXml
        '
        Me.btnExportFisXml.BackColor = System.Drawing.Color.White
        Me.btnExportFisXml.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnExportFisXml.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExportFisXml.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportFisXml.ForeColor = System.Drawing.Color.Navy
        Me.btnExportFisXml.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExportFisXml.ImageKey = "FIS.png"
        Me.btnExportFisXml.ImageList = Me.ilstExport
        Me.btnExportFisXml.Location = New System.Drawing.Point(9, 145)
        Me.btnExportFisXml.Name = "btnExportFisXml"
        Me.btnExportFisXml.Size = New System.Drawing.Size(375, 50)
        Me.btnExportFisXml.TabIndex = 3
        Me.btnExportFisXml.Text = "Create Result-File (*.xml)"
        Me.btnExportFisXml.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExportFisXml.UseVisualStyleBackColor = False
        '
        'ilstExport
        '
        Me.ilstExport.ImageStream = CType(resources.GetObject("ilstExport.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilstExport.TransparentColor = System.Drawing.Color.Transparent
        Me.ilstExport.Images.SetKeyName(0, "FIS.png")
        Me.ilstExport.Images.SetKeyName(1, "SpoResINFO_Main.ico")
        '
        'btnExportDispStud
        '
        Me.btnExportDispStud.BackColor = System.Drawing.Color.White
        Me.btnExportDispStud.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnExportDispStud.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExportDispStud.FlatAppearance.BorderColor = System.Drawing.Color.Navy
        Me.btnExportDispStud.FlatAppearance.BorderSize = 2
        Me.btnExportDispStud.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportDispStud.ForeColor = System.Drawing.Color.Navy
        Me.btnExportDispStud.Location = New System.Drawing.Point(9, 33)
        Me.btnExportDispStud.Name = "btnExportDispStud"
        Me.btnExportDispStud.Size = New System.Drawing.Size(375, 50)
        Me.btnExportDispStud.TabIndex = 1
        Me.btnExportDispStud.Text = "Create DisplayStudio-Startlist (*.csv)"
        Me.btnExportDispStud.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExportDispStud.UseVisualStyleBackColor = False
        '
        'btnExportTR
        '
        Me.btnExportTR.BackColor = System.Drawing.Color.White
        Me.btnExportTR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnExportTR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExportTR.FlatAppearance.BorderColor = System.Drawing.Color.Navy
        Me.btnExportTR.FlatAppearance.BorderSize = 2
        Me.btnExportTR.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportTR.ForeColor = System.Drawing.Color.Navy
        Me.btnExportTR.Location = New System.Drawing.Point(9, 341)
        Me.btnExportTR.Name = "btnExportTR"
        Me.btnExportTR.Size = New System.Drawing.Size(375, 50)
        Me.btnExportTR.TabIndex = 4
        Me.btnExportTR.Text = "Create Timing-Report (*.xml)"
        Me.btnExportTR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExportTR.UseVisualStyleBackColor = False
        Me.btnExportTR.Visible = False
        '
        'btnExportTimeNet
        '
        Me.btnExportTimeNet.BackColor = System.Drawing.Color.White
        Me.btnExportTimeNet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnExportTimeNet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExportTimeNet.FlatAppearance.BorderColor = System.Drawing.Color.Navy
        Me.btnExportTimeNet.FlatAppearance.BorderSize = 2
        Me.btnExportTimeNet.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportTimeNet.ForeColor = System.Drawing.Color.Navy
        Me.btnExportTimeNet.Location = New System.Drawing.Point(9, 89)
        Me.btnExportTimeNet.Name = "btnExportTimeNet"
        Me.btnExportTimeNet.Size = New System.Drawing.Size(375, 50)
        Me.btnExportTimeNet.TabIndex = 2
        Me.btnExportTimeNet.Text = "Create Time.NET-Startlist (*.csv)"
        Me.btnExportTimeNet.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExportTimeNet.UseVisualStyleBackColor = False
        '
        'chkTraining
        '
        Me.chkTraining.AutoSize = True
        Me.chkTraining.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTraining.Location = New System.Drawing.Point(9, 201)
        Me.chkTraining.Name = "chkTraining"
        Me.chkTraining.Size = New System.Drawing.Size(141, 22)
        Me.chkTraining.TabIndex = 16
        Me.chkTraining.Text = "Export as training"
        Me.chkTraining.UseVisualStyleBackColor = True
        '
        'nudTrainingNr
        '
        Me.nudTrainingNr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nudTrainingNr.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudTrainingNr.Location = New System.Drawing.Point(277, 200)
        Me.nudTrainingNr.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudTrainingNr.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTrainingNr.Name = "nudTrainingNr"
        Me.nudTrainingNr.Size = New System.Drawing.Size(107, 24)
        Me.nudTrainingNr.TabIndex = 17
        Me.nudTrainingNr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudTrainingNr.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudTrainingNr.Visible = False
        '
        'btnExportFisXmlOLD
        '
        Me.btnExportFisXmlOLD.BackColor = System.Drawing.Color.White
        Me.btnExportFisXmlOLD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnExportFisXmlOLD.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExportFisXmlOLD.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportFisXmlOLD.ForeColor = System.Drawing.Color.Navy
        Me.btnExportFisXmlOLD.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExportFisXmlOLD.ImageKey = "FIS.png"
        Me.btnExportFisXmlOLD.ImageList = Me.ilstExport
        Me.btnExportFisXmlOLD.Location = New System.Drawing.Point(9, 397)
        Me.btnExportFisXmlOLD.Name = "btnExportFisXmlOLD"
        Me.btnExportFisXmlOLD.Size = New System.Drawing.Size(375, 50)
        Me.btnExportFisXmlOLD.TabIndex = 18
        Me.btnExportFisXmlOLD.Text = "Create Result-File - Old Version (*.xml)"
        Me.btnExportFisXmlOLD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExportFisXmlOLD.UseVisualStyleBackColor = False
        Me.btnExportFisXmlOLD.Visible = False
        '
        'lblFileName
        '
        Me.lblFileName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFileName.BackColor = System.Drawing.Color.Navy
        Me.lblFileName.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileName.ForeColor = System.Drawing.Color.White
        Me.lblFileName.Location = New System.Drawing.Point(275, 5)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(250, 23)
        Me.lblFileName.TabIndex = 26
        Me.lblFileName.Text = "FileName"
        Me.lblFileName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnExportAll
        '
        Me.btnExportAll.BackColor = System.Drawing.Color.White
        Me.btnExportAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnExportAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExportAll.FlatAppearance.BorderColor = System.Drawing.Color.Navy
        Me.btnExportAll.FlatAppearance.BorderSize = 2
        Me.btnExportAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportAll.ForeColor = System.Drawing.Color.Navy
        Me.btnExportAll.Location = New System.Drawing.Point(9, 229)
        Me.btnExportAll.Name = "btnExportAll"
        Me.btnExportAll.Size = New System.Drawing.Size(375, 50)
        Me.btnExportAll.TabIndex = 27
        Me.btnExportAll.Text = "Export all data's (*.csv)"
        Me.btnExportAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExportAll.UseVisualStyleBackColor = False
        '
        'btnExportSpoResINFO
        '
        Me.btnExportSpoResINFO.BackColor = System.Drawing.Color.White
        Me.btnExportSpoResINFO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnExportSpoResINFO.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnExportSpoResINFO.FlatAppearance.BorderColor = System.Drawing.Color.Navy
        Me.btnExportSpoResINFO.FlatAppearance.BorderSize = 2
        Me.btnExportSpoResINFO.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportSpoResINFO.ForeColor = System.Drawing.Color.Navy
        Me.btnExportSpoResINFO.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExportSpoResINFO.ImageKey = "SpoResINFO_Main.ico"
        Me.btnExportSpoResINFO.ImageList = Me.ilstExport
        Me.btnExportSpoResINFO.Location = New System.Drawing.Point(9, 285)
        Me.btnExportSpoResINFO.Name = "btnExportSpoResINFO"
        Me.btnExportSpoResINFO.Size = New System.Drawing.Size(375, 50)
        Me.btnExportSpoResINFO.TabIndex = 28
        Me.btnExportSpoResINFO.Text = "Create SpoResINFO - File (*.csv)"
        Me.btnExportSpoResINFO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExportSpoResINFO.UseVisualStyleBackColor = False
        '
        'frmExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(534, 561)
        Me.Controls.Add(Me.btnExportSpoResINFO)
        Me.Controls.Add(Me.btnExportAll)
        Me.Controls.Add(Me.lblFileName)
        Me.Controls.Add(Me.btnExportFisXmlOLD)
        Me.Controls.Add(Me.nudTrainingNr)
        Me.Controls.Add(Me.chkTraining)
        Me.Controls.Add(Me.btnExportTimeNet)
        Me.Controls.Add(Me.btnExportTR)
        Me.Controls.Add(Me.btnExportDispStud)
        Me.Controls.Add(Me.btnExportFisXml)
        Me.Controls.Add(Me.pgbExport)
        Me.Controls.Add(Me.lblTitel)
        Me.Name = "frmExport"
        Me.Text = "frmExport"
        CType(Me.nudTrainingNr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblTitel As Label
    Friend WithEvents pgbExport As ProgressBar
    Friend WithEvents btnExportFisXml As Button
    Friend WithEvents btnExportDispStud As Button
    Friend WithEvents ilstExport As ImageList
    Friend WithEvents btnExportTR As Button
    Friend WithEvents btnExportTimeNet As Button
    Friend WithEvents chkTraining As CheckBox
    Friend WithEvents nudTrainingNr As NumericUpDown
    Friend WithEvents btnExportFisXmlOLD As Button
    Friend WithEvents lblFileName As Label
    Friend WithEvents btnExportAll As Button
    Friend WithEvents btnExportSpoResINFO As Button
End Class
