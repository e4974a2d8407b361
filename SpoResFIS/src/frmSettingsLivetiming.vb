''' <summary>
''' Puts a fresh clsSetLivetiming into the property grid on load and saves My.Settings whenever the
''' form closes.
''' </summary>
Public Class frmSettingsLivetiming

    Private Sub frmSettingsLivetiming_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim objSettings As New clsSetLivetiming

        pgdSettingsLivetiming.SelectedObject = objSettings

    End Sub

    Private Sub frmSettingsLivetiming_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Runs on every close, whatever the close reason.
        Call My.Settings.Save()

    End Sub
End Class
