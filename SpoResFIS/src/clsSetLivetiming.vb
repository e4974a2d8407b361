Imports System.Drawing.Design
Imports System.Windows.Forms.Design
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.ComponentModel.Design.Serialization
Imports System.CodeDom

Public Class clsSetLivetiming

    <Category("Connection parameters:"), _
      DisplayName("Host")> _
    Public Property LivetimingHost() As String
        Get
            Return My.Settings.strFisLivetimingHost
        End Get
        Set(ByVal value As String)
            My.Settings.strFisLivetimingHost = value
        End Set
    End Property
    ''' <summary>
    ''' The port is stored and returned as a String, so the grid accepts any text here and nothing
    ''' in this class checks that it is numeric.
    ''' </summary>
    <Category("Connection parameters:"), _
       DisplayName("Port")> _
    Public Property LivetimingPort() As String
        Get
            Return My.Settings.strFisLivetimingPort
        End Get
        Set(ByVal value As String)
            My.Settings.strFisLivetimingPort = value
        End Set
    End Property
    ''' <summary>
    ''' The password goes to and from My.Settings as plain text, with no masking attribute, so the
    ''' grid shows it as typed.
    ''' </summary>
    <Category("Connection parameters:"), _
       DisplayName("Password")> _
    Public Property LivetimingPW() As String
        Get
            Return My.Settings.strFisLivetimingPW
        End Get
        Set(ByVal value As String)
            My.Settings.strFisLivetimingPW = value
        End Set
    End Property
    <Category("Livetiming Settings:"), _
       DisplayName("Competition Codex")> _
    Public Property CompCodes() As String
        Get
            Return My.Settings.strCompCodex
        End Get
        Set(ByVal value As String)
            My.Settings.strCompCodex = value
        End Set
    End Property
        ''' <summary>
        ''' The DisplayName "1.Line" is what the grid shows in place of the property name
        ''' Livetiming1Line.
        ''' </summary>
        <Category("Livetiming Settings:"), _
           DisplayName("1.Line")> _
        Public Property Livetiming1Line() As String
            Get
                Return My.Settings.strFisLivetiming1Line
            End Get
            Set(ByVal value As String)
                My.Settings.strFisLivetiming1Line = value
            End Set
        End Property
End Class
