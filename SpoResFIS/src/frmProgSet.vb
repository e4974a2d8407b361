' Loads the saved program settings into this form's controls and writes each control back to
' My.Settings when it loses focus or changes. The settings cover the two RS232 timing devices, the
' USB device, the scoreboard port and the logos and margins of the printed list. Each test button
' opens its device and shows incoming lines newest first in a text box. Serial data arrives
' through a chain of 16-byte asynchronous reads, each chunk passed to the GUI thread and split at
' CR. A counter shared by the three device tests picks whether the settings panel or the test
' panel is shown. Clicking a logo picture records which one was clicked, and the context menu then
' loads or removes that picture.
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.IO.Ports
Imports System.Text
Imports System.Threading


Public Class frmProgSet

#Region "Deklaration"
    Dim objDS As New DataSet("MASTER")
    Dim sInput1, sInput2 As String
    ''' <summary>
    ''' Set by the logo picture click handlers to "TopLogo", "LeftLogo", "RightLogo" or
    ''' "BottomLogo", and read by the context menu handlers to choose which picture and setting they
    ''' change.
    ''' </summary>
    Dim sLogo As String
    ''' <summary>
    ''' Number of device tests running right now, across port 1, port 2 and USB. Every start adds
    ''' one and every stop or failed start takes one away, and the test panel is shown while it is
    ''' above zero.
    ''' </summary>
    Dim i As Integer = 0

    'RS232 
    Dim timyUsb As New Alge.TimyUsb
    ''' <summary>
    ''' Both ports are created once and reused by each test run, so a handshake or parity setting
    ''' that matches no Case keeps the value from the previous run.
    ''' </summary>
    Dim spPort1 As New SerialPort
    Dim spPort2 As New SerialPort


    ' Receive serial port 1 
    Const ReadBufferSize1 As Integer = 16
    ''' <summary>
    ''' Bounds 0 to 15 give exactly ReadBufferSize1 bytes, which is the count passed to BeginRead.
    ''' </summary>
    Dim ReadBuffer1(ReadBufferSize1 - 1) As Byte
    Dim sReadBuffer1 As String

    ' Receive serial port 2 
    Const ReadBufferSize2 As Integer = 16
    Dim ReadBuffer2(ReadBufferSize2 - 1) As Byte
    Dim sReadBuffer2 As String

#End Region

#Region "RS232 Send & Empfang"
    ' Receive from serial port 1 
    Private Sub BeginReadFromStream1()
        ' Starts one asynchronous read of up to 16 bytes. ReadCallback1 restarts it after every
        ' completed read, so one call keeps the port being read until EndRead throws.
        spPort1.BaseStream.BeginRead(ReadBuffer1, 0, ReadBufferSize1, AddressOf ReadCallback1, Nothing)
    End Sub

    Private Sub BeginReadFromStream2()
        spPort2.BaseStream.BeginRead(ReadBuffer2, 0, ReadBufferSize2, AddressOf ReadCallback2, Nothing)
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread when a read completes. On IOException or
    ''' InvalidOperationException it returns without starting a new read, which ends the chain.
    ''' </summary>
    Private Sub ReadCallback1(ByVal Result As IAsyncResult)
        Dim intBytesRead As Integer
        Try
            ' EndRead returns the number of bytes actually received, which can be fewer than 16.
            intBytesRead = spPort1.BaseStream.EndRead(Result)
        Catch ex As IO.IOException
            Exit Sub
        Catch ex As System.InvalidOperationException
            Exit Sub
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
        End Try
        ' The bytes are copied out because BeginReadFromStream1 immediately reuses ReadBuffer1.
        ' The GUI-thread handler could otherwise see data overwritten by the next read.
        Dim Bytes(intBytesRead - 1) As Byte

        Array.Copy(ReadBuffer1, Bytes, intBytesRead)
        ' marshall’ing to the GUI thread 
        Me.BeginInvoke(New MethodInvoker(Sub() BytesReceived1(Bytes)))
        ' start next read operation 
        BeginReadFromStream1()
    End Sub

    Private Sub ReadCallback2(ByVal Result As IAsyncResult)
        Dim intBytesRead As Integer
        Try
            intBytesRead = spPort2.BaseStream.EndRead(Result)
        Catch ex As IO.IOException
            Exit Sub
        Catch ex As System.InvalidOperationException
            Exit Sub
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
        End Try
        Dim Bytes(intBytesRead - 1) As Byte

        Array.Copy(ReadBuffer2, Bytes, intBytesRead)
        ' marshall’ing to the GUI thread 
        Me.BeginInvoke(New MethodInvoker(Sub() BytesReceived2(Bytes)))
        ' start next read operation 
        BeginReadFromStream2()
    End Sub

    ' Process Receive  from serial port 1 
    Private Sub BytesReceived1(ByVal Bytes() As Byte)
        ' Runs on the GUI thread through BeginInvoke. Chunks of up to 16 bytes build up in
        ' sReadBuffer1 until a CR arrives. Each call shows every CR-terminated line, with
        ' the newest at the top.
        Dim sNeuerString, sZeile As String
        Dim intPosRuf As Integer = 0

        sNeuerString = System.Text.Encoding.ASCII.GetString(Bytes)
        sReadBuffer1 = sReadBuffer1 & sNeuerString

        ' InStr is 1-based, so the position also equals the length of the line including its CR.
        ' For example, "AB" & vbCr & "CD" gives 3: Left takes "AB" & vbCr and Right keeps the last
        ' 5 − 3 = 2 characters, "CD", which wait for a later chunk.
        intPosRuf = InStr(sReadBuffer1, vbCr)
        Do While intPosRuf > 0
            ' The CR is kept in the displayed line, so each line is followed by CR plus the added
            ' CR LF.
            sZeile = Strings.Left(sReadBuffer1, intPosRuf)
            Me.txtPort1Test.Text = sZeile & vbCrLf & txtPort1Test.Text
            sReadBuffer1 = Strings.Right(sReadBuffer1, Len(sReadBuffer1) - intPosRuf)
            intPosRuf = InStr(sReadBuffer1, vbCr)
        Loop
    End Sub

    ' Process Receive  from serial port 2 
    Private Sub BytesReceived2(ByVal Bytes() As Byte)
        Dim sNeuerString, sZeile As String
        Dim intPosRuf As Integer = 0

        sNeuerString = System.Text.Encoding.ASCII.GetString(Bytes)
        sReadBuffer2 = sReadBuffer2 & sNeuerString

        ' Every CR-terminated line of the chunk is shown, as on port 1.
        intPosRuf = InStr(sReadBuffer2, vbCr)
        Do While intPosRuf > 0
            sZeile = Strings.Left(sReadBuffer2, intPosRuf)
            Me.txtPort2Test.Text = sZeile & vbCrLf & txtPort2Test.Text
            sReadBuffer2 = Strings.Right(sReadBuffer2, Len(sReadBuffer2) - intPosRuf)
            intPosRuf = InStr(sReadBuffer2, vbCr)
        Loop
    End Sub
#End Region

#Region "Program Settings laden"


    ''' <summary>
    ''' Control values are filled in a fixed order. Item lists come first, then the saved text, so
    ''' the saved choice is shown even if it is not in the list.
    ''' </summary>
    Private Sub frmProgSet_Load(sender As Object, e As EventArgs) Handles Me.Load
        'Labels mit Value verknüpfen:
        Dim clsPort1Set As New clsSetPort1
        ' Each property grid edits a fresh instance of its settings class.
        Me.pgdPort1Set.SelectedObject = clsPort1Set

        Dim clsPort2Set As New clsSetPort2
        Me.pgdPort2Set.SelectedObject = clsPort2Set

        Dim clsUSBSet As New clsSetUSB
        Me.pgdUSBSet.SelectedObject = clsUSBSet

        cboDevice1RS232.Items.Add("Not Used")
        cboDevice1RS232.Items.Add("ALGE TDC 800x")
        cboDevice1RS232.Items.Add("ALGE Timy")
        cboDevice2RS232.Items.Add("Not Used")
        cboDevice2RS232.Items.Add("ALGE TDC 800x")
        cboDevice2RS232.Items.Add("ALGE Timy")
        'Devices Last Settings
        cboDevice1RS232.Text = My.Settings.strDeviceTiming1
        cboDevice2RS232.Text = My.Settings.strDeviceTiming2
        'Devices Last Settings
        cboDeviceSB.Items.Add("Not Used")
        cboDeviceSB.Items.Add("D-Line")
        cboDeviceSB.Text = My.Settings.strDeviceSB
        nudScrollTime.Value = My.Settings.intScrollTime
        'Com-Port: 
        FillCOM()
        cboCom1RS232.Text = My.Settings.strCom1
        cboCom2RS232.Text = My.Settings.strCom2
        cboComSB.Text = My.Settings.strComSB
        'Listenformatierung
        nudTopBorder.Value = My.Settings.intTopBorder
        nudTopLogoHeight.Value = My.Settings.intTopLogoHeight
        nudRightLeftLogoHeight.Value = My.Settings.intRightLeftLogoHeight
        nudLeftLogoWidth.Value = My.Settings.intLeftLogoWidth
        nudRightLogoWidth.Value = My.Settings.intRightLogoWidth
        nudBottomLogoHeight.Value = My.Settings.intBottomLogoHeight
        nudBottomBorder.Value = My.Settings.intBottomBorder
        If My.Settings.blnZebraDesign = True Then
            cboZebraDesign.Text = "Yes"
        Else
            cboZebraDesign.Text = "No"
        End If
        ' Each logo is loaded in its own Try, so a missing or unreadable file leaves only that
        ' picture box unchanged and does not stop the others. An empty setting clears the box.
        Dim imgLogo As Image
        Try
            If My.Settings.strTopLogo = "" Then
                imgLogo = Nothing
            Else

                imgLogo = Image.FromFile(My.Settings.strTopLogo)
            End If

            picTopLogo.Image = imgLogo
        Catch
        End Try
        Try
            If My.Settings.strLeftLogo = "" Then
                imgLogo = Nothing
            Else

                imgLogo = Image.FromFile(My.Settings.strLeftLogo)
            End If

            picLeftLogo.Image = imgLogo
        Catch
        End Try
        Try
            If My.Settings.strRightLogo = "" Then
                imgLogo = Nothing
            Else

                imgLogo = Image.FromFile(My.Settings.strRightLogo)
            End If

            picRightLogo.Image = imgLogo
        Catch
        End Try
        Try
            If My.Settings.strBottomLogo = "" Then
                imgLogo = Nothing
            Else

                imgLogo = Image.FromFile(My.Settings.strBottomLogo)
            End If

            picBottomLogo.Image = imgLogo
        Catch
        End Try
    End Sub
#End Region

#Region "Button Test"

#Region "Button Test 1"
    ''' <summary>
    ''' The visibility of the test box is the on/off state. Hidden starts the test and visible stops
    ''' it.
    ''' </summary>
    Private Sub btnTest1RS232_Click(sender As Object, e As EventArgs) Handles btnTest1RS232.Click
        If txtPort1Test.Visible = False Then
            i += 1
            txtPort1Test.Visible = True

            ' Every port property is taken from My.Settings. CInt throws on a non-numeric baud
            ' rate or timeout, and that lands in the Catch like a failed Open.
            Try
                spPort1.PortName = My.Settings.strCom1
                spPort1.BaudRate = CInt(My.Settings.strBaudRate1)

                If My.Settings.strNewLine1 = "vbCr" Then
                    spPort1.NewLine = vbCr
                ElseIf My.Settings.strNewLine1 = "vbCrLf" Then
                    spPort1.NewLine = vbCrLf
                End If

                ' Only these exact strings are recognised. Any other value leaves the handshake as
                ' it was.
                Select Case My.Settings.strHandshake1
                    Case "None" : spPort1.Handshake = Handshake.None
                    Case "RequestToSend" : spPort1.Handshake = Handshake.RequestToSend
                    Case "RequestToSendXOnXOff" : spPort1.Handshake = Handshake.RequestToSendXOnXOff
                    Case "XOnXOff" : spPort1.Handshake = Handshake.XOnXOff
                End Select

                Select Case My.Settings.strParity1
                    Case "Even" : spPort1.Parity = Parity.Even
                    Case "Mark" : spPort1.Parity = Parity.Mark
                    Case "None" : spPort1.Parity = Parity.None
                    Case "Odd" : spPort1.Parity = Parity.Odd
                    Case "Space" : spPort1.Parity = Parity.Space
                End Select

                spPort1.StopBits = My.Settings.intStopBits1
                spPort1.DataBits = My.Settings.intDataBits1
                spPort1.ReadTimeout = CInt(My.Settings.strReadTimeout1)
                ' The port must be open before BeginReadFromStream1, because BeginRead goes
                ' through BaseStream.
                spPort1.Open()
                BeginReadFromStream1()

            Catch ex As Exception
                ' A failed start undoes the counter and hides the box again. Exit Sub skips the
                ' panel switch, which is still correct because the counter is back to its earlier
                ' value.
                MessageBox.Show(ex.Message)
                ' Im Fehlerfall diese Ausgabe wieder löschen
                i -= 1
                txtPort1Test.Visible = False
                Exit Sub
            End Try
            ' Reached only after the port opened and the first read was started.
            btnTest1RS232.Text = "Test end"

        Else
            ' Ausgabe löschen
            i -= 1
            txtPort1Test.Visible = False
            ' Closing the port makes the pending read fail, and ReadCallback1 then stops starting
            ' new ones.
            spPort1.Close()

            btnTest1RS232.Text = "Test start"
        End If

        'Test - Start / Stop vorhanden => Masken umschalten
        If i > 0 Then
            tlpPortSet.Visible = False
            tlpPortTest.Visible = True
        Else
            tlpPortSet.Visible = True
            tlpPortTest.Visible = False
        End If
    End Sub
#End Region

#Region "Button Test 2"
    ''' <summary>
    ''' Same flow as the port 1 test, using spPort2, the port 2 settings, txtPort2Test and the same
    ''' shared counter.
    ''' </summary>
    Private Sub btnTest2RS232_Click(sender As Object, e As EventArgs) Handles btnTest2RS232.Click
        If txtPort2Test.Visible = False Then
            i = i + 1
            txtPort2Test.Visible = True

            Try
                spPort2.PortName = My.Settings.strCom2
                spPort2.BaudRate = CInt(My.Settings.strBaudRate2)

                If My.Settings.strNewLine2 = "vbCr" Then
                    spPort2.NewLine = vbCr
                ElseIf My.Settings.strNewLine2 = "vbCrLf" Then
                    spPort2.NewLine = vbCrLf
                End If

                Select Case My.Settings.strHandshake2
                    Case "None" : spPort2.Handshake = Handshake.None
                    Case "RequestToSend" : spPort2.Handshake = Handshake.RequestToSend
                    Case "RequestToSendXOnXOff" : spPort2.Handshake = Handshake.RequestToSendXOnXOff
                    Case "XOnXOff" : spPort2.Handshake = Handshake.XOnXOff
                End Select

                Select Case My.Settings.strParity2
                    Case "Even" : spPort2.Parity = Parity.Even
                    Case "Mark" : spPort2.Parity = Parity.Mark
                    Case "None" : spPort2.Parity = Parity.None
                    Case "Odd" : spPort2.Parity = Parity.Odd
                    Case "Space" : spPort2.Parity = Parity.Space
                End Select

                spPort2.StopBits = My.Settings.intStopBits2
                spPort2.DataBits = My.Settings.intDataBits2
                spPort2.ReadTimeout = CInt(My.Settings.strReadTimeout2)
                spPort2.Open()
                BeginReadFromStream2()

            Catch ex As Exception
                MessageBox.Show(ex.Message)
                ' Im Fehlerfall diese Ausgabe wieder löschen
                i = i - 1
                txtPort2Test.Visible = False
                Exit Sub
            End Try
            btnTest2RS232.Text = "Test end"

        Else
            ' Ausgabe löschen
            i = i - 1
            txtPort2Test.Visible = False
            spPort2.Close()

            btnTest2RS232.Text = "Test start"
        End If

        'Test - Start / Stop vorhanden => Masken umschalten
        If i > 0 Then
            tlpPortSet.Visible = False
            tlpPortTest.Visible = True
        Else
            tlpPortSet.Visible = True
            tlpPortTest.Visible = False
        End If
    End Sub
#End Region

#Region "Button Test US"
    ''' <summary>
    ''' Same toggle as the serial tests, but the device is read through TimyUsb events instead of
    ''' the stream read chain.
    ''' </summary>
    Private Sub btnTestUSB_Click(sender As Object, e As EventArgs) Handles btnTestUSB.Click
        If txtUSBTest.Visible = False Then
            i = i + 1
            txtUSBTest.Visible = True

            ' Receive de EasyTimes Data
            ' It`s necessary the instance in the normal Class from the start
            ' Otherwise there are errors per ▪byte in the decoding
            timyUsb = New Alge.TimyUsb(Me)
            ' A new TimyUsb is created on every start, replacing the one made with the field. The
            ' form is passed to its constructor.
            timyUsb.Start()
            ' The handler is attached after Start and to the new instance on each run.
            AddHandler timyUsb.LineReceived, AddressOf timyUsb_LineReceived


        Else
            ' Ausgabe löschen
            i = i - 1
            txtUSBTest.Visible = False
            timyUsb.Stop()
        End If
        'Test - Start / Stop vorhanden => Masken umschalten
        If i > 0 Then
            tlpPortSet.Visible = False
            tlpPortTest.Visible = True
        Else
            tlpPortSet.Visible = True
            tlpPortTest.Visible = False
        End If
    End Sub
#End Region

#Region "Button Test SB"
    ''' <summary>
    ''' The on/off state here is whether the main form's scoreboard port is open, not a text box,
    ''' and the shared test counter is not touched.
    ''' </summary>
    Private Sub btnTestSB_Click(sender As Object, e As EventArgs) Handles btnTestSB.Click
        Try
            ' Fixed values are used instead of saved settings: 2400 baud, 8 data bits, no parity,
            ' one stop bit and no handshake. A read timeout of -1 means reads never time out.
            If frmMain.spSB.IsOpen = False Then
                '' Verbindung vor weiterlaufen, Daten prüfen, 6Daten OK senden

                frmMain.spSB.PortName = My.Settings.strComSB
                ' Send - Settings by Scoreboard - PIT 
                ' Error ASCII in Send:
                frmMain.spSB.BaudRate = 2400
                frmMain.spSB.NewLine = vbCr
                frmMain.spSB.Handshake = Handshake.None
                frmMain.spSB.Parity = Parity.None
                frmMain.spSB.StopBits = StopBits.One
                frmMain.spSB.DataBits = 8
                frmMain.spSB.ReadTimeout = -1
                frmMain.spSB.Open()

                ' Six CR-terminated lines, each starting with a letter from A to F followed by
                ' fixed test digits.
                frmMain.spSB.Write("A           11  1 11" & vbCr)
                frmMain.spSB.Write("B           11:11.11" & vbCr)
                frmMain.spSB.Write("C           22  2 22" & vbCr)
                frmMain.spSB.Write("D           22:22.22" & vbCr)
                frmMain.spSB.Write("E           33  3 33" & vbCr)
                frmMain.spSB.Write("F           33:33.33" & vbCr)

                btnTestSB.Text = "Test end"
            Else
                ' Ausgabe löschen
                frmMain.spSB.Write("A                   " & vbCr)
                ' Stopping sends the same six letters followed by spaces before closing, so the
                ' display is left blank and not holding the test digits.
                frmMain.spSB.Write("B                   " & vbCr)
                frmMain.spSB.Write("C                   " & vbCr)
                frmMain.spSB.Write("D                   " & vbCr)
                frmMain.spSB.Write("E                   " & vbCr)
                frmMain.spSB.Write("F                   " & vbCr)
                frmMain.spSB.Close()

                btnTestSB.Text = "Test start"

            End If
        Catch ex As Exception
            ' Any failure, including an open port that cannot be reached, only shows the message
            ' and leaves the button text as it was.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Puts each received line at the top of the USB test box, in the same newest-first order as
    ''' the serial tests.
    ''' </summary>
    Private Sub timyUsb_LineReceived(sender As Object, e As Alge.DataReceivedEventArgs)
        'Ausgabe mit Enter Code
        Dim strTestBox As String = txtUSBTest.Text
        txtUSBTest.Text = e.Data & vbCrLf & strTestBox
    End Sub
#End Region

#End Region

#Region "Response Port Setting COMx"

    ''' <summary>
    ''' sPort chooses which combo is cleared and refilled: "" means all three, and "Port1", "Port2"
    ''' or "PortSB" means one each. Any other value clears nothing and adds nothing.
    ''' </summary>
    Private Sub FillCOM(Optional sPort As String = "")
        Dim port As New clsCOM1
        Dim detect() As String


        ' nur in Combo löschen, die reinkommt - Default = alle 
        Select Case sPort
            Case ""
                cboCom1RS232.Items.Clear()
                cboCom1RS232.Text = ""
                cboCom2RS232.Items.Clear()
                cboCom2RS232.Text = ""
                cboComSB.Items.Clear()
                cboComSB.Text = ""

            Case "Port1"
                cboCom1RS232.Items.Clear()
                cboCom1RS232.Text = ""

            Case "Port2"
                cboCom2RS232.Items.Clear()
                cboCom2RS232.Text = ""

            Case "PortSB"
                cboComSB.Items.Clear()
                cboComSB.Text = ""

        End Select

        ' Detection supplies the port names. When it returns Nothing, the cleared combos stay
        ' empty.
        detect = port.Detection

        If detect IsNot Nothing Then
            For Each z As String In detect
                If sPort = "" OrElse sPort = "Port1" Then cboCom1RS232.Items.Add(z)
                If sPort = "" OrElse sPort = "Port2" Then cboCom2RS232.Items.Add(z)
                If sPort = "" OrElse sPort = "PortSB" Then cboComSB.Items.Add(z)
            Next
        End If
    End Sub

#Region "Rückmeldung Port Setting COMx"
    ''' <summary>
    ''' Double-clicking the label lists the ports again without touching the other two combos.
    ''' </summary>
    Private Sub lblCom1RS232_DoubleClick(sender As Object, e As EventArgs) Handles lblCom1RS232.DoubleClick
        'Combobox aktualisieren
        FillCOM("Port1")

    End Sub

    Private Sub lblCom2RS232_DoubleClick(sender As Object, e As EventArgs) Handles lblCom2RS232.DoubleClick
        'Combobox aktualisieren
        FillCOM("Port2")

    End Sub

    ''' <summary>
    ''' The chosen port is written to the setting only when focus leaves the combo, and the next
    ''' test start reads it from there.
    ''' </summary>
    Private Sub cboCom1RS232_Leave(sender As Object, e As EventArgs) Handles cboCom1RS232.Leave
        My.Settings.strCom1 = cboCom1RS232.Text
    End Sub

    Private Sub cboCom2RS232_Leave(sender As Object, e As EventArgs) Handles cboCom2RS232.Leave
        My.Settings.strCom2 = cboCom2RS232.Text
    End Sub

    Private Sub cboComSB_Leave(sender As Object, e As EventArgs) Handles cboComSB.Leave
        My.Settings.strComSB = cboComSB.Text
    End Sub
#End Region

#End Region

#Region "Device Settings Scoreboard"


    ''' <summary>
    ''' The device choice is stored as the visible text of the combo, which is also how the Load
    ''' handler restores it.
    ''' </summary>
    Private Sub cboDevice1RS232_Leave(sender As Object, e As EventArgs) Handles cboDevice1RS232.Leave
        My.Settings.strDeviceTiming1 = cboDevice1RS232.Text
    End Sub

    Private Sub cboDevice2RS232_Leave(sender As Object, e As EventArgs) Handles cboDevice2RS232.Leave
        My.Settings.strDeviceTiming2 = cboDevice2RS232.Text
    End Sub

    Private Sub cboDeviceSB_Leave(sender As Object, e As EventArgs) Handles cboDeviceSB.Leave
        My.Settings.strDeviceSB = cboDeviceSB.Text
    End Sub

#End Region

#Region "Test Textbox Clear"

    ''' <summary>
    ''' Double-clicking a test title empties its output box, but the test keeps running.
    ''' </summary>
    Private Sub lblPort1TestTitel_DoubleClick(sender As Object, e As EventArgs) Handles lblPort1TestTitel.DoubleClick
        txtPort1Test.Text = ""
    End Sub

    Private Sub lblPort2TestTitel_DoubleClick(sender As Object, e As EventArgs) Handles lblPort2TestTitel.DoubleClick
        txtPort2Test.Text = ""
    End Sub

    Private Sub lblUSBTestTitel_DoubleClick(sender As Object, e As EventArgs) Handles lblUSBTestTitel.DoubleClick
        txtUSBTest.Text = ""
    End Sub

#End Region

#Region "ListFormatierung "


    ''' <summary>
    ''' Opens the context menu at the cursor after recording which logo was clicked. The menu
    ''' handlers depend on that order.
    ''' </summary>
    Private Sub picTopLogo_Click(sender As Object, e As EventArgs) Handles picTopLogo.Click
        sLogo = "TopLogo"
        cmsListFormat.Show(MousePosition.X, MousePosition.Y)
    End Sub

    Private Sub picLeftLogo_Click(sender As Object, e As EventArgs) Handles picLeftLogo.Click
        sLogo = "LeftLogo"
        cmsListFormat.Show(MousePosition.X, MousePosition.Y)
    End Sub

    Private Sub picRightLogo_Click(sender As Object, e As EventArgs) Handles picRightLogo.Click
        sLogo = "RightLogo"
        cmsListFormat.Show(MousePosition.X, MousePosition.Y)
    End Sub

    Private Sub picBottomLogo_Click(sender As Object, e As EventArgs) Handles picBottomLogo.Click
        sLogo = "BottomLogo"
        cmsListFormat.Show(MousePosition.X, MousePosition.Y)
    End Sub

    ''' <summary>
    ''' Loads a picture file for the logo recorded in sLogo, shows it and stores its path.
    ''' </summary>
    Private Sub tsmiLoadPicture_Click(sender As Object, e As EventArgs) Handles tsmiLoadPicture.Click
        Dim dialog As OpenFileDialog = New OpenFileDialog
        With dialog
            .Title = "Select a Logo ..."
            ' strPicPath holds the last chosen file name, so its folder is used. If no such file
            ' exists, the value is used as a folder directly.
            If File.Exists(My.Settings.strPicPath) Then
                .InitialDirectory = Path.GetDirectoryName(My.Settings.strPicPath)
            Else
                .InitialDirectory = My.Settings.strPicPath
            End If
            .DefaultExt = "*.jpg"

            If (.ShowDialog() = DialogResult.OK) Then
                ' An unreadable file is reported here, before any picture or setting is changed.
                Dim imgLogo As Image
                Try
                    imgLogo = Image.FromFile(.FileName)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                    Exit Sub
                End Try
                ' When sLogo matches none of the four names, no picture box or logo setting
                ' changes, but the folder is still remembered.
                Select Case sLogo
                    Case "TopLogo"
                        ReplaceLogo(Me.picTopLogo, imgLogo)
                        My.Settings.strTopLogo = .FileName
                    Case "RightLogo"
                        ReplaceLogo(Me.picRightLogo, imgLogo)
                        My.Settings.strRightLogo = .FileName
                    Case "LeftLogo"
                        ReplaceLogo(Me.picLeftLogo, imgLogo)
                        My.Settings.strLeftLogo = .FileName
                    Case "BottomLogo"
                        ReplaceLogo(Me.picBottomLogo, imgLogo)
                        My.Settings.strBottomLogo = .FileName

                End Select
                ' Stores the full file name; the next dialog opens in its folder.
                My.Settings.strPicPath = .FileName
            End If
        End With

    End Sub

    ''' <summary>
    ''' Removes the recorded logo from its box and empties its setting, so the next Load shows no
    ''' picture there.
    ''' </summary>
    Private Sub tsmiDeletePicture_Click(sender As Object, e As EventArgs) Handles tsmiDeletePicture.Click
        Select Case sLogo
            Case "TopLogo"
                ReplaceLogo(Me.picTopLogo, Nothing)
                My.Settings.strTopLogo = ""
            Case "RightLogo"
                ReplaceLogo(Me.picRightLogo, Nothing)
                My.Settings.strRightLogo = ""
            Case "LeftLogo"
                ReplaceLogo(Me.picLeftLogo, Nothing)
                My.Settings.strLeftLogo = ""
            Case "BottomLogo"
                ReplaceLogo(Me.picBottomLogo, Nothing)
                My.Settings.strBottomLogo = ""

        End Select
    End Sub

    ''' <summary>
    ''' The new image is assigned before the old one is disposed, so the box never holds a disposed
    ''' image. Nothing is disposed when the box was empty.
    ''' </summary>
    Private Sub ReplaceLogo(pic As PictureBox, imgNew As Image)
        Dim imgOld As Image = pic.Image
        pic.Image = imgNew
        If imgOld IsNot Nothing Then imgOld.Dispose()
    End Sub


    ''' <summary>
    ''' The decimal value of the up-down control is converted to Integer when focus leaves. The same
    ''' pattern applies to the other margin and size fields below.
    ''' </summary>
    Private Sub nudTopBorder_Leave(sender As Object, e As EventArgs) Handles nudTopBorder.Leave
        My.Settings.intTopBorder = CInt(nudTopBorder.Value)
    End Sub

    Private Sub nudTopLogoHeight_Leave(sender As Object, e As EventArgs) Handles nudTopLogoHeight.Leave
        My.Settings.intTopLogoHeight = CInt(nudTopLogoHeight.Value)
    End Sub

    Private Sub nudRightLeftLogoHeight_Leave(sender As Object, e As EventArgs) Handles nudRightLeftLogoHeight.Leave
        My.Settings.intRightLeftLogoHeight = CInt(nudRightLeftLogoHeight.Value)
    End Sub

    Private Sub nudLeftLogoWidth_Leave(sender As Object, e As EventArgs) Handles nudLeftLogoWidth.Leave
        My.Settings.intLeftLogoWidth = CInt(nudLeftLogoWidth.Value)
    End Sub

    Private Sub nudRightLogoWidth_Leave(sender As Object, e As EventArgs) Handles nudRightLogoWidth.Leave
        My.Settings.intRightLogoWidth = CInt(nudRightLogoWidth.Value)
    End Sub

    Private Sub nudBottomLogoHeight_Leave(sender As Object, e As EventArgs) Handles nudBottomLogoHeight.Leave
        My.Settings.intBottomLogoHeight = CInt(nudBottomLogoHeight.Value)
    End Sub

    Private Sub nudBottomBorder_Leave(sender As Object, e As EventArgs) Handles nudBottomBorder.Leave
        My.Settings.intBottomBorder = CInt(nudBottomBorder.Value)
    End Sub

    ''' <summary>
    ''' Any text other than exactly "Yes" stores False. This mirrors the Load handler, which shows
    ''' "Yes" or "No".
    ''' </summary>
    Private Sub cboZebraDesign_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboZebraDesign.SelectedValueChanged
        If cboZebraDesign.Text = "Yes" Then
            My.Settings.blnZebraDesign = True
        Else
            My.Settings.blnZebraDesign = False
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Stops all three device connections when the form closes, whether or not their tests were
    ''' started.
    ''' </summary>
    Private Sub frmProgSet_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        spPort1.Close()
        spPort2.Close()
        timyUsb.Stop()
    End Sub

    ''' <summary>
    ''' The scroll time is stored as an Integer when focus leaves, like the margin fields.
    ''' </summary>
    Private Sub nudScrollTime_Leave(sender As Object, e As EventArgs) Handles nudScrollTime.Leave
        My.Settings.intScrollTime = CInt(nudScrollTime.Value)
    End Sub
End Class
