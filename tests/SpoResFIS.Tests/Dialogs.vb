''' <summary>
''' Answers the next dialog the program opens, as a user would: a timer on the test's thread finds
''' the dialog window, types a file name where one is asked for, and presses the named button.
''' </summary>
Friend Module Dialogs

    Friend Function AnswerDialog(ByVal button As String, Optional ByVal fileName As String = Nothing) As Timer
        Dim timer As New Timer With {.Interval = 100}
        Dim shown As Diagnostics.Stopwatch = Nothing
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms
                    If f.GetType().Namespace = "SpoResFIS" Then Continue For
                    Dim target = AllControls(f).OfType(Of Button).FirstOrDefault(Function(b) b.Text = button)
                    If target Is Nothing Then Continue For
                    ' Mono's file dialog makes thumbnails of the folder's pictures on a thread that waits for
                    ' the dialog's thread; a dialog closed before they are made hangs. A user's choice takes longer.
                    If shown Is Nothing Then shown = Diagnostics.Stopwatch.StartNew()
                    If AllControls(f).OfType(Of ComboBox).Any() AndAlso shown.ElapsedMilliseconds < 1000 Then Return
                    timer.Stop()
                    If fileName IsNot Nothing Then AllControls(f).Where(Function(c) c.GetType() Is GetType(ComboBox)).Last().Text = fileName
                    target.PerformClick()
                    Return
                Next
            End Sub
        timer.Start()
        Return timer
    End Function

    ''' <summary>A control that the form's designer declares Private, by its name.</summary>
    Friend Function Control(Of T)(ByVal form As Form, ByVal name As String) As T
        Return Field(Of T)(form, "_" & name)
    End Function

    Private Const Hidden As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    ''' <summary>A non-public field of the object, by its name.</summary>
    Friend Function Field(Of T)(ByVal target As Object, ByVal name As String) As T
        Return CType(target.GetType().GetField(name, Hidden).GetValue(target), T)
    End Function

    ''' <summary>Calls a non-public method, for example the OnLeave that a user's action raises.</summary>
    Friend Function CallHidden(ByVal declaring As Type, ByVal target As Object, ByVal name As String, ParamArray args As Object()) As Object
        Return declaring.GetMethod(name, Hidden).Invoke(target, args)
    End Function

    Private Iterator Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        For Each c As Control In parent.Controls
            Yield c
            For Each d In AllControls(c)
                Yield d
            Next
        Next
    End Function

End Module
