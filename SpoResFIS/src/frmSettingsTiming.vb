''' <summary>
''' Puts a fresh clsTimeSettings into the property grid on load and saves My.Settings whenever the
''' form closes.
''' </summary>
Public Class frmSettingsTiming

    Private Sub frmSettingsTiming_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim objSettings As New clsTimeSettings

        pgdSettingsTiming.SelectedObject = objSettings

    End Sub

    Private Sub frmSettingsTiming_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Runs on every close, whatever the close reason.
        Call My.Settings.Save()

    End Sub
End Class
