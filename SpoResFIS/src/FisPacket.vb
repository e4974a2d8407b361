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

    ''' <summary>
    ''' Takes the first whole reply off the text read so far, or gives Nothing until one is whole. TCP
    ''' can split a reply over two reads, or bring two replies in one. Text before a reply is dropped.
    ''' </summary>
    Public Shared Function TakeReply(ByRef sRecvd As String) As XDocument
        If sRecvd.IndexOf("<") > 0 Then sRecvd = sRecvd.Substring(sRecvd.IndexOf("<"))
        Dim iEnd As Integer = sRecvd.IndexOf(">")
        While iEnd >= 0
            Try
                Dim doc As XDocument = XDocument.Parse(sRecvd.Substring(0, iEnd + 1))
                sRecvd = sRecvd.Substring(iEnd + 1).TrimStart()
                Return doc
            Catch ex As Xml.XmlException
                iEnd = sRecvd.IndexOf(">", iEnd + 1)
            End Try
        End While
        Return Nothing
    End Function
End Class
