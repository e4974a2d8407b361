' Adds an official to the masOff table of SpoResMAS.accdb. Load fills the nationality list from
' masNat and the gender list. OK checks the last name, inserts one row from the form fields and
' closes the dialog; Cancel closes without writing.
Imports System.Data.OleDb
Public Class dlgOffNew

    Private objBS As BindingSource
    Private objDA As OleDbDataAdapter
    Private objDS As DataSet

    Private Sub dlgOffNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim objDS As DataSet

        clsDB.objConnMAS = clsDB.getConn(Application.StartupPath + "\SpoResMAS.accdb")

        objDS = clsDB.getDS("SELECT txtNamesh FROM masNat", clsDB.objConnMAS)
        If objDS.Tables.Count > 0 Then
            cboNat.DisplayMember = "txtNamesh"
            cboNat.ValueMember = "txtNamesh"
            cboNat.DataSource = objDS.Tables(0)
        End If

        With cboGender
            .Items.Add("male")
            .Items.Add("female")
        End With

        ' Binding selects the first nationality, so clearing the text leaves the box empty until
        ' the user picks or types one.
        cboNat.Text = ""

    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        Dim strSQL As String
        Dim objCmd As OleDbCommand

        ' Only the last name is required; other fields may be saved as empty strings.
        If txtLstName.Text = "" Then
            MessageBox.Show("The Lastname was not entered!", "Missing Input", MessageBoxButtons.OK)
        Else
            clsDB.objConnMAS = clsDB.getConn(Application.StartupPath + "\SpoResMAS.accdb")
            strSQL = "INSERT INTO masOff (txtOffSM, txtOffIdent, txtFstName, txtLstName, txtSex, txtNat, txtInf1) VALUES (?, ?, ?, ?, ?, ?, ?)"
            objCmd = New OleDbCommand(strSQL, clsDB.objConnMAS)
            ' OleDb fills the ? markers by position, not by name, so these lines must keep the
            ' INSERT column order.
            objCmd.Parameters.AddWithValue("@OffSM", txtOffSM.Text)
            objCmd.Parameters.AddWithValue("@OffIdent", txtOffIdent.Text)
            objCmd.Parameters.AddWithValue("@FstName", txtFstName.Text)
            objCmd.Parameters.AddWithValue("@LstName", txtLstName.Text)
            objCmd.Parameters.AddWithValue("@Sex", cboGender.Text)
            objCmd.Parameters.AddWithValue("@Nat", cboNat.Text)
            objCmd.Parameters.AddWithValue("@Inf1", txtTDNr.Text)
            Try
                objCmd.ExecuteNonQuery()
            Finally
                objCmd.Dispose()
                ' Runs even if the insert throws; the error then escapes and the dialog stays
                ' open.
                clsDB.objConnMAS.Close()
            End Try
            Me.Close()
        End If


    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
