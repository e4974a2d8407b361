Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports Alge
Imports System.Net.Sockets

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTiming
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components container
        ' throws.
        Try
            ' The components container is released only on an explicit Dispose call and only if
            ' the designer created it, since it stays Nothing otherwise.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents mnuSBScroll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuSBErase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents mnuInfoSystem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConnectionOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConnectionClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuShowIP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInfoSystemsConnected As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuInfoSystemsInitialize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents spcCurrent As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvCurrent As System.Windows.Forms.DataGridView
    Friend WithEvents btnFisConnOpen As System.Windows.Forms.Button
    Friend WithEvents btnRunInitial As System.Windows.Forms.Button
    Friend WithEvents btnRunClear As System.Windows.Forms.Button
    Friend WithEvents btnSendWeather As System.Windows.Forms.Button
    Friend WithEvents lsbFisMessages As System.Windows.Forms.ListBox
    Friend WithEvents txtFisMessage As System.Windows.Forms.TextBox
    Friend WithEvents btnSendFisMessage As System.Windows.Forms.Button
    Friend WithEvents btnLivelinkOpen As System.Windows.Forms.Button
    Friend WithEvents btnSendResult As System.Windows.Forms.Button
    Friend WithEvents btnLivetimingSettings As System.Windows.Forms.Button
    Friend WithEvents btnSendDnf As System.Windows.Forms.Button
    Friend WithEvents btnSendDsq As System.Windows.Forms.Button
    Friend WithEvents btnSendDns As System.Windows.Forms.Button
    Friend WithEvents lblFisPackets As System.Windows.Forms.ListBox
    Friend WithEvents mnuInfoSystemsSendStartlist As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInfoSystemsSendTimes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInfoSystemSendCurrent As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' mnuInfoSystemSendCurrentBIB is a text box hosted in the menu, not a clickable item, so its
    ''' Text holds typed input.
    ''' </summary>
    Friend WithEvents mnuInfoSystemSendCurrentBIB As System.Windows.Forms.ToolStripTextBox

    Private dtStatus As DataTable
    Private dtFinCompFilter As DataTable
    Private dtScoreboared As DataTable
    ''' <summary>
    ''' rwStatus is Public, so code outside the form can read or replace the row array.
    ''' </summary>
    Public rwStatus() As DataRow

    Private timyUsb As New TimyUsb
    ''' <summary>
    ''' Both serial ports are built with default settings and closed, so the port name and line
    ''' settings must be set before Open.
    ''' </summary>
    Private spPort1 As New System.IO.Ports.SerialPort
    Private spPort2 As New System.IO.Ports.SerialPort

    ''' <summary>
    ''' connRAC starts with no connection string, which must be assigned before Open.
    ''' </summary>
    Private connRAC As New OleDb.OleDbConnection
    ''' <summary>
    ''' cb and da stay Nothing until assigned, and a command builder can only generate update
    ''' commands from an adapter whose select command is set.
    ''' </summary>
    Private cb As OleDbCommandBuilder
    Private da As OleDbDataAdapter
    Private ds As New DataSet
    Private dvFin As New DataView

    ''' <summary>
    ''' Field initializers run before the constructor body, so this and the other My.Settings values
    ''' are read before InitializeComponent, and later setting changes are not seen unless read
    ''' again.
    ''' </summary>
    Private iRuns As Integer = My.Settings.intRun
    Private sLog1 As String
    Private sLog2 As String

    Private sT1C0 As String = My.Settings.strT1C0
    Private sT1C1 As String = My.Settings.strT1C1
    Private sT1C2 As String = My.Settings.strT1C2
    Public sT1C3 As String = My.Settings.strT1C3
    Public sT1C4 As String = My.Settings.strT1C4

    Private iCountSB As Integer = 2

    ''' <summary>
    ''' InfoSystemServer is not created here, so its events are handled only after an instance is
    ''' assigned.
    ''' </summary>
    Private WithEvents InfoSystemServer As valdaLio ' eigener tcp server für LED-Board

    Private bSrvOn As Boolean

    ''' <summary>
    ''' tcpFIS and fisStream stay Nothing until a connection is made, so code using them must check
    ''' first.
    ''' </summary>
    Private tcpFIS As TcpClient
    Private sXmlFile As String

    ''' <summary>
    ''' iFisSequence starts from the stored setting rather than from zero, while iInfoSequence
    ''' starts at 1.
    ''' </summary>
    Private iFisSequence As Integer = My.Settings.intFisSequence
    ''' <summary>
    ''' The four Double fields start at 0 for every new form.
    ''' </summary>
    Private dFstTime As Double = 0
    Private dFstInt1 As Double = 0
    Private dFstInt2 As Double = 0
    Private dFstInt3 As Double = 0
    Private sLogFile As String

    Private iInfoSequence As Integer = 1
    Private Const ReadBufferSize1 As Integer = 16
    ''' <summary>
    ''' VB array bounds are inclusive, so an upper bound of ReadBufferSize1 - 1 gives 16 bytes,
    ''' indices 0 to 15.
    ''' </summary>
    Private ReadBuffer1(ReadBufferSize1 - 1) As Byte
    Private sReadBuffer1 As String

    Private Const ReadBufferSize2 As Integer = 16
    Private ReadBuffer2(ReadBufferSize2 - 1) As Byte
    Private sReadBuffer2 As String

    Private fisStream As NetworkStream
    ''' <summary>
    ''' fisPackets starts as an empty list rather than Nothing, so adding to it needs no setup.
    ''' </summary>
    Private fisPackets As New List(Of FisPacket)

    ''' <summary>
    ''' InitializeComponent creates the designer controls, so no control field can be used before
    ''' this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
