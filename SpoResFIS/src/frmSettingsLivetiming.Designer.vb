<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettingsLivetiming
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
        Me.pgdSettingsLivetiming = New System.Windows.Forms.PropertyGrid()
        Me.SuspendLayout()
        '
        'pgdSettingsLivetiming
        '
        Me.pgdSettingsLivetiming.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pgdSettingsLivetiming.Location = New System.Drawing.Point(0, 0)
        Me.pgdSettingsLivetiming.Name = "pgdSettingsLivetiming"
        Me.pgdSettingsLivetiming.Size = New System.Drawing.Size(284, 461)
        Me.pgdSettingsLivetiming.TabIndex = 0
        '
        'frmSettingsLivetiming
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 461)
        Me.Controls.Add(Me.pgdSettingsLivetiming)
        Me.Name = "frmSettingsLivetiming"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Livetiming-Settings"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pgdSettingsLivetiming As System.Windows.Forms.PropertyGrid
End Class
