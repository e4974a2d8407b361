Imports System.ComponentModel
Imports System.Net.Sockets

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBIBs
    Inherits System.Windows.Forms.Form

    ' #################################################################################################################################
    '   Funktionen siehe Teil II und weitere
    '   Dieser Teil: Deklarationen 
    ' #################################################################################################################################

    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form release its handle even if disposing the designer
        ' components throws.
        Try
            ' Components are released only on an explicit Dispose call, not from the finalizer,
            ' and only if the designer created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtMessage As TextBox
    Friend WithEvents btnSendMessage As Button
    Friend WithEvents btnHighlightDrawGroups As Button
    Friend WithEvents ckbECFinale As CheckBox
    Friend WithEvents btnSendDrawAvailable As Button
    Friend WithEvents pgbBIBs As ProgressBar
    Friend WithEvents ckbActiveTable As CheckBox
    Friend WithEvents btnSendScheduled As Button

    ' Variablendeklaration BindingSources 
    Dim objBS As BindingSource

    ' Variablendeklaration Command und DataAdapter 
    Dim objDABib As System.Data.OleDb.OleDbDataAdapter

    ' Deklaration Dataset
    Dim ds As New DataSet

    ' Deklaration Array für Startnummern
    Dim iBIBs() As Integer
    ''' <summary>
    ''' Both arrays stay Nothing until they are assigned, so code reading them must not assume they
    ''' exist.
    ''' </summary>
    Dim iBIBsMissing() As Integer

    ' Variablen für FIS-Verbindung
    Dim tcpFIS As TcpClient

    ' Variable für Marking CommandID in XML-Dateien
    Dim sXmlFile As String
    ''' <summary>
    ''' Read from the application settings once, when the form is created; later changes to the
    ''' setting are not seen by this form unless the field is assigned again.
    ''' </summary>
    Dim iFisSequence As Integer = My.Settings.intFisSequence

    Dim sCData As String
    Dim n As Integer = 0
    Dim m As Integer = 1

    ''' <summary>
    ''' Nothing until a stream is assigned.
    ''' </summary>
    Dim fisStream As NetworkStream
    ''' <summary>
    ''' The list exists from construction on and starts empty, so it is never Nothing.
    ''' </summary>
    Dim fisPackets As New List(Of FisPacket)

End Class
