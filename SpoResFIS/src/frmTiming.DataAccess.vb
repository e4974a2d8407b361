' Loads the current run's competitor rows from the OleDb table tabCom into the shared DataSet ds
' and writes edits back to it. On load, the form also opens the configured serial devices, an
' optional live FIS connection and an info server. getComp must run before setComp because it
' creates connRAC, the adapter da and the generated commands that setComp reuses.
Imports System.Data.OleDb
Imports System.IO.Ports

Partial Public Class frmTiming
    Inherits Form

#Region "data access"
    Public Function getComp() As DataSet
        Dim connStr As String
        connStr = My.Settings.connStr
        connRAC = New OleDbConnection(connStr)

        Dim sSQL As String
        ' The run number iRuns is spliced into the column names, so iRuns = 2 selects numR2N,
        ' txtR2SToD and so on. numR{iRuns}FT is aliased to numRFT so callers see one name whatever
        ' the run.
        sSQL = "SELECT CompID, numBIB, [txtLstName] & ' ' & [txtFstName] AS Name, txtNat, datBirthDay, txtClub, numR" & iRuns & "N, txtR" & iRuns & "SToD, numR" & iRuns & "SToD, txtR" & iRuns & "I1ToD, numR" & iRuns & "I1T, txtR" & iRuns & "I1T, txtR" & iRuns & "I1D, numR" & iRuns & "I1R, numT" & iRuns & "I1T, txtT" & iRuns & "I1T, txtT" & iRuns & "I1D, numT" & iRuns & "I1R, txtR" & iRuns & "I2ToD, numR" & iRuns & "I2T, txtR" & iRuns & "I2T, txtR" & iRuns & "I2D, numR" & iRuns & "I2R, numR" & iRuns & "I2PT, txtR" & iRuns & "I2PT, txtR" & iRuns & "I2PD, numR" & iRuns & "I2PR, numT" & iRuns & "I2T, txtT" & iRuns & "I2T, txtT" & iRuns & "I2D, numT" & iRuns & "I2R, txtR" & iRuns & "I3ToD, numR" & iRuns & "I3T, txtR" & iRuns & "I3T, txtR" & iRuns & "I3D, numR" & iRuns & "I3R, numR" & iRuns & "I3PT, txtR" & iRuns & "I3PT, txtR" & iRuns & "I3PD, numR" & iRuns & "I3PR, numT" & iRuns & "I3T, txtT" & iRuns & "I3T, txtT" & iRuns & "I3D, numT" & iRuns & "I3R, txtR" & iRuns & "FToD, numR" & iRuns & "FT AS numRFT, txtR" & iRuns & "FT, txtR" & iRuns & "D, numR" & iRuns & "R, numR" & iRuns & "FPT, txtR" & iRuns & "FPT, txtR" & iRuns & "FPD, numR" & iRuns & "FPR, numR1Sort, numR2Sort, numR3Sort, numT1T, txtT1T, txtT1D, numT1R, numT2T, txtT2T, txtT2D, numT2R, numT3T, txtT3T, txtT3D, numT3R, txtStatusT, txtStatusR, txtStatus1, txtStatus2, txtStatus3, numR1FT, numR2FT, numR3FT, numPtsRace, numPtsECDisc FROM tabCom"

        da = New OleDbDataAdapter(sSQL, connRAC)

        ' Key information must be loaded so the command builder can generate update and delete
        ' commands that match rows by primary key.
        da.MissingSchemaAction = MissingSchemaAction.AddWithKey

        connRAC.Open()
        Try
            ' With a key present, Fill refreshes rows already in ds.Tables("tabCom") instead of
            ' appending duplicates.
            da.Fill(ds, "tabCom")
        Finally
            connRAC.Close()
        End Try

        cb = New OleDbCommandBuilder(da)

        da.MissingSchemaAction = MissingSchemaAction.AddWithKey

        da.UpdateCommand = cb.GetUpdateCommand()
        da.InsertCommand = cb.GetInsertCommand()
        da.DeleteCommand = cb.GetDeleteCommand()

        Return ds
    End Function

    ''' <summary>
    ''' Sends added, changed and deleted rows through the commands built in getComp. A failure is
    ''' only shown in a message box, so callers continue as if it succeeded.
    ''' </summary>
    Public Sub setComp(ByRef ds As DataSet)
        Try
            connRAC.Open()
            da.Update(ds, "tabCom")
            connRAC.Close()
        Catch ex As Exception
            connRAC.Close()
            MessageBox.Show("setComp:" & vbNewLine & ex.Message)
        End Try
    End Sub
#End Region

    Private Sub frmTiming_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormInitialize()

        ' Each timing port is opened only when its setting isn't "Not Used", and reading starts
        ' right after. The scoreboard port belongs to frmMain and is only opened.
        If My.Settings.strDeviceTiming1 <> "Not Used" Then
            PortOpen(spPort1, "1")
            BeginReadFromStream1()
        End If
        If My.Settings.strDeviceTiming2 <> "Not Used" Then
            PortOpen(spPort2, "2")
            BeginReadFromStream2()
        End If
        If My.Settings.strDeviceSB <> "Not Used" Then
            PortOpen(frmMain.spSB, "SB")
        End If

        If My.Settings.blnFisLiveConn = True Then FisConnOpen()

        UpdateFisStatusUI()

        spcTimComp.SplitterDistance = My.Settings.intSplitTimComp
        spcCurrent.SplitterDistance = My.Settings.intSplitCurrent

        Me.InfoSystemServer = New valdaLio(9000)
        ' Both handlers are attached right after the server is constructed.
        AddHandler InfoSystemServer.ClientInfoReceived, AddressOf Me.ClientInfoReceived
        AddHandler InfoSystemServer.ClientsChanged, AddressOf Me.ClientsChanged
    End Sub

    Private Sub ClientsChanged(ByVal server As valdaLio, ByVal count As Integer, ByVal ConInfo As String)
        Try
            ' Invoke runs the status update on the form's thread. Any exception it raises is
            ' ignored.
            Me.Invoke(Sub()
                          SetMainStatusInfo(server.ConnectedClientsCount)
                      End Sub)
        Catch ex As Exception

        End Try
    End Sub

End Class
