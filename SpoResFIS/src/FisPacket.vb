Public Class FisPacket
    Public SequenceNumber As Integer
    Public XmlText As String
    Public Acknowledged As Boolean

    ''' <summary>
    ''' Gives "12", or "12 - OK" once acknowledged.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim ret As String
        ret = SequenceNumber.ToString
        If Acknowledged Then
            ret = ret + " - OK"
        End If
        Return ret
    End Function
End Class
