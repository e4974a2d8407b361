' Stand-in for the ALGE Timy USB driver (a device that cannot be had here).
' Start reads text lines from the file or pipe named by the environment variable TIMY_USB (nothing
' when it is unset) and raises LineReceived for each on the owner form's thread; Stop ends that.
Imports System.IO
Imports System.Threading

Namespace Global.Alge

    Public Class DataReceivedEventArgs
        Inherits EventArgs

        Public ReadOnly Property Data As String

        Public Sub New(ByVal line As String)
            Data = line
        End Sub
    End Class

    Public Class TimyUsb
        Public Event LineReceived(ByVal sender As Object, ByVal e As DataReceivedEventArgs)

        Private ReadOnly owner As Control
        Private reader As Thread
        Private running As Boolean

        Public Sub New()
        End Sub

        Public Sub New(ByVal owner As Control)
            Me.owner = owner
        End Sub

        Public Sub Start()
            Dim source As String = Environment.GetEnvironmentVariable("TIMY_USB")
            If String.IsNullOrEmpty(source) Then Return
            running = True
            reader = New Thread(Sub() ReadLines(source)) With {.IsBackground = True}
            reader.Start()
        End Sub

        Public Sub [Stop]()
            running = False
        End Sub

        Private Sub ReadLines(ByVal source As String)
            Try
                Using sr As New StreamReader(New FileStream(source, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
                    Do While running
                        Dim line As String = sr.ReadLine()
                        If line Is Nothing Then
                            Thread.Sleep(100)
                        ElseIf running Then
                            Dim e As New DataReceivedEventArgs(line)
                            If owner IsNot Nothing Then
                                owner.BeginInvoke(Sub() RaiseEvent LineReceived(Me, e))
                            Else
                                RaiseEvent LineReceived(Me, e)
                            End If
                        End If
                    Loop
                End Using
            Catch ex As Exception
            End Try
        End Sub
    End Class

End Namespace
