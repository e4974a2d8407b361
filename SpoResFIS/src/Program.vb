Imports System.Threading

''' <summary>
''' Starts the UI with a handler that shows unhandled exceptions from the form's message loop in an
''' error box instead of ending the process, runs frmMain until it closes, then saves the settings.
''' WriteLog appends time-stamped lines to a log file under the program folder and swallows every
''' failure.
''' </summary>
Module Program

    Public Sub Main()
        ' Registered before Application.Run so that exceptions from the very first message loop
        ' already reach the handler.
        AddHandler Application.ThreadException, New _
        ThreadExceptionEventHandler(AddressOf GeneralErrorHandler)
        Application.Run(frmMain)
        ' With a custom Sub Main the application framework does not save the settings at the end.
        My.Settings.Save()
    End Sub

    Public Sub WriteLog(ByVal line As String)
        Try
            Dim strPath As String = Application.StartupPath & "\TimingLog"
            If IO.Directory.Exists(strPath) = False Then IO.Directory.CreateDirectory(strPath)
            Dim writer As IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strPath & "\Log.txt", True)
            ' Time of day with tenths of a second and no date, e.g. 14:05:09.3, then a tab before
            ' the text.
            writer.WriteLine(DateTime.Now.ToString("HH:mm:ss.f") & vbTab & line)

            writer.Close()
            writer.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub GeneralErrorHandler(ByVal sender As Object, ByVal e As  _
    ThreadExceptionEventArgs)
        Dim ErMsg As String
        ErMsg = "Unexpected Error:" + vbNewLine + _
        e.Exception.Message.ToString() + _
        vbNewLine + vbNewLine + "Source: " + _
        e.Exception.StackTrace.ToString()
        MessageBox.Show(ErMsg, "SpoResFIS-Error", MessageBoxButtons.OK, _
          MessageBoxIcon.Error)
    End Sub

End Module
