Imports System.Data.OleDb

''' <summary>
''' Shared connections and data helpers for the Access databases kept beside the executable;
''' objConnMAS is reopened and closed by getNat and getTDNr on each call.
''' </summary>
Module clsDB
    Public objConnMAS As New OleDbConnection
    Public objConnRAC As New OleDbConnection

    ''' <summary>
    ''' Builds an ACE OLE DB connection string for strDB and opens it; on failure it offers one file
    ''' dialog and one retry, then returns the connection whether open or not, so callers check
    ''' State (as getDA and getNat do).
    ''' </summary>
    Public Function getConn(strDB As String) As OleDbConnection
        Dim objConn As OleDbConnection
        Dim strCN As String
        Dim oBuilder As New OleDbConnectionStringBuilder
        With oBuilder
            .Add("Provider", "Microsoft.ACE.OLEDB.12.0")
            .Add("Data Source", strDB)
            .Add("User ID", "Admin")
            .Add("Password", "")
        End With
        strCN = oBuilder.ConnectionString
        objConn = New OleDbConnection(strCN)
        Try
            objConn.Open()
        Catch ex As Exception
            Dim result As DialogResult
            result = MsgBox("The following error proceed while trying to build the database-connection:" & _
                            vbCrLf & vbCrLf & ex.Message & _
                            vbCrLf & vbCrLf & "Do you want to select an other database?", _
                            MsgBoxStyle.Question + MsgBoxStyle.YesNo)
            If result = DialogResult.Yes Then
                Dim OFD As New OpenFileDialog
                With OFD
                    .FileName = "*.accdb"
                    .InitialDirectory = Application.StartupPath
                    .ShowDialog()
                    strDB = .FileName
                End With
                ' The builder still holds the provider and user ID, so only the data source
                ' changes for the retry.
                oBuilder.DataSource = strDB
                strCN = oBuilder.ConnectionString
                Try
                    objConn.ConnectionString = strCN
                    objConn.Open()
                Catch exc As Exception
                    result = MsgBox("The following error proceed while trying to build the database-connection:" &
                            vbCrLf & vbCrLf & exc.Message, _
                            MsgBoxStyle.OkOnly)
                End Try
            End If
        End Try
        Return objConn
    End Function
    ''' <summary>
    ''' The connection must already be open; with bRead True the reader is advanced to the first row
    ''' so fields can be read at once, and the caller must close the reader.
    ''' </summary>
    Public Function getRD(sSQL As String, cn As OleDbConnection, bRead As Boolean) As OleDbDataReader
        Dim cmd As New OleDbCommand(sSQL, cn)
        Dim rd As OleDbDataReader = cmd.ExecuteReader
        If bRead = True Then rd.Read()
        Return rd
    End Function
    ''' <summary>
    ''' If the connection is not open, a message is shown and the adapter comes back without a
    ''' SelectCommand.
    ''' </summary>
    Public Function getDA(strTabName As String, objConnection As OleDbConnection) As Data.OleDb.OleDbDataAdapter
        Dim objDA As New Data.OleDb.OleDbDataAdapter
        Dim objCMD As New Data.OleDb.OleDbCommand
        If objConnection.State = ConnectionState.Open Then
            objCMD.Connection = objConnection
            objCMD.CommandText = "Select * FROM " & strTabName
            objDA.SelectCommand = objCMD
        Else
            MsgBox("Connection To the Database was impossible!", _
                   MsgBoxStyle.Information, Application.ProductName)
            Return objDA
        End If
        Return objDA
    End Function
    ''' <summary>
    ''' Same as getDA, but takes a full SQL statement instead of a table name.
    ''' </summary>
    Public Function getDA1(sSQL As String, objConnection As OleDbConnection) As Data.OleDb.OleDbDataAdapter
        Dim objDA As New Data.OleDb.OleDbDataAdapter
        Dim objCMD As New OleDbCommand
        If objConnection.State = ConnectionState.Open Then
            objCMD.Connection = objConnection
            objCMD.CommandText = sSQL
            objDA.SelectCommand = objCMD
        Else
            MsgBox("Connection To the Database was impossible!", _
                   MsgBoxStyle.Information, Application.ProductName)
            Return objDA
        End If
        Return objDA
    End Function
    ''' <summary>
    ''' Returns a DataSet of one or two empty tables with the given names; the second is added only
    ''' when a non-empty name is passed.
    ''' </summary>
    Public Function getDS(strTab1 As String, Optional strTab2 As String = "") As Data.DataSet
        Dim ds As New Data.DataSet
        Dim dt As New DataTable(strTab1)
        ds.Tables.Add(dt)
        If strTab2 > "" Then
            Dim dt2 As New DataTable(strTab2)
            ds.Tables.Add(dt2)
        End If
        Return ds
    End Function
    ''' <summary>
    ''' The table from getDatas has no name of its own, so the DataSet gives it a default name and
    ''' getBS must use that name.
    ''' </summary>
    Public Function getDS(strSQL As String, objConn As OleDbConnection) As DataSet
        Dim objDS As New DataSet
        Dim dt As DataTable = getDatas(strSQL, objConn)
        objDS.Tables.Add(dt)
        Return objDS
    End Function

    ''' <summary>
    ''' DataMember must name a table that exists in objDS.
    ''' </summary>
    Public Function getBS(objDS As DataSet, strTab As String) As BindingSource
        Dim bs As New BindingSource
        bs.DataSource = objDS
        bs.DataMember = strTab
        Return bs
    End Function
    ''' <summary>
    ''' Fill opens a closed connection and closes it again afterwards, and leaves an already open
    ''' one open.
    ''' </summary>
    Public Function getDatas(strSQL As String, objconn As OleDbConnection) As Data.DataTable
        Dim objCMD As New OleDbCommand(strSQL, objconn)
        Dim daData As New OleDbDataAdapter
        daData.SelectCommand = objCMD
        Dim dt As New DataTable
        daData.Fill(dt)
        Return dt
    End Function
    ''' <summary>
    ''' Runs a non-query and returns a status text, e.g. an UPDATE that touches 3 rows returns "3
    ''' Dataset(s) saved!"; on an exception iSavedDS stays -1, so the error message is returned
    ''' instead.
    ''' </summary>
    Public Function DoSQL(objConn As OleDbConnection, strSQL As String) As String
        Dim cmd As New OleDbCommand(strSQL, objConn)
        Dim strSaveMSG As String = ""
        Dim iSavedDS As Long = -1
        Try
            iSavedDS = cmd.ExecuteNonQuery
        Catch ex As Exception
            strSaveMSG = ex.Message
        End Try
        If iSavedDS >= 0 Then strSaveMSG = iSavedDS & " Dataset(s) saved!"
        Return strSaveMSG
    End Function
    ''' <summary>
    ''' Opens its own connection to SpoRes.accdb, reads one parameter value and closes the
    ''' connection in Finally, returning "" when no row matches or the value is null.
    ''' </summary>
    Public Function getSysPara(strSysParaID As String) As String
        Dim objConn As New OleDbConnection
        Dim objCMD As New OleDbCommand
        Dim objRD As OleDbDataReader
        Dim strDB As String = Application.StartupPath & "\SpoRes.accdb"
        objConn = getConn(strDB)
        objCMD = objConn.CreateCommand
        objCMD.CommandText = "Select txtSysParaValue FROM tabSysPara " & _
                             "WHERE SysParaID = ?"
        ' OLE DB binds ? by position, so the parameter name is only a label; a Nothing ID is sent
        ' as "".
        objCMD.Parameters.AddWithValue("@SysParaID", If(strSysParaID, ""))
        Dim strSysPara As String = ""
        Try
            objRD = objCMD.ExecuteReader
            If objRD.Read() Then
                If IsDBNull(objRD("txtSysParaValue")) Then
                    strSysPara = ""
                Else
                    strSysPara = objRD("txtSysParaValue")
                End If
            End If
        Finally
            If objRD IsNot Nothing Then objRD.Close()
            objConn.Close()
        End Try
        Return strSysPara
    End Function
    ''' <summary>
    ''' The SQL is built by concatenation: getRaceData("txtX", "tabRace", "RaceID", "1") gives
    ''' SELECT txtX FROM tabRace WHERE RaceID = 1, so a text key must carry its own quotes and
    ''' strValue must be a plain column name, because the reader looks the value up by that name.
    ''' </summary>
    Public Function getRaceData(strValue As String, _
                                 strTable As String, _
                                 strIDField As String, _
                                 strID As String _
                                 ) As String
        Dim objConn As OleDbConnection = getConn(Application.StartupPath & "\SpoRes.accdb")
        Dim objCMD As OleDbCommand = objConn.CreateCommand
        With objCMD
            .CommandText = "SELECT " & strValue & _
                           " FROM " & strTable & _
                           " WHERE " & strIDField & " = " & strID
        End With
        Dim rd As OleDbDataReader = Nothing
        Dim strRaceValue As String = ""
        Try
            rd = objCMD.ExecuteReader
            If rd.Read() Then
                If IsDBNull(rd(strValue)) Then
                    strRaceValue = ""
                Else
                    strRaceValue = rd(strValue)
                End If
            End If
        Finally
            If rd IsNot Nothing Then rd.Close()
            objConn.Close()
        End Try
        Return strRaceValue
    End Function
    ''' <summary>
    ''' Replaces the shared objConnMAS on each call and closes it afterwards; returns "" if the
    ''' connection did not open or the value is null, and Nothing when no row has that OffID.
    ''' </summary>
    Public Function getNat(lngID As Long) As String
        Dim sSQL As String
        Dim retVal As Object = ""
        sSQL = "SELECT txtNat FROM masOff WHERE OffID = " & lngID & ";"
        objConnMAS = clsDB.getConn(Application.StartupPath & "\SpoResMAS.accdb")
        If objConnMAS.State = ConnectionState.Open Then
            Dim cmd As New OleDbCommand(sSQL, objConnMAS)
            retVal = cmd.ExecuteScalar
            If TypeOf (retVal) Is DBNull Then
                retVal = ""
            End If
            objConnMAS.Close()
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' Same lookup as getNat, but reads txtInf1.
    ''' </summary>
    Public Function getTDNr(lngID As Long) As String
        Dim sSQL As String
        Dim retVal As Object = ""
        sSQL = "SELECT txtInf1 FROM masOff WHERE OffID = " & lngID & ";"
        objConnMAS = clsDB.getConn(Application.StartupPath & "\SpoResMAS.accdb")
        If objConnMAS.State = ConnectionState.Open Then
            Dim cmd As New OleDbCommand(sSQL, objConnMAS)
            retVal = cmd.ExecuteScalar
            If TypeOf (retVal) Is DBNull Then
                retVal = ""
            End If
            objConnMAS.Close()
        End If
        Return retVal
    End Function
    ''' <summary>
    ''' Rounds half away from zero to AnzStellen decimals by scaling up by ten per digit, truncating
    ''' after adding or subtracting 0.5, then scaling back; e.g. 2.345 with 2 gives 234.5, then
    ''' Fix(235.0) = 235, then 2.35, and -2.5 with 0 gives -3. Single precision can shift the last
    ''' digit, and a zero or negative AnzStellen rounds to a whole number.
    ''' </summary>
    Public Function fRound(ByVal Number As Single, _
                           Optional ByVal AnzStellen As Integer = 0) As Single
        Dim NSt, iStellen As Long
        Dim x As Single
        iStellen = AnzStellen
        x = Number
        For NSt = 1 To iStellen
            x = x * 10
        Next
        If x >= 0 Then
            x = Fix(x + 0.5)
        Else
            x = Fix(x - 0.5)
        End If
        For NSt = 1 To iStellen
            x = x / 10
        Next
        Return x
    End Function
End Module
