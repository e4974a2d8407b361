' Hosts the race program's main window. It shows one embedded child screen at a time, which the
' menu buttons swap through ShowWindow, and a clock that updates every tenth of a second. At load
' it restores a race from SpoRes.accdb in the startup folder by copying each row of tabSysPara
' into My.Settings. SaveSysPara writes the same keys back, so both methods must stay in step with
' that table. Two labels open or close the serial ports on double-click, using parameters from
' My.Settings, and menu items start and stop a valdaLio server whose events are passed to the UI
' thread before they change the status display.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Net.Sockets
Imports System.IO

Public Class frmMain

    ''' <summary>
    ''' Groups a network stream with a writer and a reader over it, plus a text describing the
    ''' client.
    ''' </summary>
    Private Structure Connection
        Public stream As NetworkStream
        Public streamW As StreamWriter
        Public streamR As StreamReader
        Public ClientInfo As String
    End Structure

    'Options for the 'frmMain.ShowWindow' - Methode
    Enum enumWindows
        ''' <summary>
        ''' Each member maps to one child form in ShowWindow; the buttons open Calculation and
        ''' Export only after the license check passes.
        ''' </summary>
        Start
        ProgSet
        Competitors
        BIBs
        Runs
        RacInf
        Timing
        Calculation
        EntryList
        StartList
        ResultList
        Export
    End Enum

    ''' <summary>
    ''' Each Connection-Open click assigns a new instance here; WithEvents moves the ServerOn,
    ''' ClientsChanged and ClientInfoReceived handlers to whatever instance the field holds.
    ''' </summary>
    Private WithEvents server As valdaLio
    ''' <summary>
    ''' Only the ServerOn event sets this; the IP and client-list menu items read it before they
    ''' query server.
    ''' </summary>
    Private bSrvOn As Boolean
    ''' <summary>
    ''' Starts as a plain placeholder form, so ShowWindow has something to close before it creates
    ''' the first real screen.
    ''' </summary>
    Private frmChild As Form = New Form
    Private i As Integer
    ''' <summary>
    ''' Shows the start screen first. Only if SpoRes.accdb exists in the startup folder does it
    ''' enable the main panel and restore settings. LoadSysPara assigns blnRaceSaved from its stored
    ''' row, so the False set just before that call is replaced by the value kept in the file. A key
    ''' row missing from the file makes LoadSysPara throw here during load.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.ShowWindow(enumWindows.Start)

        'Is there a race-file => open and load values
        If File.Exists(Application.StartupPath & "\SpoRes.accdb") Then

            'Activate Main-Menu
            Me.pnlMain.Enabled = True

            'The race is not saved now
            My.Settings.blnRaceSaved = False

            'Load sysparameters
            Me.LoadSysPara()

            'Show status info
            Call clsGeneral.MainStatusInfo("Race restored")
        End If

        'Start timer
        Me.timMain.Interval = 100
        ' The 100 ms interval matches the tenths digit that timMain_Tick displays.
        Me.timMain.Start()

    End Sub
    Private Sub timMain_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timMain.Tick
        ' The custom format keeps the tenths digit and drops the rest, so 14:05:07.38 shows as
        ' 14.05.07.3.
        Me.lblTime.Text = Format(Now, "HH.mm.ss.f")
    End Sub
    ''' <summary>
    ''' This handler and the navigation handlers below only choose a screen; ShowWindow closes the
    ''' current one before it creates the new one.
    ''' </summary>
    Private Sub btnMainMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMainMenu.Click
        Call ShowWindow(enumWindows.Start)
    End Sub
    Private Sub btnPrgSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrgSet.Click
        Call ShowWindow(enumWindows.ProgSet)
    End Sub
    Private Sub btnRacInf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRacInf.Click
        Call ShowWindow(enumWindows.RacInf)
    End Sub
    Private Sub btnRuns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRuns.Click
        Call ShowWindow(enumWindows.Runs)
    End Sub
    Private Sub btnComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnComp.Click
        Call ShowWindow(enumWindows.Competitors)
    End Sub
    Private Sub btnBIBs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBIBs.Click
        Call ShowWindow(enumWindows.BIBs)
    End Sub
    Private Sub btnTiming_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTiming.Click
        Call ShowWindow(enumWindows.Timing)
    End Sub
    Private Sub btnCalculation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculation.Click
        ' CheckLicense receives the holder and code stored in My.Settings. Only a True result
        ' opens the calculation screen; otherwise a demo notice appears and the current screen
        ' stays.
        If clsGeneral.CheckLicense(My.Settings.strLicenseHolder, My.Settings.strLicenseCode) = True Then
            Call ShowWindow(enumWindows.Calculation)
        Else
            'Show message: Demo-Version
            MessageBox.Show("This is a DEMO-Version!" & ControlChars.CrLf & ControlChars.CrLf &
                            "Point-Calculation and Penalty-Calculation is only possible in full version.",
                            Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    Private Sub btnEntryList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEntryList.Click
        Call ShowWindow(enumWindows.EntryList)
    End Sub
    Private Sub btnStartList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartList.Click
        Call ShowWindow(enumWindows.StartList)
    End Sub
    Private Sub btnResultList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResultList.Click
        Call ShowWindow(enumWindows.ResultList)
    End Sub
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        ' Same license gate as the calculation button, guarding the export screen.
        If clsGeneral.CheckLicense(My.Settings.strLicenseHolder, My.Settings.strLicenseCode) = True Then
            Call ShowWindow(enumWindows.Export)
        Else
            'Show message: Demo-Version
            MessageBox.Show("This is a DEMO-Version!" & ControlChars.CrLf & ControlChars.CrLf &
                            "Exports are only possible in full version.",
                            Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    ''' <summary>
    ''' Reads the whole key/value table tabSysPara and copies each value into the matching
    ''' My.Settings property. Column 1 of each row is txtSysParaValue, converted implicitly to the
    ''' setting's type. Every listed SysParaID must exist, because res(0) on an empty match throws
    ''' IndexOutOfRangeException. The stored value must also convert to the target type, for example
    ''' True for a Boolean setting.
    ''' </summary>
    Public Sub LoadSysPara()

        Dim DBConn As OleDbConnection = New OleDbConnection()
        DBConn = clsDB.getConn(Application.StartupPath & "\SpoRes.accdb")
        ' SysParaID is selected together with the value so that the command builder has the key
        ' column it needs to generate an UPDATE.
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT SysParaID, txtSysParaValue FROM tabSysPara", DBConn)
        Dim da As OleDbDataAdapter = New OleDbDataAdapter(cmd)
        Dim ds As DataSet = New DataSet

        ' Fill opens and closes the connection itself if it is closed, and loads every row into a
        ' table named tabSysPara.
        da.Fill(ds, "tabSysPara")

        Dim dt As DataTable = ds.Tables("tabSysPara")
        ' Filters on the key column; CurrentRows excludes deleted rows, and only the first match
        ' is used, so one current row per key is expected.
        Dim res() As DataRow = dt.Select("SysParaID = 'blnPreRun2'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.blnPreRun2 = res(0).Item(1)
        res = dt.Select("SysParaID = 'blnPreRun3'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.blnPreRun3 = res(0).Item(1)
        res = dt.Select("SysParaID = 'blnRaceSaved'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.blnRaceSaved = res(0).Item(1)
        res = dt.Select("SysParaID = 'blnRun2'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.blnRun2 = res(0).Item(1)
        res = dt.Select("SysParaID = 'blnRun3'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.blnRun3 = res(0).Item(1)
        res = dt.Select("SysParaID = 'blnZebraDesign'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.blnZebraDesign = res(0).Item(1)
        ' Setting names do not always equal the key: blnPenaltyCalculated feeds blnPenCalc, and
        ' intFValue below feeds dblFValue. SaveSysPara uses the same pairs.
        res = dt.Select("SysParaID = 'blnPenaltyCalculated'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.blnPenCalc = res(0).Item(1)
        res = dt.Select("SysParaID = 'datDate'", Nothing, DataViewRowState.CurrentRows)
        ' datDate is converted implicitly to the setting's date type, so its stored text must
        ' parse as a date in the current culture.
        My.Settings.datDate = res(0).Item(1)
        res = dt.Select("SysParaID = 'dblPenAppl'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.dblPenAppl = res(0).Item(1)
        res = dt.Select("SysParaID = 'intBottomBorder'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.intBottomBorder = res(0).Item(1)
        res = dt.Select("SysParaID = 'intBottomLogoHeight'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.intBottomLogoHeight = res(0).Item(1)
        res = dt.Select("SysParaID = 'intFisSequence'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.intFisSequence = res(0).Item(1)
        res = dt.Select("SysParaID = 'intFValue'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.dblFValue = res(0).Item(1)
        res = dt.Select("SysParaID = 'intIntermediate'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.intIntermediate = res(0).Item(1)
        res = dt.Select("SysParaID = 'intLeftLogoWidth'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.intLeftLogoWidth = res(0).Item(1)
        res = dt.Select("SysParaID = 'intRightLeftLogoHeight'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.intRightLeftLogoHeight = res(0).Item(1)
        res = dt.Select("SysParaID = 'intRightLogoWidth'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.intRightLogoWidth = res(0).Item(1)
        res = dt.Select("SysParaID = 'intRun'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.intRun = res(0).Item(1)
        res = dt.Select("SysParaID = 'intTopBorder'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.intTopBorder = res(0).Item(1)
        res = dt.Select("SysParaID = 'intTopLogoHeight'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.intTopLogoHeight = res(0).Item(1)
        res = dt.Select("SysParaID = 'lngFileID'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.lngFileID = res(0).Item(1)
        res = dt.Select("SysParaID = 'strBottomLogo'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.strBottomLogo = res(0).Item(1)
        res = dt.Select("SysParaID = 'strDataPath'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.strDataPath = res(0).Item(1)
        res = dt.Select("SysParaID = 'strDisc'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.strDisc = res(0).Item(1)
        res = dt.Select("SysParaID = 'strFileName'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.strFileName = res(0).Item(1)
        res = dt.Select("SysParaID = 'strRaceFile'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.strRaceFile = res(0).Item(1)
        res = dt.Select("SysParaID = 'strGender'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.strGender = res(0).Item(1)
        res = dt.Select("SysParaID = 'strImpPath'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.strImpPath = res(0).Item(1)
        res = dt.Select("SysParaID = 'strLeftLogo'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.strLeftLogo = res(0).Item(1)
        res = dt.Select("SysParaID = 'strRaceName1'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.strRaceName1 = res(0).Item(1)
        res = dt.Select("SysParaID = 'strPlace'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.strPlace = res(0).Item(1)
        res = dt.Select("SysParaID = 'strPtsVers'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.strPtsVers = res(0).Item(1)
        res = dt.Select("SysParaID = 'strRightLogo'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.strRightLogo = res(0).Item(1)
        res = dt.Select("SysParaID = 'strTopLogo'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.strTopLogo = res(0).Item(1)
        res = dt.Select("SysParaID = 'strVersion'", Nothing, DataViewRowState.CurrentRows)
        My.Settings.strVersion = res(0).Item(1)

        ' Update only sends rows whose state is Modified. The lines above read values without
        ' assigning to any row, so the table is left as stored.
        da.UpdateCommand = New OleDbCommandBuilder(da).GetUpdateCommand
        da.Update(ds, "tabSysPara")
        ds.AcceptChanges()
        DBConn.Close()

    End Sub
    ''' <summary>
    ''' Reloads tabSysPara, overwrites each key's value with the current My.Settings value and
    ''' writes the changed rows back. The key list must match LoadSysPara's. Each key row must
    ''' already exist, because no rows are inserted and res(0) throws on a missing key.
    ''' </summary>
    Public Sub SaveSysPara()

        Dim DBConn As OleDbConnection = New OleDbConnection()
        DBConn = clsDB.getConn(Application.StartupPath & "\SpoRes.accdb")
        Dim cmd As OleDbCommand = New OleDbCommand("SELECT SysParaID, txtSysParaValue FROM tabSysPara", DBConn)
        Dim da As OleDbDataAdapter = New OleDbDataAdapter(cmd)
        Dim ds As DataSet = New DataSet

        da.Fill(ds, "tabSysPara")

        Dim dt As DataTable = ds.Tables("tabSysPara")
        Dim res() As DataRow = dt.Select("SysParaID = 'blnPreRun2'", Nothing, DataViewRowState.CurrentRows)
        ' Assigning to Item(1) changes the row's value, and changed rows are what da.Update sends
        ' to the database.
        res(0).Item(1) = My.Settings.blnPreRun2
        res = dt.Select("SysParaID = 'blnPreRun3'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.blnPreRun3
        res = dt.Select("SysParaID = 'blnRaceSaved'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.blnRaceSaved
        res = dt.Select("SysParaID = 'blnRun2'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.blnRun2
        res = dt.Select("SysParaID = 'blnRun3'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.blnRun3
        res = dt.Select("SysParaID = 'blnZebraDesign'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.blnZebraDesign
        res = dt.Select("SysParaID = 'blnPenaltyCalculated'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.blnPenCalc
        res = dt.Select("SysParaID = 'datDate'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.datDate
        res = dt.Select("SysParaID = 'dblPenAppl'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.dblPenAppl
        res = dt.Select("SysParaID = 'intBottomBorder'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.intBottomBorder
        res = dt.Select("SysParaID = 'intBottomLogoHeight'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.intBottomLogoHeight
        res = dt.Select("SysParaID = 'intFisSequence'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.intFisSequence
        res = dt.Select("SysParaID = 'intFValue'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.dblFValue
        res = dt.Select("SysParaID = 'intIntermediate'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.intIntermediate
        res = dt.Select("SysParaID = 'intLeftLogoWidth'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.intLeftLogoWidth
        res = dt.Select("SysParaID = 'intRightLeftLogoHeight'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.intRightLeftLogoHeight
        res = dt.Select("SysParaID = 'intRightLogoWidth'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.intRightLogoWidth
        res = dt.Select("SysParaID = 'intRun'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.intRun
        res = dt.Select("SysParaID = 'intTopBorder'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.intTopBorder
        res = dt.Select("SysParaID = 'intTopLogoHeight'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.intTopLogoHeight
        res = dt.Select("SysParaID = 'lngFileID'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.lngFileID
        res = dt.Select("SysParaID = 'strBottomLogo'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.strBottomLogo
        res = dt.Select("SysParaID = 'strDataPath'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.strDataPath
        res = dt.Select("SysParaID = 'strDisc'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.strDisc
        res = dt.Select("SysParaID = 'strFileName'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.strFileName
        res = dt.Select("SysParaID = 'strRaceFile'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.strRaceFile
        res = dt.Select("SysParaID = 'strGender'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.strGender
        res = dt.Select("SysParaID = 'strImpPath'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.strImpPath
        res = dt.Select("SysParaID = 'strLeftLogo'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.strLeftLogo
        res = dt.Select("SysParaID = 'strRaceName1'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.strRaceName1
        res = dt.Select("SysParaID = 'strPlace'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.strPlace
        res = dt.Select("SysParaID = 'strPtsVers'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.strPtsVers
        res = dt.Select("SysParaID = 'strRightLogo'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.strRightLogo
        res = dt.Select("SysParaID = 'strTopLogo'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.strTopLogo
        res = dt.Select("SysParaID = 'strVersion'", Nothing, DataViewRowState.CurrentRows)
        res(0).Item(1) = My.Settings.strVersion

        ' GetUpdateCommand builds an UPDATE keyed on the selected key column. Update runs it for
        ' each changed row, and AcceptChanges then marks the in-memory rows unchanged.
        da.UpdateCommand = New OleDbCommandBuilder(da).GetUpdateCommand
        da.Update(ds, "tabSysPara")
        ds.AcceptChanges()
        DBConn.Close()

    End Sub
    ''' <summary>
    ''' Closes the current child screen and replaces it with a new instance of the requested form,
    ''' so a screen's state is rebuilt each time it is shown. The new form becomes an MDI child with
    ''' no border and fills the parent's client area, so it appears as part of the main window.
    ''' </summary>
    Public Sub ShowWindow(ByVal Child As enumWindows)

        ' The Nothing check only guards an empty field; before the first call the field holds the
        ' placeholder form.
        If Me.frmChild IsNot Nothing Then Me.frmChild.Close()

        Select Case Child
            Case Is = enumWindows.Start : Me.frmChild = New frmStart
            Case Is = enumWindows.ProgSet : Me.frmChild = New frmProgSet
            Case Is = enumWindows.Competitors : Me.frmChild = New frmComp
            Case Is = enumWindows.BIBs : Me.frmChild = New frmBIBs
            Case Is = enumWindows.RacInf : Me.frmChild = New frmRacInf
            Case Is = enumWindows.Runs : Me.frmChild = New frmRuns
            Case Is = enumWindows.Timing : Me.frmChild = New frmTiming
            Case Is = enumWindows.Calculation : Me.frmChild = New frmCalculation
            Case Is = enumWindows.EntryList : Me.frmChild = New frmEntryList
            Case Is = enumWindows.StartList : Me.frmChild = New frmStartList
            Case Is = enumWindows.ResultList : Me.frmChild = New frmResultList
            Case Is = enumWindows.Export : Me.frmChild = New frmExport
        End Select

        With Me.frmChild
            .MdiParent = Me
            .FormBorderStyle = FormBorderStyle.None
            .MinimizeBox = False
            .WindowState = FormWindowState.Normal
            .Dock = DockStyle.Fill
            .Show()
        End With
    End Sub
    ''' <summary>
    ''' Toggles serial port 1. When the port is closed it applies the stored settings, opens the
    ''' port and turns the label green; when it is open it closes it and turns the label red. Any
    ''' failure, such as a busy or unknown port name, is shown in a message box, and the label color
    ''' stays unchanged.
    ''' </summary>
    Private Sub lblPort1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPort1.DoubleClick
        Try
            If spPort1.IsOpen = False Then

                spPort1.PortName = My.Settings.strCom1
                ' Baud rate, stop bits, data bits and read timeout come from settings and convert
                ' implicitly. A value that does not convert or is out of range throws into the
                ' Catch below.
                spPort1.BaudRate = My.Settings.strBaudRate1
                'Define newline-character for StreamReader
                If My.Settings.strNewLine1 = "vbCr" Then
                    spPort1.NewLine = vbCr
                ElseIf My.Settings.strNewLine1 = "vbCrLf" Then
                    spPort1.NewLine = vbCrLf
                End If
                ' A handshake or parity string that matches no case leaves the port's current
                ' value. Likewise, a newline setting other than vbCr or vbCrLf keeps the port's
                ' existing NewLine.
                Select Case My.Settings.strHandshake1
                    Case Is = "None" : spPort1.Handshake = IO.Ports.Handshake.None
                    Case Is = "RequestToSend" : spPort1.Handshake = IO.Ports.Handshake.RequestToSend
                    Case Is = "RequestToSendXOnXOff" : spPort1.Handshake = IO.Ports.Handshake.RequestToSendXOnXOff
                    Case Is = "XOnXOff" : spPort1.Handshake = IO.Ports.Handshake.XOnXOff
                End Select
                Select Case My.Settings.strParity1
                    Case Is = "Even" : spPort1.Parity = IO.Ports.Parity.Even
                    Case Is = "Mark" : spPort1.Parity = IO.Ports.Parity.Mark
                    Case Is = "None" : spPort1.Parity = IO.Ports.Parity.None
                    Case Is = "Odd" : spPort1.Parity = IO.Ports.Parity.Odd
                    Case Is = "Space" : spPort1.Parity = IO.Ports.Parity.Space
                End Select
                ' The integer converts to the StopBits enum: 1 gives StopBits.One and 2 gives
                ' StopBits.Two, while 0 gives StopBits.None, which SerialPort rejects with an
                ' exception.
                spPort1.StopBits = My.Settings.intStopBits1
                spPort1.DataBits = My.Settings.intDataBits1
                spPort1.ReadTimeout = My.Settings.strReadTimeout1

                ' All properties are set before Open, so the port opens with them in effect.
                spPort1.Open()
                lblPort1.BackColor = Color.Green
            Else
                spPort1.Close()
                lblPort1.BackColor = Color.IndianRed
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Port1-Error")
        End Try
    End Sub
    ''' <summary>
    ''' Same toggle as lblPort1_DoubleClick, applied to spPort2 and the settings ending in 2.
    ''' </summary>
    Private Sub lblPort2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblPort2.DoubleClick
        Try
            If spPort2.IsOpen = False Then

                spPort2.PortName = My.Settings.strCom2
                spPort2.BaudRate = My.Settings.strBaudRate2
                'Define newline-character for StreamReader
                If My.Settings.strNewLine2 = "vbCr" Then
                    spPort2.NewLine = vbCr
                ElseIf My.Settings.strNewLine2 = "vbCrLf" Then
                    spPort2.NewLine = vbCrLf
                End If
                Select Case My.Settings.strHandshake2
                    Case Is = "None" : spPort2.Handshake = IO.Ports.Handshake.None
                    Case Is = "RequestToSend" : spPort2.Handshake = IO.Ports.Handshake.RequestToSend
                    Case Is = "RequestToSendXOnXOff" : spPort2.Handshake = IO.Ports.Handshake.RequestToSendXOnXOff
                    Case Is = "XOnXOff" : spPort2.Handshake = IO.Ports.Handshake.XOnXOff
                End Select
                Select Case My.Settings.strParity2
                    Case Is = "Even" : spPort2.Parity = IO.Ports.Parity.Even
                    Case Is = "Mark" : spPort2.Parity = IO.Ports.Parity.Mark
                    Case Is = "None" : spPort2.Parity = IO.Ports.Parity.None
                    Case Is = "Odd" : spPort2.Parity = IO.Ports.Parity.Odd
                    Case Is = "Space" : spPort2.Parity = IO.Ports.Parity.Space
                End Select
                spPort2.StopBits = My.Settings.intStopBits2
                spPort2.DataBits = My.Settings.intDataBits2
                spPort2.ReadTimeout = My.Settings.strReadTimeout2

                spPort2.Open()
                lblPort2.BackColor = Color.Green
            Else
                spPort2.Close()
                lblPort2.BackColor = Color.IndianRed
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Port2-Error")
        End Try
    End Sub
    ''' <summary>
    ''' Ends the program after discarding the race. If blnRaceSaved is False the user must answer
    ''' Yes to continue. The race database is then deleted, so the next start finds no file and does
    ''' not restore it.
    ''' </summary>
    Private Sub mnuEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'Is there a race-file => ask if cancel
        If My.Settings.blnRaceSaved = False Then
            If System.Windows.Forms.MessageBox.Show("There are not stored data on the system." _
                                                    & ControlChars.CrLf & "Do you want to erase this data?",
                                                    Application.ProductName, MessageBoxButtons.YesNo,
                                                    System.Windows.Forms.MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        'Is there a race-file => delete it
        If File.Exists(Application.StartupPath & "\SpoRes.accdb") Then
            File.Delete(Application.StartupPath & "\SpoRes.accdb")
        End If

        'Set blnRaceSaved true
        My.Settings.blnRaceSaved = True

        Application.Exit()

    End Sub

    ''' <summary>
    ''' Public, so code outside this form can set the status text; ShowSrvStatus also uses it.
    ''' </summary>
    Public Sub MainStatusInfo(ByVal Text As String)

        Me.lblStatusInfo.Text = Text

    End Sub

    ''' <summary>
    ''' server is only queried when bSrvOn is True, which requires a ServerOn event that reported
    ''' True.
    ''' </summary>
    Private Sub mnuShowIP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuShowIP.Click
        If bSrvOn = True Then
            MessageBox.Show(server.IPAdress, Application.ProductName, MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Asterisk)
        Else
            MessageBox.Show("Server not started!", Application.ProductName, MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Asterisk)
        End If
    End Sub

    Private Sub mnuConnectionOpen_Click(sender As Object, e As EventArgs) Handles mnuConnectionOpen.Click
        ' Each click creates and starts a new valdaLio with the argument 9000, replacing the
        ' instance the field held.
        server = New valdaLio(9000)
        server.Start()
    End Sub

    Private Sub mnuConnectionClose_Click(sender As Object, e As EventArgs) Handles mnuConnectionClose.Click
        ' Stop is only called once a server exists; the status shown changes when a ServerOn event
        ' arrives.
        If server IsNot Nothing Then server.Stop()
    End Sub

    Private Sub mnuClientsConnected_Click(sender As Object, e As EventArgs) Handles mnuClientsConnected.Click
        ' Like the IP item, this reads server only after ServerOn has reported it online.
        If bSrvOn = True Then
            MessageBox.Show("Current connected Info-Systems:" & ControlChars.CrLf & ControlChars.CrLf & server.ConnectedClientsInfo, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("Server not started!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    ''' <summary>
    ''' Records the state at once on the raising thread, then updates colors and status text on the
    ''' UI thread. If the event came from another thread, Invoke runs the lambda synchronously on
    ''' the form's thread.
    ''' </summary>
    Private Sub server_ServerOn(ByVal obj As Object, ByVal SrvOn As Boolean) Handles server.ServerOn
        bSrvOn = SrvOn
        If InvokeRequired = False Then
            ShowSrvStatus(SrvOn)
        Else
            Dim SafeSrvStatusDelegate As MethodInvoker = _
                    Sub()
                        ShowSrvStatus(SrvOn)
                    End Sub
            Invoke(SafeSrvStatusDelegate)
        End If
    End Sub
    ''' <summary>
    ''' True gives a lime-green button and 'Server online!'; False gives an IndianRed button and
    ''' 'Server offline!'.
    ''' </summary>
    Private Sub ShowSrvStatus(SrvOn As Boolean)
        If SrvOn = True Then
            ddbInfoSystem.BackColor = Color.LimeGreen
            MainStatusInfo("Server online!")
        Else
            ddbInfoSystem.BackColor = Color.IndianRed
            MainStatusInfo("Server offline!")
        End If
    End Sub
    ''' <summary>
    ''' Shows the client count in the drop-down button's text; when the event arrives from another
    ''' thread, Invoke moves the update onto the form's thread.
    ''' </summary>
    Private Sub server_ClientsChanged(ByVal obj As Object, ByVal count As Integer, ByVal info As String) Handles server.ClientsChanged
        If InvokeRequired = False Then
            SetMainStatusInfo(count)
        Else
            Dim SafeSetMainStatusInfoDelegate As MethodInvoker = _
                    Sub()
                        SetMainStatusInfo(count)
                    End Sub
            Invoke(SafeSetMainStatusInfoDelegate)
        End If
    End Sub

    ''' <summary>
    ''' The count is read from obj at the moment the line arrives, and the line is passed on as
    ''' info.
    ''' </summary>
    Private Sub server_ClientInfoReceived(ByVal obj As valdaLio, ByVal client As valdaLioClient, ByVal line As String) Handles server.ClientInfoReceived
        ' A display is counted once its name line has come, as on the Timing screen.
        server_ClientsChanged(obj, obj.ConnectedClientsCount, line)
    End Sub

    Private Sub SetMainStatusInfo(ByVal iCount As Integer)
        ' For example, a count of 3 gives the text Info System (3).
        ddbInfoSystem.Text = "Info System (" & iCount & ")"
    End Sub

    Private Sub frmMain_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
    End Sub
End Class
