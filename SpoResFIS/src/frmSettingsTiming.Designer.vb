<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettingsTiming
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
        Me.pgdSettingsTiming = New System.Windows.Forms.PropertyGrid()
        Me.SuspendLayout()
        '
        'pgdSettingsTiming
        '
        Me.pgdSettingsTiming.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pgdSettingsTiming.Location = New System.Drawing.Point(0, 0)
        Me.pgdSettingsTiming.Name = "pgdSettingsTiming"
        Me.pgdSettingsTiming.PropertySort = System.Windows.Forms.PropertySort.Categorized
        Me.pgdSettingsTiming.Size = New System.Drawing.Size(284, 461)
        Me.pgdSettingsTiming.TabIndex = 0
        '
        'frmSettingsTiming
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 461)
        Me.Controls.Add(Me.pgdSettingsTiming)
        Me.Name = "frmSettingsTiming"
        Me.Text = "Timing Settings"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pgdSettingsTiming As System.Windows.Forms.PropertyGrid
End Class
